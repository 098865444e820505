Imports System.Collections
Imports System.ComponentModel
Imports System.Drawing
Imports System.Data
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports Microsoft.Win32
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Security
Imports System.Security.AccessControl
Imports System.Security.Permissions
Imports System.IO.IsolatedStorage
Imports System.Reflection
Imports Ionic.Zip
Imports System.Security.Cryptography

''' <summary>
''' Runs the main window of an FTP log downloader. At load it checks a registration code from the
''' registry, and only a registered copy restores its saved settings and saved FTP URL list. The
''' user then lists the remote FTP directory, downloads the chosen file into the output folder with
''' a progress bar, and unpacks it if it is a .gz or .zip. The lines containing a search string are
''' then written to a ".search" file, optionally as CSV or opened in a viewer. These steps share
''' class-level fields (output path, URL, credentials, local file name) that the TextChanged
''' handlers keep in sync, so listing must come before downloading and downloading before searching.
''' </summary>
Public Class SiteDLs

    ' Registry variables
    Public stringALRORIOProductName As String = "SiteDLs"
    ''' <summary>
    ''' Filled at load from the keyRegName registry value. Together with stringSerial and the
    ''' product name it forms the text whose hash the stored registration code must match.
    ''' </summary>
    Public stringLicensee As String
    Public stringSerial As String
    Public stringProductLicense As String
    Public stringOTPVolumeName As String
    Public stringKey As String
    Public stringKeyCode As String = ""
    Public stringOTPdriveLetter As String
    Public stringLicenseeX As String = ""
    Public stringOTPFileName As String
    Public stringKeySNFileName As String
    Public stringSerialFileName As String
    Public stringMailFileName As String
    Public stringIDXFileName As String
    Public stringIDYFileName As String

    ''' <summary>
    ''' Sets a fixed client size and then rebuilds the expected 16-character code from product name,
    ''' licensee and serial. It compares that code with keyRegCode from the registry. On a match,
    ''' the window location, credentials, output folder, search string and the URL list from
    ''' SiteDLs.DAT are restored. Otherwise the form stays unregistered, and the save buttons and
    ''' saved settings remain unused.
    ''' </summary>
    Private Sub SiteDLs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '2014, May 17

        Dim size = New Size(538, 517)
        Me.ClientSize = size 'main window can't be smaller than it needs to be
        textboxWinSize.Text = size.ToString

        ' Validate existing registration
        Dim stringKey As String = ""   ' stringKeyCode from program
        Try
            ' GetValue returns the "" default when the value is missing, but returns Nothing when
            ' the whole key is missing. The IsNullOrEmpty test below treats both cases as
            ' unregistered.
            stringLicensee = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ALRORIO Software\SiteDLs", "keyRegName", "")
            stringSerial = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ALRORIO Software\SiteDLs", "keySerial", "")
            stringKey = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ALRORIO Software\SiteDLs", "keyRegCode", "")
        Catch ex As Exception
            MessageBox.Show("Error accessing registry" & Environment.NewLine & ex.Message)
        End Try

        ' A stored code of any length other than 16 can never equal the 16-character code built
        ' below, so it is skipped without computing a hash.
        If String.IsNullOrEmpty(stringKey) Then 'if cannot get registry data
            'nothing
        ElseIf stringKey.Length <> 16 Then
            'nothing
        Else
            ' For example, licensee "L1" and serial "42" give "SiteDLsL142". Changing either
            ' registry value changes the expected code.
            stringKeySources = stringALRORIOProductName & stringLicensee & stringSerial
            ' The Substring calls below need at least 32 characters, and the digit lookup needs
            ' upper-case 0-9 and A-F, which is why the result is upper-cased.
            Dim stringHash = funcGetMd5Hash(stringKeySources).ToUpper
            Dim stringHashRev As String = ""
            Dim stringHashRevX As String = ""
            Dim stringHashRevY As String = ""
            Dim stringKey16 As String
            Dim stringKeyTmp As String = ""    ' Registration Code to be used and compared against reg code from registry
            Dim instr2 As Integer = 0
            Dim instr3 As Integer = 0
            Dim instr7 As Integer = 0
            ' Reverse the hash
            For intChar = stringHash.Length - 1 To 0 Step -1
                ' Builds the string backwards one character at a time, so "1A2B" becomes "B2A1".
                stringHashRev = stringHashRev & stringHash.Substring(intChar, 1)
            Next
            ' Reposition and create a 16 character string
            stringKey16 = stringHashRev.Substring(16, 16) & stringHashRev.Substring(0, 16)
            ' Walks the 32 characters two at a time, giving 16 output characters. That matches the
            ' 16-character length required of the stored code.
            For intChar = 0 To stringKey16.Length - 1 Step 2
                instr2 = ("0123456789ABCDEF").IndexOf(stringKey16.Substring(intChar, 1))
                instr3 = ("0123456789ABCDEF").IndexOf(stringKey16.Substring(intChar + 1, 1))
                instr7 = instr2 + instr3
                ' The two hex digit values are added, so the sum runs from 0 to 30. For example,
                ' "A" and "B" give 10+11=21, which is "M" in this alphabet; "F" and "F" give 30,
                ' which is "Y"; "0" and "0" give "0".
                stringHashRevY = stringHashRevY & ("0123456789ABCDEF$HJKLMNPRT?VWXYZ").Substring(instr7, 1)
            Next
            stringKeyTmp = stringHashRevY
            ' Validate
            If stringKey = stringKeyTmp Then
                ' booleanLicensed also gates internet updates and decides whether
                ' fncSaveSettingsData writes anything.
                booleanLicensed = True
                textboxRegistration.Text = "Registered to:  " & stringLicensee
                textboxRegistration.BackColor = Color.Yellow
                buttonSaveExit.Enabled = True
                SaveAndExitToolStripMenuItem.Enabled = True
                ' Windows size and Location
                Me.Location = My.Settings.savedWindowLocation
                ' Program Parameters
                textboxRemoteUsrName.Text = My.Settings.savedUser
                textboxRemoteUsrPwd.Text = My.Settings.savedPassword
                checkboxHidePassword.Checked = My.Settings.savedPasswordHidden
                textboxOutputDir.Text = My.Settings.savedOutputDir
                textboxSearchString.Text = My.Settings.savedSearchString
                ' Read data file to populate the combobox.
                Try
                    ' The file sits beside the executable. It is written by fncSaveSettingsData on
                    ' exit, so it exists only after a registered copy has been closed through a
                    ' path that saves.
                    If File.Exists(Application.StartupPath & "\SiteDLs.DAT") Then
                        Dim formatter As IFormatter = New BinaryFormatter()
                        ' The binder restricts deserialization to ArrayList and String. Any other
                        ' type name in the file throws, and the Catch below reports it.
                        formatter.Binder = New ComboboxListBinder()
                        Dim datfile As Stream = New FileStream(Application.StartupPath & "\SiteDLs.DAT", FileMode.Open, FileAccess.Read, FileShare.Read)
                        Dim arrayReadCombobox As New ArrayList
                        arrayReadCombobox = formatter.Deserialize(datfile)
                        datfile.Close()
                        'Fill Combobox
                        comboboxLogsURL.Items.Clear()
                        ' The items are copied one by one, so the combobox ends up with exactly
                        ' the saved URLs in their saved order.
                        For intY = 0 To arrayReadCombobox.Count - 1
                            comboboxLogsURL.Items.Add(arrayReadCombobox(intY))
                        Next
                        comboboxLogsURL.SelectedIndex = 0
                    Else
                        comboboxLogsURL.Items.Add("Enter FTP URL here.")
                    End If
                Catch ex As Exception
                    ' Reached for any failure while reading the data file, including a corrupt
                    ' file, a rejected type or an empty list (where SelectedIndex = 0 throws).
                    MessageBox.Show("Key not valid:  " & ex.Message)
                End Try
                comboboxLogsURL.Focus()
            Else
                ' Only Register is enabled here. The settings restore above is skipped, so an
                ' unregistered copy starts with an empty URL list and default fields.
                booleanLicensed = False
                textboxRegistration.Text = "Unregistered"
                textboxRegistration.BackColor = Color.Pink
                RegisterToolStripMenuItem.Enabled = True
                buttonSaveExit.Enabled = False
                SaveAndExitToolStripMenuItem.Enabled = False
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes leftovers from an earlier check, downloads a small text file, and treats its first
    ''' line as the latest version string. Any difference from currentVersion counts as an update,
    ''' not only a higher number. After the user agrees and the copy is licensed, it downloads the
    ''' setup program to the given folder, starts it and ends this program.
    ''' </summary>
    Private Sub subCheckForNewVersion(ByRef currentVersion As String, ByRef newVersionDownloadLink As String, _
                                      ByRef versionInfoLink As String, ByRef versionInfoDownloadDestinationFile As String, _
                                      ByRef NewVersionDownloadDestination As String)

        '2014, May 17
        '   Cleanup first
        Try
            ' Deletion errors are ignored because the file usually does not exist; only a stale
            ' copy matters.
            My.Computer.FileSystem.DeleteFile(versionInfoDownloadDestinationFile)
        Catch ex As Exception
            'nothing
        End Try
        Try
            My.Computer.FileSystem.DeleteFile(NewVersionDownloadDestination & "sitedlssetup.exe")
        Catch ex As Exception
            'nothing
        End Try

        ' Check if there's a new version
        Try
            Cursor = Cursors.WaitCursor
            ' Empty user name and password, no progress dialog, a 10000 ms timeout and overwrite
            ' allowed. On failure the method leaves before reading the file, so a missing file is
            ' never read.
            My.Computer.Network.DownloadFile(versionInfoLink, versionInfoDownloadDestinationFile,
                                             "", "", False, 10000, True)
            Cursor = Cursors.Default
        Catch ex As TimeoutException
            Cursor = Cursors.Default
            MessageBox.Show("Connection timed out.  Please try again later." & _
                            Environment.NewLine & Environment.NewLine & "Error:  " & ex.Message, _
                            "Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Catch ex As Exception
            MessageBox.Show("Make sure that you have internet access." & _
                            Environment.NewLine & Environment.NewLine & "Error:  " & ex.Message, _
                            "Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Cursor = Cursors.Default
            Exit Sub
        End Try
        ' Only the first line is used, and the file is deleted right away. An empty first line is
        ' treated like "up to date" below.
        Using sr As New StreamReader(versionInfoDownloadDestinationFile)
            Dim stringLatestVersion = sr.ReadLine
            sr.Close()

            ' Delete the downloaded VersionInfo text file
            My.Computer.FileSystem.DeleteFile(versionInfoDownloadDestinationFile)

            ' Check if the latest version differs from the current version in use.
            If stringLatestVersion <> currentVersion And stringLatestVersion <> "" Then
                ' There's an update, get the update.
                Dim checkDownload = MessageBox.Show("New version available." & Environment.NewLine & Environment.NewLine & _
                                                    "The version that you are using:  " & currentVersion & Environment.NewLine & _
                                                    "The latest available version is:  " & stringLatestVersion & _
                                                    Environment.NewLine & Environment.NewLine & _
                                                    "Do you wish to download and install the latest version?" & Environment.NewLine, _
                                                    "Check for Updates", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                                    MessageBoxDefaultButton.Button2)
                ' The No button is the default, so pressing Enter does not start a download.
                If checkDownload = Windows.Forms.DialogResult.Yes Then
                    Try
                        ' Unlicensed copies still see the "new version" prompt but are refused
                        ' here, after answering Yes.
                        If booleanLicensed Then
                            Cursor = Cursors.WaitCursor
                            My.Computer.Network.DownloadFile(newVersionDownloadLink, NewVersionDownloadDestination & "sitedlssetup.exe",
                                                             "", "", False, 10000, True)
                            ' End stops this program immediately after the installer starts, so
                            ' the running executable is not in use while the installer works.
                            Process.Start(NewVersionDownloadDestination & "sitedlssetup.exe")
                            Cursor = Cursors.Default
                            End
                        Else
                            MessageBox.Show("Only registered users are allowed internet updates." & Environment.NewLine & _
                                    Environment.NewLine, _
                                    "Unregistered", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If

                    Catch ex As TimeoutException
                        Cursor = Cursors.Default
                        MessageBox.Show("Connection timed out.  Please try again later." & _
                        Environment.NewLine & Environment.NewLine & "Error:  " & ex.Message, _
                        "Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Catch ex As Exception
                        Cursor = Cursors.Default
                        MessageBox.Show("Can't reach web site.  Please try again later." & _
                        Environment.NewLine & Environment.NewLine & "Error:  " & ex.Message, _
                        "Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End Try

                End If
            Else    ' Already up to date
                ' Also shown when the first line is empty, because the If above needs a non-empty,
                ' different string.
                MessageBox.Show("You are using the latest version.", "Update check results", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Cursor = Cursors.Default
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Both downloads go to the user's temp folder; the version file is always named SVI.txt there.
    ''' The URLs and current version come from fields not set in this form.
    ''' </summary>
    Private Sub subCheckForUpdates(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuitemUpdates.Click
        '2014, May 17

        Dim newVersionDownloadDestinationFolder As String = Path.GetTempPath()
        Dim versionInfoDownloadDestinationFile As String = Path.GetTempPath() & "SVI.txt"
        Me.Refresh()
        Cursor = Cursors.AppStarting
        subCheckForNewVersion(stringSiteDLsCurrentVersion, stringSiteDLsSetupURL, stringSiteDLsVersionInfoURL, _
                              versionInfoDownloadDestinationFile, newVersionDownloadDestinationFolder)
        Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Delegates to subDownloadLog so the same code can be reused without a button event.
    ''' </summary>
    Private Sub buttonDownloadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonDownloadFile.Click

        '2014, May 17

        subDownloadLog(sender, e)

    End Sub
    ''' <summary>
    ''' Downloads the selected remote file over FTP into the output folder in 1 KB blocks, showing
    ''' bytes and progress. If the name ends in the gz or zip constant, it then unpacks the file and
    ''' records the unpacked name for the search. The output folder is joined to the file name by
    ''' plain concatenation, so it must end with "\", which buttonSelectDir_Click ensures.
    ''' </summary>
    Private Sub subDownloadLog(ByVal sender As Object, ByVal e As System.EventArgs)

        '2014, April 5
        Dim stringDownloadThisLog As String = comboboxRemoteLogsList.SelectedItem.ToString
        Dim stringDownloadedLogFileExtensionX As String        ' file name extension
        Dim stringSiteLogUserPwd As String
        ' The 1024-byte buffer matches the count passed to Read below.
        Dim byteBuffer() As Byte = New Byte(1023) {}
        Dim intLength As Int32                  ' number of bytes read
        Dim rstreamFTPdownload As Stream = Nothing  ' remote host file stream
        Dim wstreamLocalDownload As Stream = Nothing  ' local file stream
        Dim intLogFileSz As New Int32
        Dim intPreviousLogFileSz As New Int32
        Dim intNewLogFileSz As New Int32

        ' The listed name becomes the local file name, so it must be a plain file name
        If stringDownloadThisLog.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 OrElse
            stringDownloadThisLog.Trim("."c).Length = 0 Then
            ' Reached, for example, for "..", which Trim("."c) reduces to nothing, or for any name
            ' containing a path separator or another character that is invalid in file names.
            MessageBox.Show("The selected log has an invalid file name:  " & stringDownloadThisLog,
                            "Invalid file name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Get the long file extension
        stringDownloadedLogFileExtensionX = Path.GetExtension(stringDownloadThisLog).ToUpper
        ' Get the short file name extension
        If stringDownloadedLogFileExtensionX = stringconstGzExt Or
            stringDownloadedLogFileExtensionX = stringconstZipExt Then
            ' Use file name without extension for downloaded log file
            stringLocallySavedLogFile = Path.GetFileNameWithoutExtension(stringDownloadThisLog)
        Else
            ' file name doesn't need change
            stringLocallySavedLogFile = stringDownloadThisLog
        End If

        ' Taken fresh from the combobox rather than from the field. The Leave handler normally has
        ' already made sure it ends with "/".
        stringLogsURL = comboboxLogsURL.Text      ' logs URL location

        ' Must end with "\" because it is concatenated directly with file names below.
        stringLocalPath = textboxOutputDir.Text   ' local directory where log will be downloaded.

        ' Check if theres a local output directory specified.
        If Not Directory.Exists(stringLocalPath) Or stringLocalPath.Length = 0 Then
            MessageBox.Show("No such directory/folder", "Invalid directory", MessageBoxButtons.RetryCancel, MessageBoxIcon.Exclamation)
            ' Puts the drive root of the current directory in the box as a starting value. Through
            ' the TextChanged handler this also updates stringLocalPath.
            textboxOutputDir.Text = Path.GetPathRoot(Environment.CurrentDirectory)
            textboxOutputDir.Focus()    ' focus the selected portion of the directory
            Exit Sub                    ' nothing different
        End If

        'Get user name and user password for logs download
        stringRemSiteUserName = textboxRemoteUsrName.Text
        ' Read from the textbox at click time, so edits made since the listing are used.
        stringSiteLogUserPwd = textboxRemoteUsrPwd.Text

        Try
            ' Send a FTP REQUEST to the URL where logs are hosted.
            Dim ftpReq As FtpWebRequest = FtpWebRequest.Create(stringLogsURL & stringDownloadThisLog)
            ftpReq.Credentials = New NetworkCredential(stringRemSiteUserName, stringSiteLogUserPwd)
            ftpReq.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
            ' Open the REMOTE stream to get the file coming down
            rstreamFTPdownload = ftpReq.GetResponse.GetResponseStream
            ' get the length of response
            intLogFileSz = ftpReq.GetResponse.ContentLength
            ' Get file SIZE to show progress bar
            Dim intContentLength As Int32 = ftpReq.GetResponse.ContentLength
            ' ContentLength is -1 when the server does not report a size, in which case the bar
            ' keeps its previous Maximum.
            If intContentLength >= 0 Then
                progressbarDownload.Maximum = intContentLength
            End If
            ' Create LOCAL file stream and open
            wstreamLocalDownload = File.Create(stringLocalPath & stringDownloadThisLog)
            ' Starting at 1 makes the loop run at least once. Read returns 0 at end of stream,
            ' which ends the loop.
            intLength = 1
            While (intLength >= 1)
                ' Read from network file
                intLength = rstreamFTPdownload.Read(byteBuffer, 0, 1024)
                ' Write from buffer to local disk file
                If intLength > 0 Then
                    wstreamLocalDownload.Write(byteBuffer, 0, intLength)
                    ' A running byte count shown in the textbox. It is independent of
                    ' ContentLength, so it stays correct when the size is unknown.
                    intNewLogFileSz += intLength
                    textboxDownloadSize.Text = intNewLogFileSz.ToString
                    Application.DoEvents()     ' allow the form to process other events; show bytes download
                    ' To update the progress bar
                    If (progressbarDownload.Value + intLength) <= progressbarDownload.Maximum Then
                        ' Clamping keeps Value within Maximum. Value is not reset here;
                        ' comboboxRemoteLogsList_SelectedIndexChanged sets it back to 0 when
                        ' another file is chosen.
                        progressbarDownload.Value += intLength
                    Else
                        progressbarDownload.Value = progressbarDownload.Maximum
                    End If
                    progressbarDownload.Refresh()
                End If
            End While
        Catch ex As TimeoutException
            Cursor = Cursors.Default
            MessageBox.Show("Connection timed out.  Please try again later." &
                            Environment.NewLine & Environment.NewLine & "Error:  " & ex.Message,
                            "Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Catch ex As Exception
            ' Any failure, such as a login error, a missing file or a disk error, shows the same
            ' timeout text plus the actual exception message.
            Cursor = Cursors.Default
            MessageBox.Show("Connection timed out.  Please try again later." &
                            Environment.NewLine & Environment.NewLine & "Error:  " & ex.Message,
                            "Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            ' Runs on every exit from the Try, including the Exit Sub in the Catch blocks, so a
            ' partial local file is closed but left on disk.
            If wstreamLocalDownload IsNot Nothing Then wstreamLocalDownload.Close()
            If rstreamFTPdownload IsNot Nothing Then rstreamFTPdownload.Close()
        End Try

        ' Enable group searchbox and textboxs
        textboxLogFileName.Text = stringLocalPath & stringLocallySavedLogFile
        ' Searching becomes possible only after a download completes without exceptions.
        groupboxSearch.Enabled = True

        ' Go decompress if a compressed log file
        If stringDownloadedLogFileExtensionX = stringconstGzExt Or
            stringDownloadedLogFileExtensionX = stringconstZipExt Then
            ' Passes the compressed file's full path, the output name without extension, the
            ' upper-cased extension, and the output folder.
            subDecompress(stringLocalPath & stringDownloadThisLog, stringLocallySavedLogFile,
                          stringDownloadedLogFileExtensionX, stringLocalPath)  ' filein fileoutwoext fileouterrordescriptor stringlocalpath
        End If
    End Sub
    ''' <summary>
    ''' Unpacks a .zip into folder fp, or a .gz into fp &amp; fo, choosing by the extension fe. For
    ''' zip files, each entry keeps its own stored name and entries that would land outside fp are
    ''' skipped. For gz files, the single stream is written to the name without its extension.
    ''' Errors are shown in a message box and do not reach the caller.
    ''' </summary>
    Private Sub subDecompress(ByVal fi As String, ByVal fo As String, ByVal fe As String, ByVal fp As String)    ' file in, file out, 
        Dim srcFile As String = fi            ' compressed file
        Dim dstnFile As String = fp & fo     ' decompressed file to be saved to this directory and name
        Dim fextnsn As String = fe.ToUpper
        Dim fpath As String = fp              ' file path
        ' A VB array with upper bound 100 holds 101 bytes, and Read is given byteBuffer.Length, so
        ' up to 101 bytes are read at a time.
        Dim byteBuffer(100) As Byte
        Dim intLength As Int32
        Dim ifile As FileStream               ' file to be decompress
        Dim ofile As FileStream               ' decompressed file

        ' Removes only a trailing "/", not "\". The zip branch resolves fpath with
        ' Path.GetFullPath in IsWithinFolder anyway.
        If fpath.Substring(fpath.Length - 1, 1) = "/" Then
            fpath = fpath.Substring(0, fpath.Length - 1)
        End If

        ' Test archive extension
        Select Case fextnsn
            Case stringconstZipExt
                ' This stream is opened separately from ZipFile.Read, which opens the file by its
                ' path. The stream is only closed in Finally.
                Dim srcStream As New FileStream(srcFile, FileMode.Open, FileAccess.Read)
                Try
                    ' ZipFile comes from the Ionic.Zip library. The Using ensures the archive is
                    ' disposed even when an entry fails.
                    Using xzip As ZipFile = ZipFile.Read(srcFile)
                        xzip.Encryption = EncryptionAlgorithm.None
                        xzip.ExtractExistingFile = ExtractExistingFileAction.OverwriteSilently
                        For Each entry As ZipEntry In xzip
                            ' Extract only entries that land inside the output directory
                            If Not IsWithinFolder(fpath, Path.Combine(fpath, entry.FileName)) Then
                                Continue For
                            End If
                            ' Extracts into fpath using the entry's stored relative path,
                            ' replacing existing files without asking.
                            entry.Extract(fpath, ExtractExistingFileAction.OverwriteSilently)
                        Next
                    End Using
                Catch ex As BadPasswordException
                    MessageBox.Show("SiteDLs encountered an invalid password during the decryption process." & Environment.NewLine & Environment.NewLine & _
                                    "Message:  " & ex.Message, "Bad Password", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Stops at the first entry that needs a password. Entries already extracted
                    ' stay on disk.
                    Exit Sub            ' Just exit if bad password.
                Catch ex As Exception
                    MessageBox.Show("ZIP decompression exception.")
                Finally
                    srcStream.Close()
                End Try
            Case stringconstGzExt  ' Compression source file format is .GZ - GNU zip
                ' FileMode.Create truncates an existing output file, so a second run with the same
                ' name replaces the earlier result.
                ifile = New FileStream(srcFile, FileMode.Open, FileAccess.Read)
                ofile = New FileStream(dstnFile, FileMode.Create, FileAccess.Write)
                Dim zipGZip = New GZipStream(ifile, CompressionMode.Decompress)
                Try
                    ' The loop also writes the final zero-length read, which adds nothing. It ends
                    ' once Read returns 0 at the end of the compressed stream.
                    Do
                        ' Read the file
                        intLength = zipGZip.Read(byteBuffer, 0, byteBuffer.Length)
                        ' Write to disk
                        ofile.Write(byteBuffer, 0, intLength)
                    Loop While intLength > 0
                Catch ex As Exception
                    MessageBox.Show("GZ decompression exception.")
                Finally
                    ' The GZipStream is closed before the input file stream it wraps, and the
                    ' output is closed last so all written data is flushed.
                    zipGZip.Close()
                    ifile.Close()
                    ofile.Close()
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Saves settings (licensed copies only) whenever the form closes by any route that raises
    ''' FormClosing. The save result is ignored, and End then stops the program.
    ''' </summary>
    Private Sub SiteDLs_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        '2014, May 17

        If fncSaveSettingsData() Then
            'nothing
        Else
            'nothing
        End If

        End

    End Sub
    ''' <summary>
    ''' Saves and then ends. Failures inside fncSaveSettingsData are already shown to the user, so
    ''' the return value is not used.
    ''' </summary>
    Private Sub buttonSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles buttonSaveExit.Click

        ' 2014, May 17

        If fncSaveSettingsData() Then
            'nothing
        Else
            'nothing
        End If

        ' Dispose runs before End because End stops the program without calling Dispose.
        Me.Dispose()
        End
    End Sub
    ''' <summary>
    ''' Shares the button's save-and-exit path so the two stay identical.
    ''' </summary>
    Private Sub SaveAndExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAndExitToolStripMenuItem.Click

        '2013, May 17
        buttonSaveExit_Click(sender, e)

    End Sub
    ''' <summary>
    ''' For a licensed copy, stores the window position, credentials, output folder and search
    ''' string in My.Settings. It then writes every combobox URL as an ArrayList to SiteDLs.DAT,
    ''' which SiteDLs_Load reads back. It returns False only when writing the data file fails.
    ''' Unlicensed copies save nothing and return True, so an existing data file is left as it is.
    ''' </summary>
    Private Function fncSaveSettingsData() As Boolean
        ' Save to SiteDLs.Dat and to My Settings

        '2014, May 17

        If booleanLicensed Then
            ' Save to 'My Settings'
            My.Settings.savedWindowLocation = Me.Location
            ' stringRemSiteUserName is kept equal to the user-name textbox by its TextChanged
            ' handler, so this saves the current entry.
            My.Settings.savedUser = stringRemSiteUserName
            My.Settings.savedPassword = textboxRemoteUsrPwd.Text
            ' booleanPasswordHidden is updated only in textboxRemoteUsrPwd_TextChanged. Toggling
            ' the checkbox without editing the password does not change what is saved here.
            My.Settings.savedPasswordHidden = booleanPasswordHidden
            ' stringLocalPath mirrors textboxOutputDir through its TextChanged handler.
            My.Settings.savedOutputDir = stringLocalPath
            My.Settings.savedSearchString = stringToSearchFor
            My.Settings.Save()
            Dim intX As Integer
            ' Save data to datfile.  This saved data is read when the program starts.
            Try
                Dim formatter As IFormatter = New BinaryFormatter()
                ' FileMode.Create replaces the previous file completely, so URLs deleted from the
                ' combobox are gone from the file too.
                Dim datfile As Stream = New FileStream(Application.StartupPath & "\SiteDLs.DAT", FileMode.Create, FileAccess.Write, FileShare.None)
                Dim arrayForCombobox As New ArrayList
                For intX = 0 To comboboxLogsURL.Items.Count - 1
                    arrayForCombobox.Add(comboboxLogsURL.Items.Item(intX))
                Next
                ' Items are stored as they are. Because the load-side binder allows only ArrayList
                ' and String, the items must be strings to be read back.
                formatter.Serialize(datfile, arrayForCombobox)
                datfile.Close()
                Return True
            Catch ex As Exception
                MessageBox.Show("Save Settings Function Error:  " & ex.Message)
                Return False
            End Try
        Else
            ' True here means "nothing to save", not that anything was written.
            Return True
        End If
    End Function
    ''' <summary>
    ''' End stops the program at once without raising FormClosing, so this exit does not save
    ''' settings or the URL list.
    ''' </summary>
    Private Sub buttonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                    Handles buttonExit.Click

        '2014, May 17

        End

    End Sub
    ''' <summary>
    ''' Like buttonExit_Click, this exit skips saving.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click

        '2014, May 17

        End

    End Sub
    ''' <summary>
    ''' Requests an FTP directory listing of the URL in the combobox and puts one line per name into
    ''' the remote-file list. All three fields must be filled first. The Download button stays
    ''' disabled until a listing succeeds, so subDownloadLog always has a selected item to read.
    ''' </summary>
    Private Sub buttonGetRemoteLogsList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonGetRemoteLogsList.Click

        '2014, May 17

        If String.IsNullOrEmpty(textboxRemoteUsrName.Text) Or String.IsNullOrEmpty(textboxRemoteUsrPwd.Text) Or
            String.IsNullOrEmpty(textboxOutputDir.Text) Then
            MessageBox.Show("Missing Username or Password or Download Directory.", "Missing required field",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            stringRemSiteUserName = textboxRemoteUsrName.Text
            ' Cached for later requests; subDownloadLog reads the password textbox directly
            ' instead.
            stringRemSiteUserPwd = textboxRemoteUsrPwd.Text
            'Clear list box; no log can be downloaded until a new list is in
            comboboxRemoteLogsList.Items.Clear()
            ' Disabled before the request, so a failed listing leaves downloading blocked.
            buttonDownloadFile.Enabled = False
            'Start getting a listing of files in the Webserver.
            Dim streamFTPwebfiles As StreamReader = Nothing
            Try
                ' Get the URL where the logs are located.  The tail '/' was already added.
                stringRemoteURLwhereLogsAre = comboboxLogsURL.Text
                ' The URL is used as typed. A directory URL must end with "/", which the Leave
                ' handler adds.
                Dim requestFTPwebfiles As FtpWebRequest = DirectCast(FtpWebRequest.Create(stringRemoteURLwhereLogsAre), FtpWebRequest)
                Dim strLine As String
                Me.Cursor = Cursors.WaitCursor     'cursors advise program is working.
                requestFTPwebfiles.Method = WebRequestMethods.Ftp.ListDirectory
                requestFTPwebfiles.Credentials = New NetworkCredential(stringRemSiteUserName, stringRemSiteUserPwd)
                ' Timeout is in milliseconds, so the listing request fails after 20 seconds.
                requestFTPwebfiles.Timeout = 20000
                streamFTPwebfiles = New StreamReader(requestFTPwebfiles.GetResponse().GetResponseStream())
                ' With an empty listing ReadLine returns Nothing, so the Length test below throws
                ' and the Catch reports it.
                strLine = streamFTPwebfiles.ReadLine()
                comboboxRemoteLogsList.Items.Clear()
                ' Display file
                If strLine.Length > 0 Then
                    comboboxRemoteLogsList.Items.Add(strLine)
                End If
                Dim lstFile As List(Of String) = New List(Of String)()
                ' Each further line is added until the stream ends. Setting SelectedIndex to 0
                ' after the loop raises comboboxRemoteLogsList_SelectedIndexChanged, which resets
                ' the progress bar.
                Do While Not streamFTPwebfiles.EndOfStream
                    lstFile.Add(strLine)
                    strLine = streamFTPwebfiles.ReadLine()
                    comboboxRemoteLogsList.Items.Add(strLine)
                    Application.DoEvents()
                Loop
                ' Finished getting the files list
                comboboxRemoteLogsList.SelectedIndex = 0   ' The first item will be selected, if there is one.
                Me.Cursor = Cursors.Default   ' Restore cursors
                ' Enable log download
                buttonDownloadFile.Enabled = True
                progressbarDownload.Enabled = True
                labelBytesDownloaded.Enabled = True
                textboxDownloadSize.Enabled = True
            Catch ex As Exception
                ' Covers bad credentials, unreachable hosts and timeouts. The Finally still closes
                ' the reader if it was opened.
                MessageBox.Show("Get Logs Error = " & ex.Message)
                Me.Cursor = Cursors.Default
            Finally
                If streamFTPwebfiles IsNot Nothing Then streamFTPwebfiles.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reads the downloaded (or unpacked) file line by line and writes every line containing the
    ''' search string to the same path plus ".search" or ".search.CSV". The lines-searched and
    ''' matches counters are shown as it goes. It relies on stringLocalPath and
    ''' stringLocallySavedLogFile having been set by subDownloadLog. An empty search string matches
    ''' every line, because IndexOf with an empty value returns the start index.
    ''' </summary>
    Private Sub buttonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSearch.Click

        ' Search in the temp file
        Dim stringTmpLine As String = Nothing
        Dim streamCounter As StreamReader
        Dim fileinfoOutputFile As FileInfo

        ' Save search string to public var
        ' Save it in the Main form
        stringToSearchFor = textboxSearchString.Text

        ' Initializing variables
        int32SearchedLinesCounter = 0
        ' Both counters are reset on every search, so the displayed counts always refer to the
        ' last run.
        int32SearchedLinesCounterFound = 0

        ' For a .zip download, this expects an extracted entry named like the archive without its
        ' extension; other entry names are not found.
        If Not File.Exists(stringLocalPath & stringLocallySavedLogFile) Then
            MessageBox.Show("Searcher could not find log file.")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Try
            ' Open the downloaded file in readonly mode
            Dim infoLogFile As FileInfo = New FileInfo(stringLocalPath & stringLocallySavedLogFile)
            streamCounter = File.OpenText(stringLocalPath & stringLocallySavedLogFile)
            ' Create the output file with a .SEARCH file extension
            If booleanCSV = True And checkboxCSV.Enabled Then
                ' CSV output needs both the CSV flag and an enabled checkbox. The checkbox is
                ' disabled while "view results" is checked, so viewing and CSV never apply
                ' together.
                stringFileExtension = ".search.CSV"
            Else
                stringFileExtension = ".search"
            End If

            ' Set global public variable
            stringOutputFilePathNameExt = stringLocalPath & stringLocallySavedLogFile & stringFileExtension

            ' Create the output file
            Using streamOutputFile As New StreamWriter(stringLocalPath & stringLocallySavedLogFile & stringFileExtension)

                ' Loop through the downloaded file until the end
                While streamCounter.Peek() <> -1
                    ' Peek returns -1 at end of file, so the last line is read even without a
                    ' trailing newline.
                    stringTmpLine = streamCounter.ReadLine
                    int32SearchedLinesCounter += 1  'counter + 1

                    ' Search and save match to an output file
                    If booleanCaseSensitive = True Then
                        ' Ordinal comparison matches exact character codes, so "Error" does not
                        ' match "error".
                        If stringTmpLine.IndexOf(stringToSearchFor, 0, StringComparison.Ordinal) > -1 Then
                            int32SearchedLinesCounterFound += 1
                            If booleanCSV = True And checkboxCSV.Enabled = True Then
                                ' Turns each single space into a comma, so "a b  c" becomes
                                ' "a,b,,c". Runs of spaces therefore produce empty fields.
                                streamOutputFile.WriteLine(stringTmpLine.Replace(" "c, ","c))
                            Else
                                streamOutputFile.WriteLine(stringTmpLine)
                            End If
                        End If
                    Else 'case INsensitive
                        ' OrdinalIgnoreCase lets "error" match "ERROR" without culture-specific
                        ' rules.
                        If stringTmpLine.IndexOf(stringToSearchFor, 0, StringComparison.OrdinalIgnoreCase) > -1 Then
                            int32SearchedLinesCounterFound += 1
                            If booleanCSV = True And checkboxCSV.Enabled = True Then
                                streamOutputFile.WriteLine(stringTmpLine.Replace(" "c, ","c))
                            Else
                                streamOutputFile.WriteLine(stringTmpLine)
                            End If
                        End If
                    End If

                    ' Updated after every line, together with DoEvents, so the counts move during
                    ' long files.
                    textboxLinesSearched.Text = int32SearchedLinesCounter.ToString
                    textboxSearchFinds.Text = int32SearchedLinesCounterFound.ToString
                    Application.DoEvents()
                End While

                streamCounter.Close()
                streamOutputFile.Close()
                ' Wait for the output file to be saved otherwise the app will crash
                Me.Cursor = Cursors.WaitCursor
                Thread.Sleep(2000)
                ' The size decides whether there is anything to open. Zero bytes means no line
                ' matched.
                fileinfoOutputFile = New FileInfo(stringOutputFilePathNameExt)
                Dim FileSize As Long = fileinfoOutputFile.Length

                ' View the output file.
                If checkboxViewSearchResults.Checked = True Then
                    ' but only if there something to display
                    If FileSize > 0 Then
                        Me.Cursor = Cursors.WaitCursor
                        Dim infoNewProcessStart As New ProcessStartInfo
                        ' The path is quoted so folders with spaces reach the viewer as one
                        ' argument.
                        infoNewProcessStart.Arguments = ControlChars.Quote & stringOutputFilePathNameExt & ControlChars.Quote
                        ' stringSelectedViewer is set by the Notepad and Wordpad radio buttons.
                        infoNewProcessStart.FileName = stringSelectedViewer
                        System.Diagnostics.Process.Start(infoNewProcessStart)
                    Else
                        MessageBox.Show("Nothing to view.  No search results found.", _
                                        "Empty File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If    'From   checkboxViewSearchResult.Checked
            End Using     ' Output file
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("An unknown error occurred opening log file.  " & Environment.NewLine & ex.Message)
            Exit Sub
        End Try

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Masks the password with "*" while checked.
    ''' </summary>
    Private Sub checkboxHidePassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkboxHidePassword.CheckedChanged
        If checkboxHidePassword.Checked = True Then
            textboxRemoteUsrPwd.PasswordChar = "*"
        Else
            ' The empty string converts to the null character, which turns masking off.
            textboxRemoteUsrPwd.PasswordChar = ""
        End If
    End Sub
    ''' <summary>
    ''' Choosing another remote file puts the bar back to an empty block-style bar, so the next
    ''' download starts its progress from 0.
    ''' </summary>
    Private Sub comboboxRemoteLogsList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboboxRemoteLogsList.SelectedIndexChanged

        '2014, May 17

        progressbarDownload.MarqueeAnimationSpeed = 0
        ' Marquee style ignores Value, so Blocks is needed for the per-byte progress set in
        ' subDownloadLog.
        progressbarDownload.Style = ProgressBarStyle.Blocks
        progressbarDownload.Value = 0
        progressbarDownload.Refresh()

    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        '2014, May 17

        SiteDLsAbout.Show()

    End Sub
    Private Sub RegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                    Handles RegisterToolStripMenuItem.Click

        '2014, May 17

        Registration.ShowDialog()

    End Sub
    ''' <summary>
    ''' Copies the checkbox into booleanCaseSensitive, which buttonSearch_Click reads to choose the
    ''' comparison.
    ''' </summary>
    Private Sub checkboxCaseSensitive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkboxCaseSensitive.CheckedChanged
        '2013-02-01
        If checkboxCaseSensitive.Checked Then
            booleanCaseSensitive = True
        Else
            booleanCaseSensitive = False
        End If
    End Sub
    Private Sub HelpToolStripMenuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuHelp.Click

        '2014, May 17
        HelpRichTextBox.ShowDialog()

    End Sub
    ''' <summary>
    ''' Copies the checkbox into booleanCSV. The output is CSV only while the checkbox is also
    ''' enabled.
    ''' </summary>
    Private Sub checkboxCSV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkboxCSV.CheckedChanged

        '2014, May 17

        If checkboxCSV.Checked Then
            booleanCSV = True
        Else
            booleanCSV = False
        End If
    End Sub
    ''' <summary>
    ''' Lets the user pick the output folder and stores it with a trailing "\". It also enables
    ''' listing, because downloads build local paths by appending file names to this folder.
    ''' </summary>
    Private Sub buttonSelectDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSelectDir.Click

        '2014, May 17

        Dim fb As New FolderBrowserDialog
        fb.RootFolder = Environment.SpecialFolder.Desktop
        ' Starts browsing at the drive root of the current directory.
        fb.SelectedPath = Path.GetPathRoot(Environment.CurrentDirectory)
        fb.Description = "Select the output directory"
        If fb.ShowDialog() = Windows.Forms.DialogResult.OK Then
            stringLocalFileDir = fb.SelectedPath
            textboxOutputDir.Text = stringLocalFileDir
            ' A drive root such as "C:\" already ends with "\", so nothing is appended then. A
            ' folder such as "C:\logs" becomes "C:\logs\".
            If stringLocalFileDir.Substring(stringLocalFileDir.Length - 1, 1) <> "\" Then
                stringLocalFileDir += "\"
                textboxOutputDir.Text = stringLocalFileDir
            End If
            ' Listing remote files becomes possible only once an output folder has been chosen
            ' here.
            buttonGetRemoteLogsList.Enabled = True
        End If
    End Sub
    Private Sub comboboxLogsURL_NormalizeOnLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboboxLogsURL.Leave
        '2014, May 17

        stringLogsURL = comboboxLogsURL.Text
        If stringLogsURL.Length > 0 Then
            '1 First check of the last character of the string.
            If stringLogsURL.Substring(stringLogsURL.Length - 1, 1) = "\" Then
                ' Replaces every backslash in the URL, not only the last one.
                stringLogsURL = stringLogsURL.Replace("\"c, "/"c)  'replace "\" with "/"
                comboboxLogsURL.Text = stringLogsURL
            End If
            '2 Check if the last character is "/".
            If stringLogsURL.Substring(stringLogsURL.Length - 1, 1) <> "/" Then  '2nd check
                ' Also converts any backslashes still in the URL before adding the "/".
                stringLogsURL = stringLogsURL.Replace("\"c, "/"c)  'replace "\" with "/"
                stringLogsURL += "/"
                comboboxLogsURL.Text = stringLogsURL
            End If
        End If
    End Sub
    Private Sub comboboxLogsURL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '2014, May 17
        stringLogsURL = comboboxLogsURL.Text
    End Sub
    ''' <summary>
    ''' Delete removes the selected saved URL only when the whole text is selected, so ordinary
    ''' editing with Delete keeps the list intact.
    ''' </summary>
    Private Sub comboboxLogsURL_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles comboboxLogsURL.KeyDown

        '2014, May 17
        If e.KeyCode = Keys.Delete AndAlso comboboxLogsURL.SelectedIndex >= 0 AndAlso
            comboboxLogsURL.SelectionLength = comboboxLogsURL.Text.Length Then
            ' The removal lasts beyond this session only if the list is later saved by
            ' fncSaveSettingsData.
            comboboxLogsURL.Items.RemoveAt(comboboxLogsURL.SelectedIndex)
        End If
    End Sub
    ''' <summary>
    ''' Viewing the search results and CSV output exclude each other: enabling the viewer choices
    ''' disables the CSV checkbox, and the other way round.
    ''' </summary>
    Private Sub checkboxViewSearchResults_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkboxViewSearchResults.CheckedChanged
        '2014, May 17
        If checkboxViewSearchResults.Checked Then
            radiobuttonNotepad.Enabled = True
            radiobuttonWordpad.Enabled = True
            ' buttonSearch_Click checks checkboxCSV.Enabled, so disabling it switches CSV output
            ' off even if it stays checked.
            checkboxCSV.Enabled = False
        Else
            radiobuttonNotepad.Enabled = False
            radiobuttonWordpad.Enabled = False
            checkboxCSV.Enabled = True
        End If
    End Sub
    Private Sub radiobuttonNotepad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radiobuttonNotepad.CheckedChanged
        '2014, May 17
        If radiobuttonNotepad.Checked Then
            ' Only a newly checked button sets the viewer, so unchecking one does not clear the
            ' choice.
            stringSelectedViewer = stringconstNotepad
        End If
    End Sub
    Private Sub radiobuttonWordpad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radiobuttonWordpad.CheckedChanged
        '2014, May 17
        If radiobuttonWordpad.Checked Then
            stringSelectedViewer = stringconstWordpad
        End If
    End Sub
    ''' <summary>
    ''' Keeps stringRemSiteUserName equal to the textbox; fncSaveSettingsData saves this field.
    ''' </summary>
    Private Sub textboxRemoteUsrName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textboxRemoteUsrName.TextChanged
        '2014, May 17
        stringRemSiteUserName = textboxRemoteUsrName.Text
    End Sub
    ''' <summary>
    ''' Keeps stringLocalPath equal to the textbox, including values set from code such as the drive
    ''' root put there by subDownloadLog.
    ''' </summary>
    Private Sub textboxOutputDir_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textboxOutputDir.TextChanged

        '2014, May 17

        stringLocalPath = textboxOutputDir.Text

    End Sub
    ''' <summary>
    ''' Besides caching the password, this is where booleanPasswordHidden is updated for saving. The
    ''' mask is also reapplied on every edit to match the checkbox.
    ''' </summary>
    Private Sub textboxRemoteUsrPwd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textboxRemoteUsrPwd.TextChanged
        '2014, May 17

        stringRemSiteUserPwd = textboxRemoteUsrPwd.Text
        If checkboxHidePassword.Checked Then
            ' Saved as savedPasswordHidden and restored into the checkbox at the next load.
            booleanPasswordHidden = True
            textboxRemoteUsrPwd.PasswordChar = "*"
        Else
            booleanPasswordHidden = False
            textboxRemoteUsrPwd.PasswordChar = ""
        End If
    End Sub
    ''' <summary>
    ''' Keeps stringToSearchFor current for fncSaveSettingsData even when no search is run.
    ''' </summary>
    Private Sub textboxSearchString_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textboxSearchString.TextChanged
        '2014, May 17
        stringToSearchFor = textboxSearchString.Text
    End Sub
    ''' <summary>
    ''' Runs on both Leave and MouseLeave. Whatever text is in the box, including an empty one,
    ''' becomes a list item if it is not already there.
    ''' </summary>
    Private Sub comboboxLogsURL_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles comboboxLogsURL.Leave, comboboxLogsURL.MouseLeave
        '2014, May 17
        If Not comboboxLogsURL.Items.Contains(comboboxLogsURL.Text) Then
            comboboxLogsURL.Items.Add(comboboxLogsURL.Text)
        End If
    End Sub
    Private Sub comboboxLogsURL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles comboboxLogsURL.MouseDown
        '2014, May 17
        If e.Button = MouseButtons.Right Then
            ' Opens the context menu at the pointer, which holds the Delete entry handled below.
            ContextMenuStrip1.Show(Control.MousePosition)
        End If
    End Sub
    Private Sub ToolStripMenuItemDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemDelete.Click
        '2014, May 17
        If comboboxLogsURL.SelectedIndex >= 0 Then
            ' Does nothing when the typed text is not one of the list items, because SelectedIndex
            ' is then -1.
            comboboxLogsURL.Items.RemoveAt(comboboxLogsURL.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Resolves both paths to absolute form, so ".." segments are applied, and checks that the
    ''' candidate lies under the base folder without regard to case. For example, base "C:\out" and
    ''' entry "..\x.txt" resolve to "C:\out\" and "C:\x.txt", which does not start with "C:\out\",
    ''' so the result is False.
    ''' </summary>
    Private Shared Function IsWithinFolder(ByVal baseFolder As String, ByVal candidate As String) As Boolean
        Dim fullBase As String = Path.GetFullPath(baseFolder)
        ' The trailing separator stops "C:\out2\a.txt" from counting as inside "C:\out".
        If Not fullBase.EndsWith(Path.DirectorySeparatorChar.ToString) Then
            fullBase &= Path.DirectorySeparatorChar
        End If
        Dim fullCandidate As String = Path.GetFullPath(candidate)
        ' A candidate equal to the base folder itself, without a separator, is not considered
        ' inside.
        Return fullCandidate.StartsWith(fullBase, StringComparison.OrdinalIgnoreCase)
    End Function

    ' Only the list of URLs may be read back from the data file.
    Private Class ComboboxListBinder
        Inherits SerializationBinder
        ''' <summary>
        ''' Returns a type only when the full type name is that of ArrayList or String, matching
        ''' what fncSaveSettingsData writes. The assembly name is not checked; Type.GetType resolves
        ''' these two names from the core library.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(ArrayList).FullName OrElse typeName = GetType(String).FullName Then
                Return Type.GetType(typeName)
            End If
            ' Throwing here stops the whole deserialization, so a file containing any other type
            ' loads no URLs at all.
            Throw New SerializationException("Unexpected type in data file: " & typeName)
        End Function
    End Class
End Class
