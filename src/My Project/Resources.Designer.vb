Namespace My.Resources

    ' The project's own resources (Resources.resx), read through one ResourceManager.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("SiteDLs.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ' The help document, an RTF text shown by HelpRichTextBox.
        Friend ReadOnly Property SiteDLsHelp() As String
            Get
                Return ResourceManager.GetString("SiteDLsHelp")
            End Get
        End Property
    End Module
End Namespace
