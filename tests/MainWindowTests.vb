''' <summary>
''' Checks that the shared main window opens unregistered, with save-and-exit disabled as a button
''' and as a menu item, and the licensed flag off.
''' </summary>
<Collection("SiteDLs")>
Public Class MainWindowTests

    <Fact>
    Public Sub OpensUnregisteredWithoutAKey()
        Dim window = MainForm()
        Assert.Equal("Unregistered", window.textboxRegistration.Text)
        Assert.False(window.buttonSaveExit.Enabled)
        Assert.False(window.SaveAndExitToolStripMenuItem.Enabled)
        Assert.False(booleanLicensed)
    End Sub
End Class
