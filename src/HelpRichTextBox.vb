' Shows the program's help text, loaded as RTF from an embedded resource into a rich text box when
' the form loads, with buttons that set a dialog result and close the form.
Imports System.Windows.Forms
Public Class HelpRichTextBox

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub HelpRichTextBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            richtextboxHelp.Rtf = My.Resources.SiteDLsHelp
        Catch ex As System.IO.FileNotFoundException
            ' A missing help file only warns; the form stays open with an empty text box.
            MessageBox.Show("SiteDLs help file not found.", "No Help File", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Catch ex As Exception
            MessageBox.Show("Help File Error:  " & ex.ToString, "No Help", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Any other failure shows the full exception text, then closes the form.
            Me.Close()
        End Try

    End Sub

    Private Sub buttonHelpClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonHelpClose.Click
        Me.Close()
    End Sub
End Class
