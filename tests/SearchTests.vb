' "Search Log" over a log fetched from the local FTP server, its output files and viewers.
<Collection("SiteDLs")>
Public Class SearchTests

    ''' <summary>
    ''' Three lines: two contain "html", and "GET" appears once in upper case and once as "get",
    ''' which the case tests count on.
    ''' </summary>
    Private Const LogText As String = "GET /index.html 200" & vbLf & "get /about.html 200" & vbLf & "POST /form 302" & vbLf
    Private ReadOnly site As Servers

    Public Sub New(site As Servers)
        Me.site = site
    End Sub

    ' Downloads a log made by the test, with the search options all off; returns the output folder.
    Private Function Fetch(window As Global.SiteDLs.SiteDLs, name As String) As String
        ' Each test writes its own file name, so each listing and download works on a separate
        ' file.
        File.WriteAllText(site.LogsFolder & name, LogText)
        Dim folder = ListLogs(window, site)
        Assert.Empty(Download(window, name))
        ' The main window is shared by all tests and keeps their settings, so the search options
        ' are reset each time.
        window.checkboxCaseSensitive.Checked = False
        window.checkboxViewSearchResults.Checked = False
        window.checkboxCSV.Checked = False
        Return folder
    End Function

    Private Function Search(window As Global.SiteDLs.SiteDLs, text As String) As List(Of String)
        window.textboxSearchString.Text = text
        Return Modal(Sub() window.buttonSearch.PerformClick())
    End Function

    <Fact>
    Public Sub WritesTheMatchingLinesAndCountsThem()
        Dim window = MainForm()
        Dim folder = Fetch(window, "search.log")
        Assert.Empty(Search(window, "html"))
        Assert.Equal("3", window.textboxLinesSearched.Text)
        Assert.Equal("2", window.textboxSearchFinds.Text)
        ' Output goes to the log's name plus ".search"; CRLF is folded to LF so the check does not
        ' depend on the line endings written.
        Assert.Equal("GET /index.html 200" & vbLf & "get /about.html 200" & vbLf, File.ReadAllText(folder & "search.log.search").Replace(vbCrLf, vbLf))
    End Sub

    <Fact>
    Public Sub CaseSensitiveMatchesExactlyAndCaseBlindDoesNot()
        Dim window = MainForm()
        Dim folder = Fetch(window, "case.log")
        ' Case-blind "GET" matches "GET" and "get" for 2 finds; case-sensitive matches only the
        ' first line, for 1.
        Search(window, "GET")
        Assert.Equal("2", window.textboxSearchFinds.Text)
        window.checkboxCaseSensitive.Checked = True
        Search(window, "GET")
        Assert.Equal("1", window.textboxSearchFinds.Text)
        Assert.Equal("GET /index.html 200", File.ReadAllText(folder & "case.log.search").Trim())
    End Sub

    <Fact>
    Public Sub CsvTurnsSpacesIntoCommas()
        Dim window = MainForm()
        Dim folder = Fetch(window, "csv.log")
        window.checkboxCSV.Checked = True
        Search(window, "POST")
        ' With CSV on, only the ".search.CSV" file is written and each space becomes a comma.
        Assert.Equal("POST,/form,302", File.ReadAllText(folder & "csv.log.search.CSV").Trim())
        Assert.False(File.Exists(folder & "csv.log.search"))
    End Sub

    ' With the view box on, CSV is disabled, plain output is written and opened in the chosen viewer;
    ' the viewer here is the test's own wordpad.exe, first on PATH, which records how it was started.
    <Fact>
    Public Sub ViewerOpensThePlainOutput()
        Dim window = MainForm()
        Dim folder = Fetch(window, "view.log")
        Dim record = folder & "viewer-started-with"
        ' A shell script named wordpad.exe writes its first argument to the record file, and
        ' putting its folder first on PATH makes it the program that gets started.
        File.WriteAllText(folder & "wordpad.exe", "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > '" & record & "'" & vbLf)
        Process.Start("chmod", "+x " & folder & "wordpad.exe").WaitForExit()
        Dim searchPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder & ":" & searchPath)
        Try
            window.checkboxCSV.Checked = True
            window.checkboxViewSearchResults.Checked = True
            window.radiobuttonWordpad.Checked = True
            Assert.Empty(Search(window, "POST"))
            Assert.False(window.checkboxCSV.Enabled)
            ' The viewer runs as its own process, so the test polls up to 50 times at 100 ms,
            ' about five seconds, for the record.
            For attempt = 1 To 50
                If File.Exists(record) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal(folder.TrimEnd("/"c) & "\view.log.search", File.ReadAllText(record).Trim())
        Finally
            ' PATH and the viewer choice are restored so that later tests on the shared window are
            ' not affected.
            Environment.SetEnvironmentVariable("PATH", searchPath)
            window.radiobuttonNotepad.Checked = True
        End Try
    End Sub

    <Fact>
    Public Sub EmptyResultHasNothingToView()
        Dim window = MainForm()
        Fetch(window, "empty.log")
        window.checkboxViewSearchResults.Checked = True
        ' With no matches and the view box on, the search reports that there is nothing to view
        ' and counts 0 finds.
        Assert.Equal({"Nothing to view.  No search results found."}, Search(window, "DELETE"))
        Assert.Equal("0", window.textboxSearchFinds.Text)
    End Sub

    <Fact>
    Public Sub MissingLogIsReported()
        Dim window = MainForm()
        Dim folder = Fetch(window, "gone.log")
        ' Deleting the downloaded copy after the fetch leaves the search without its input file.
        File.Delete(folder & "gone.log")
        Assert.Equal({"Searcher could not find log file."}, Search(window, "GET"))
    End Sub
End Class
