Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports Forms = SiteDLs.My.MyProject

' Registration, help, about, updates, the password box and the saving of settings.
<Collection("SiteDLs")>
Public Class WindowsTests

    ''' <summary>
    ''' The registry path checked for a stored key code after a refused registration.
    ''' </summary>
    Private Const RegistryKey As String = "HKEY_CURRENT_USER\Software\ALRORIO Software\SiteDLs"
    Private ReadOnly site As Servers

    Public Sub New(site As Servers)
        Me.site = site
    End Sub

    ''' <summary>
    ''' Fills the registration form with a fixed serial and up to four key parts, blanking any that
    ''' are not given, then clicks Register with message boxes answered OK and returns their texts.
    ''' </summary>
    Private Function Registering(licensee As String, ParamArray keyParts As String()) As List(Of String)
        ' Forms.Forms is My.Forms, so every call reuses the same default Registration instance.
        Dim window = Forms.Forms.Registration
        window.Show()
        window.textboxLicensee.Text = licensee
        window.textboxSerial.Text = "sn-1001"
        Dim boxes = {window.textboxRegKey1, window.textboxRegKey2, window.textboxRegKey3, window.textboxRegKey4}
        For part = 0 To 3
            boxes(part).Text = If(part < keyParts.Length, keyParts(part), "")
        Next
        Return Modal(Sub() window.buttonRegister.PerformClick())
    End Function

    <Fact>
    Public Sub KeyBoxesTakeOnlyKeyCharactersAndMoveOnAfterFour()
        Dim window = Forms.Forms.Registration
        window.Show()
        ' Raises KeyPress directly and reports what the handlers left: "refused" if Handled was
        ' set, otherwise the possibly changed character, e.g. "a" comes back as "A".
        Dim typed = Function(box As TextBox, key As Char)
                        Dim stroke As New KeyPressEventArgs(key)
                        Raise(box, "OnKeyPress", stroke)
                        Return If(stroke.Handled, "refused", stroke.KeyChar.ToString())
                    End Function
        Assert.Equal("A", typed(window.textboxRegKey1, "a"c))
        Assert.Equal("$", typed(window.textboxRegKey2, "$"c))
        ' "g" and "-" are refused while "$" passes, so the accepted characters are not simply
        ' letters and digits.
        Assert.Equal("refused", typed(window.textboxRegKey3, "g"c))
        Assert.Equal("refused", typed(window.textboxRegKey4, "-"c))
        window.textboxRegKey1.Focus()
        ' With three characters already in the first box, a fourth keystroke moves focus to the
        ' second box.
        window.textboxRegKey1.Text = "ABC"
        typed(window.textboxRegKey1, "D"c)
        Assert.True(window.textboxRegKey2.Focused)
        window.Hide()
    End Sub

    <Fact>
    Public Sub ShortKeyIsInvalidAndClearsTheBoxes()
        ' Only two of the four parts are filled, which gives the invalid-key message and empties
        ' the boxes.
        Dim messages = Registering("Site Owner", "ABCD", "12")
        Assert.Equal({"The key you entered is invalid.  Please re-enter."}, messages)
        Assert.Equal("", Forms.Forms.Registration.textboxRegKey1.Text & Forms.Forms.Registration.textboxRegKey2.Text)
        Forms.Forms.Registration.Hide()
    End Sub

    <Fact>
    Public Sub WrongKeyIsRefusedAndNothingIsWritten()
        ' Four full parts that do not form a valid key are refused, and both the registry value
        ' and the licensed flag stay unset.
        Dim messages = Registering("Site Owner", "ABCD", "1234", "5678", "9$?X")
        Assert.Equal({"Key not valid.  Make sure you've entered the data correctly."}, messages)
        Assert.True(String.IsNullOrEmpty(My.Computer.Registry.GetValue(RegistryKey, "keyRegCode", "")))
        Assert.False(booleanLicensed)
        Forms.Forms.Registration.Hide()
    End Sub

    <Fact>
    Public Sub HelpShowsTheHelpDocumentAndCloses()
        Dim window = MainForm()
        Dim shown As String = Nothing
        Modal(Sub() window.HelpToolStripMenuHelp.PerformClick(),
              answer:=Sub(help)
                          ' The text is read inside the callback because the form is closed
                          ' through its Close button before Modal returns.
                          shown = CType(help, Global.SiteDLs.HelpRichTextBox).richtextboxHelp.Text
                          CType(help, Global.SiteDLs.HelpRichTextBox).buttonHelpClose.PerformClick()
                      End Sub)
        Assert.Contains("Get Logs List", shown)
        Assert.False(Forms.Forms.HelpRichTextBox.Visible)
    End Sub

    <Fact>
    Public Sub AboutShowsVersionCopyrightAndCompany()
        MainForm().AboutToolStripMenuItem.PerformClick()
        Dim about = Forms.Forms.SiteDLsAbout
        Assert.Equal("Version 1.0.0.0", about.LabelVersion.Text)
        Assert.Equal("Copyright © 2014 ALRORIO Software", about.LabelCopyright.Text)
        Assert.Equal("ALRORIO Software", about.LabelCompanyName.Text)
        about.OKButton.PerformClick()
    End Sub

    Private Function CheckForUpdates(versionFileURL As String) As List(Of String)
        ' The global URL is pointed at the test's server and restored in Finally, so other tests
        ' see the original value.
        Dim named = stringSiteDLsVersionInfoURL
        stringSiteDLsVersionInfoURL = versionFileURL
        Try
            ' DialogResult.Yes answers every message box, so a yes/no prompt during the check is
            ' accepted.
            Return Modal(Sub() MainForm().menuitemUpdates.PerformClick(), DialogResult.Yes)
        Finally
            stringSiteDLsVersionInfoURL = named
        End Try
    End Function

    <Fact>
    Public Sub UpdateCheckFindsTheLatestVersion()
        ' The version in the stub file equals the running version, so only the up-to-date message
        ' appears.
        Assert.Equal({"You are using the latest version."}, CheckForUpdates(site.UpdateSiteURL & "sitedlsversioninfo.txt"))
    End Sub

    <Fact>
    Public Sub NewVersionIsOnlyForRegisteredUsers()
        Dim running = stringSiteDLsCurrentVersion
        ' Claiming an older running version makes the same file look newer: the first message
        ' reports it, and the second refuses the update because the program is not licensed.
        stringSiteDLsCurrentVersion = "0.9.0.0"
        Try
            Dim messages = CheckForUpdates(site.UpdateSiteURL & "sitedlsversioninfo.txt")
            Assert.Equal(2, messages.Count)
            Assert.Contains("The latest available version is:  1.0.0.0", messages(0))
            Assert.StartsWith("Only registered users are allowed internet updates.", messages(1))
        Finally
            stringSiteDLsCurrentVersion = running
        End Try
    End Sub

    <Fact>
    Public Sub UnreachableUpdateSiteIsReported()
        ' FreePort's listener is already stopped, so nothing answers on that port and the
        ' connection fails.
        Dim messages = CheckForUpdates("http://127.0.0.1:" & FreePort() & "/sitedlsversioninfo.txt")
        Assert.Single(messages)
        Assert.StartsWith("Make sure that you have internet access.", messages(0))
    End Sub

    <Fact>
    Public Sub HidePasswordShowsOrHidesItsCharacters()
        Dim window = MainForm()
        window.textboxRemoteUsrPwd.Text = "secret"
        window.checkboxHidePassword.Checked = False
        ' Unchecking sets PasswordChar to zero, which shows the text; checking masks it with '*'.
        Assert.Equal(ChrW(0), window.textboxRemoteUsrPwd.PasswordChar)
        window.checkboxHidePassword.Checked = True
        Assert.Equal("*"c, window.textboxRemoteUsrPwd.PasswordChar)
    End Sub

    ' Behind the registration check: the test sets the licensed flag in its own call.
    <Fact>
    Public Sub SettingsAndUrlListAreSavedAndReadBack()
        Dim window = MainForm()
        window.textboxRemoteUsrName.Text = "saver"
        window.textboxRemoteUsrPwd.Text = "saved-pass"
        window.textboxOutputDir.Text = "/tmp/saved\"
        window.textboxSearchString.Text = "404"
        window.comboboxLogsURL.Items.Clear()
        window.comboboxLogsURL.Items.AddRange({"ftp://one.test/", "ftp://two.test/logs/"})
        Dim dataFile = Path.Combine(Application.StartupPath, "SiteDLs.DAT")
        ' Saving sits behind the licensed flag, so the flag is set only around the call and
        ' cleared in Finally.
        booleanLicensed = True
        Try
            ' fncSaveSettingsData is private and is called by reflection; it returns True when it
            ' has saved.
            Dim save = GetType(Global.SiteDLs.SiteDLs).GetMethod("fncSaveSettingsData", BindingFlags.NonPublic Or BindingFlags.Instance)
            Assert.True(save.Invoke(window, Nothing))
        Finally
            booleanLicensed = False
        End Try
        Dim settings = Global.SiteDLs.My.MySettings.Default
        Assert.Equal({"saver", "saved-pass", "/tmp/saved\", "404"}, {settings.savedUser, settings.savedPassword, settings.savedOutputDir, settings.savedSearchString})
        Assert.Equal(window.Location, settings.savedWindowLocation)

        ' The URL list is stored in SiteDLs.DAT in binary form; reading it back through the
        ' window's own binder checks that the binder lets an ArrayList of strings through.
        Dim formatter As New BinaryFormatter()
        formatter.Binder = Activator.CreateInstance(GetType(Global.SiteDLs.SiteDLs).GetNestedType("ComboboxListBinder", BindingFlags.NonPublic))
        Using stored = File.OpenRead(dataFile)
            Assert.Equal({"ftp://one.test/", "ftp://two.test/logs/"}, CType(formatter.Deserialize(stored), Collections.ArrayList).Cast(Of String)())
        End Using
        File.Delete(dataFile)
        ' The same binder throws for any other type such as FileInfo, so the data file is read
        ' back only as the URL list.
        Assert.Throws(Of SerializationException)(Function() formatter.Binder.BindToType("mscorlib", GetType(FileInfo).FullName))
    End Sub
End Class
