Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HelpRichTextBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.richtextboxHelp = New System.Windows.Forms.RichTextBox()
        Me.buttonHelpClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'richtextboxHelp
        '
        Me.richtextboxHelp.BackColor = System.Drawing.Color.LightYellow
        Me.richtextboxHelp.Location = New System.Drawing.Point(8, 8)
        Me.richtextboxHelp.Name = "richtextboxHelp"
        Me.richtextboxHelp.ReadOnly = True
        Me.richtextboxHelp.Size = New System.Drawing.Size(584, 392)
        Me.richtextboxHelp.TabIndex = 1
        Me.richtextboxHelp.Text = ""
        '
        'buttonHelpClose
        '
        Me.buttonHelpClose.Location = New System.Drawing.Point(520, 408)
        Me.buttonHelpClose.Name = "buttonHelpClose"
        Me.buttonHelpClose.Size = New System.Drawing.Size(75, 23)
        Me.buttonHelpClose.TabIndex = 2
        Me.buttonHelpClose.Text = "Close"
        Me.buttonHelpClose.UseVisualStyleBackColor = True
        '
        'HelpRichTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 440)
        Me.Controls.Add(Me.buttonHelpClose)
        Me.Controls.Add(Me.richtextboxHelp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HelpRichTextBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SiteDLs Help"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents richtextboxHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents buttonHelpClose As System.Windows.Forms.Button

End Class
