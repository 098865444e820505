Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

' Shared by the tests: the main window as the program's start makes it, the answering of the
' modal windows that a job opens, and the local servers that the jobs talk to.
Module Harness

    Private mainWindow As Global.SiteDLs.SiteDLs

    ' My.Application creates the main form (OnCreateMainForm) and it is shown once for all tests.
    Function MainForm() As Global.SiteDLs.SiteDLs
        If mainWindow Is Nothing Then
            Dim app As WindowsFormsApplicationBase = Global.SiteDLs.My.MyProject.Application
            Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
            GetType(WindowsFormsApplicationBase).GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
            mainWindow = GetType(WindowsFormsApplicationBase).GetProperty("MainForm", flags).GetValue(app)
            mainWindow.Show()
            Application.DoEvents()
        End If
        Return mainWindow
    End Function

    ' Runs a job; every message box it opens is answered with reply and its text collected, and
    ' any other window it opens is handed to answer.
    Function Modal(job As Action, Optional reply As DialogResult = DialogResult.OK,
                   Optional answer As Action(Of Form) = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim seen = Application.OpenForms.Cast(Of Form)().ToList()
        Dim watcher As New Timer With {.Interval = 100}
        AddHandler watcher.Tick,
            Sub()
                For Each opened In Application.OpenForms.Cast(Of Form)().Except(seen).ToList()
                    seen.Add(opened)
                    Dim text = opened.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If text IsNot Nothing Then
                        messages.Add(text.GetValue(opened))
                        opened.DialogResult = reply
                    ElseIf answer IsNot Nothing Then
                        answer(opened)
                    End If
                Next
            End Sub
        watcher.Start()
        Try
            job()
        Finally
            watcher.Dispose()
        End Try
        Return messages
    End Function

    ' "Download to this Directory:" with the folder browser answered as a user would.
    Sub ChooseFolder(window As Global.SiteDLs.SiteDLs, folder As String)
        Modal(Sub() window.buttonSelectDir.PerformClick(),
              answer:=Sub(dialog)
                          Dim browser = CType(dialog.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), FolderBrowserDialog)
                          browser.SelectedPath = folder
                          dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                      End Sub)
    End Sub

    ' Fills in the site, chooses a new download folder and lists the logs; returns that folder.
    Function ListLogs(window As Global.SiteDLs.SiteDLs, site As Servers) As String
        Dim folder = NewFolder()
        ChooseFolder(window, folder.TrimEnd("/"c))
        window.comboboxLogsURL.Text = site.FtpURL
        window.textboxRemoteUsrName.Text = Servers.User
        window.textboxRemoteUsrPwd.Text = Servers.Password
        Assert.Empty(Modal(Sub() window.buttonGetRemoteLogsList.PerformClick()))
        Return folder
    End Function

    Function Download(window As Global.SiteDLs.SiteDLs, name As String) As List(Of String)
        window.comboboxRemoteLogsList.SelectedItem = name
        Return Modal(Sub() window.buttonDownloadFile.PerformClick())
    End Function

    ' Raises a control's event as the user's key stroke would, through its protected On… method.
    Sub Raise(target As Control, onMethod As String, e As EventArgs)
        target.GetType().GetMethod(onMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

    ' Starts one of Debian's python3 servers on this machine and waits until it answers.
    Function StartServer(arguments As String, port As Integer) As Process
        Dim server = Process.Start(New ProcessStartInfo("/usr/bin/python3", arguments) With {
                                   .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        server.BeginErrorReadLine()
        server.BeginOutputReadLine()
        For attempt = 1 To 100
            Try
                Using client As New TcpClient("127.0.0.1", port)
                    Return server
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New InvalidOperationException("server did not start: " & arguments)
    End Function

    Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "sitedls-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder & Path.DirectorySeparatorChar
    End Function
End Module

' The FTP site (python3-pyftpdlib) with a folder of logs, and the update site's stand-in
' (python3 -m http.server over stubs/updatesite), started once for all tests.
Public Class Servers
    Implements IDisposable

    Public Const User As String = "webmaster"
    Public Const Password As String = "logs-pass"
    Public ReadOnly LogsFolder As String = NewFolder()
    Public ReadOnly FtpURL As String
    Public ReadOnly UpdateSiteURL As String
    Private ReadOnly running As New List(Of Process)

    Public Sub New()
        Dim ftpPort = FreePort()
        running.Add(StartServer(String.Format("-m pyftpdlib -i 127.0.0.1 -p {0} -u {1} -P {2} -d {3}",
                                              ftpPort, User, Password, LogsFolder), ftpPort))
        FtpURL = "ftp://127.0.0.1:" & ftpPort & "/"
        Dim stubs = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "updatesite"))
        Dim httpPort = FreePort()
        running.Add(StartServer(String.Format("-m http.server {0} --bind 127.0.0.1 --directory {1}", httpPort, stubs), httpPort))
        UpdateSiteURL = "http://127.0.0.1:" & httpPort & "/"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each server In running
            server.Kill()
        Next
    End Sub
End Class

<CollectionDefinition("SiteDLs")>
Public Class SiteDLsCollection
    Implements ICollectionFixture(Of Servers)
End Class
