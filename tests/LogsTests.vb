Imports System.IO.Compression

' The FTP jobs of the main window, against the local FTP server.
<Collection("SiteDLs")>
Public Class LogsTests

    ''' <summary>
    ''' The one Servers instance that xUnit shares across the "SiteDLs" collection; its LogsFolder
    ''' is the FTP root, so a file written there shows up in the next listing.
    ''' </summary>
    Private ReadOnly site As Servers

    Public Sub New(site As Servers)
        Me.site = site
    End Sub

    <Fact>
    Public Sub ChosenFolderGetsItsSeparatorAndEnablesTheList()
        Dim window = MainForm()
        ' NewFolder ends with the platform separator, so trimming '/' leaves a bare path and the
        ' assertion can check that the window appends a backslash, e.g. "/tmp/sitedls-x" becomes
        ' "/tmp/sitedls-x\".
        Dim folder = NewFolder().TrimEnd("/"c)
        ' Disabled first, so the last assertion proves that choosing a folder is what enables
        ' listing.
        window.buttonGetRemoteLogsList.Enabled = False
        ChooseFolder(window, folder)
        Assert.Equal(folder & "\", window.textboxOutputDir.Text)
        Assert.True(window.buttonGetRemoteLogsList.Enabled)
    End Sub

    <Fact>
    Public Sub UrlGetsItsSlashOnLeavingAndIsDeletedFromTheList()
        Dim window = MainForm()
        window.comboboxLogsURL.Focus()
        window.comboboxLogsURL.Text = "ftp://example.test\logs"
        window.textboxRemoteUsrName.Focus()
        Application.DoEvents()
        Assert.Equal("ftp://example.test/logs/", window.comboboxLogsURL.Text)
        Assert.Contains("ftp://example.test/logs/", window.comboboxLogsURL.Items.Cast(Of String)())

        ' Delete while the text is edited (caret in a chosen URL, or a typed one) leaves the list alone
        window.comboboxLogsURL.SelectedItem = "ftp://example.test/logs/"
        ' Caret at index 3 with nothing selected counts as editing inside a chosen URL, so Delete
        ' must keep the item.
        window.comboboxLogsURL.Select(3, 0)
        Raise(window.comboboxLogsURL, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.Contains("ftp://example.test/logs/", window.comboboxLogsURL.Items.Cast(Of String)())
        ' With no item selected and typed text, neither the Delete key nor the menu's Delete may
        ' remove the existing entry.
        window.comboboxLogsURL.SelectedIndex = -1
        window.comboboxLogsURL.Text = "ftp://typed.test/"
        Raise(window.comboboxLogsURL, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        window.ToolStripMenuItemDelete.PerformClick()
        Assert.Contains("ftp://example.test/logs/", window.comboboxLogsURL.Items.Cast(Of String)())

        ' A selected entry that is not being edited is removed by the Delete key.
        window.comboboxLogsURL.SelectedItem = "ftp://example.test/logs/"
        Raise(window.comboboxLogsURL, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.DoesNotContain("ftp://example.test/logs/", window.comboboxLogsURL.Items.Cast(Of String)())

        ' A fresh entry checks that the context menu's Delete also removes a selected item.
        window.comboboxLogsURL.Items.Add("ftp://other.test/")
        window.comboboxLogsURL.SelectedItem = "ftp://other.test/"
        window.ToolStripMenuItemDelete.PerformClick()
        Assert.DoesNotContain("ftp://other.test/", window.comboboxLogsURL.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub ListsTheLogsAndDownloadsThePlainOne()
        ' The text is 37 characters: "GET /index.html 200" (19) plus "GET /missing 404" (16) plus
        ' two line feeds, which is the size checked below.
        File.WriteAllText(site.LogsFolder & "plain.log", "GET /index.html 200" & vbLf & "GET /missing 404" & vbLf)
        Dim window = MainForm()
        Dim folder = ListLogs(window, site)
        Assert.Contains("plain.log", window.comboboxRemoteLogsList.Items.Cast(Of String)())
        Assert.True(window.buttonDownloadFile.Enabled)

        Assert.Empty(Download(window, "plain.log"))
        ' The downloaded copy must match the file on the FTP server exactly.
        Assert.Equal(File.ReadAllText(site.LogsFolder & "plain.log"), File.ReadAllText(folder & "plain.log"))
        Assert.Equal("37", window.textboxDownloadSize.Text)
        ' The log name shown joins the trimmed folder and the file with a backslash.
        Assert.Equal(folder.TrimEnd("/"c) & "\plain.log", window.textboxLogFileName.Text)
        Assert.True(window.groupboxSearch.Enabled)
    End Sub

    <Fact>
    Public Sub ListingNeedsUserPasswordAndFolder()
        Dim window = MainForm()
        ListLogs(window, site)
        ' The fields are valid after ListLogs; blanking only the password checks that the guard
        ' refuses and leaves the emptied list empty.
        window.textboxRemoteUsrPwd.Text = ""
        window.comboboxRemoteLogsList.Items.Clear()
        Dim messages = Modal(Sub() window.buttonGetRemoteLogsList.PerformClick())
        Assert.Equal({"Missing Username or Password or Download Directory."}, messages)
        Assert.Empty(window.comboboxRemoteLogsList.Items)

        ' A failed listing leaves nothing to download
        ListLogs(window, site)
        ' A wrong password reaches the server and its rejection comes back as one message;
        ' afterwards nothing is listed and download stays disabled.
        window.textboxRemoteUsrPwd.Text = "wrong-pass"
        Assert.StartsWith("Get Logs Error = ", Modal(Sub() window.buttonGetRemoteLogsList.PerformClick()).Single())
        Assert.Empty(window.comboboxRemoteLogsList.Items)
        Assert.False(window.buttonDownloadFile.Enabled)
    End Sub

    <Fact>
    Public Sub DownloadRefusesAnInvalidNameAndAMissingFolder()
        ' The server lists a file named "..." but the window refuses it as a download name; the
        ' message has two spaces before the name.
        File.WriteAllText(site.LogsFolder & "...", "not a log")
        File.WriteAllText(site.LogsFolder & "kept.log", "GET / 200")
        Dim window = MainForm()
        Dim folder = ListLogs(window, site)
        Assert.Equal({"The selected log has an invalid file name:  ..."}, Download(window, "..."))

        ' Removing the chosen folder makes the next download fail, and the output folder text is
        ' then reset to "/".
        Directory.Delete(folder)
        Assert.Equal({"No such directory/folder"}, Download(window, "kept.log"))
        Assert.Equal("/", window.textboxOutputDir.Text)
    End Sub

    <Fact>
    Public Sub GzLogIsUnpackedBesideIt()
        ' A real gzip file, so a successful download must unpack it to day.log next to the .gz.
        Using packed As New GZipStream(File.Create(site.LogsFolder & "day.log.gz"), CompressionMode.Compress)
            Dim bytes = Text.Encoding.ASCII.GetBytes("GET /gz 200" & vbLf)
            packed.Write(bytes, 0, bytes.Length)
        End Using
        Dim window = MainForm()
        Dim folder = ListLogs(window, site)
        Assert.Empty(Download(window, "day.log.gz"))
        Assert.Equal("GET /gz 200" & vbLf, File.ReadAllText(folder & "day.log"))
        ' The log name shown points at the unpacked file, not at the .gz.
        Assert.Equal(folder.TrimEnd("/"c) & "\day.log", window.textboxLogFileName.Text)
    End Sub

    <Fact>
    Public Sub FailedDownloadIsNotUnpackedAndCorruptGzIsReported()
        ' Text that is not gzip data makes the unpacking fail with the reported message.
        File.WriteAllText(site.LogsFolder & "corrupt.log.gz", "not gzip data")
        ' Listed while present but deleted before the download, so the fetch itself fails; its
        ' message is checked only by its prefix.
        File.WriteAllText(site.LogsFolder & "removed.log.gz", "")
        Dim window = MainForm()
        Dim folder = ListLogs(window, site)
        Assert.Equal({"GZ decompression exception."}, Download(window, "corrupt.log.gz"))

        File.Delete(site.LogsFolder & "removed.log.gz")
        Assert.StartsWith("Connection timed out.", Download(window, "removed.log.gz").Single())
        ' After the failed fetch the log name still shows the last file that was unpacked, which
        ' shows that the failed download was not unpacked.
        Assert.Equal(folder.TrimEnd("/"c) & "\corrupt.log", window.textboxLogFileName.Text)
    End Sub

    <Fact>
    Public Sub ZipLogIsExtractedAndEntriesOutsideTheFolderAreSkipped()
        ' The archive holds a normal entry and one whose path climbs out of the folder with "../".
        Using archive As New ZipArchive(File.Create(site.LogsFolder & "week.log.zip"), ZipArchiveMode.Create)
            Using entry As New StreamWriter(archive.CreateEntry("week.log").Open())
                entry.Write("GET /zip 200" & vbLf)
            End Using
            Using entry As New StreamWriter(archive.CreateEntry("../escaped.log").Open())
                entry.Write("outside")
            End Using
        End Using
        Dim window = MainForm()
        Dim folder = ListLogs(window, site)
        ' Removes any week.log left in the working directory, so the last assertion proves that
        ' extraction did not write there.
        File.Delete(Path.Combine(Environment.CurrentDirectory, "week.log"))
        Assert.Empty(Download(window, "week.log.zip"))
        Assert.Equal("GET /zip 200" & vbLf, File.ReadAllText(folder & "week.log"))
        ' The "../" entry must not land in the parent of the download folder.
        Assert.False(File.Exists(Path.Combine(folder, "..", "escaped.log")))
        Assert.False(File.Exists(Path.Combine(Environment.CurrentDirectory, "week.log")))
    End Sub
End Class
