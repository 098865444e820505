Public NotInheritable Class SiteDLsAbout

    Private Sub SiteDLsAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Initialize the text displayed on the About Box.
        Me.LabelVersion.Text = System.String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub TextBoxDescription_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDescription.TextChanged

    End Sub
End Class
