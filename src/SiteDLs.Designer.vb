<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SiteDLs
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SiteDLs))
        Me.labelLogsURL = New System.Windows.Forms.Label()
        Me.buttonDownloadFile = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveAndExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoneAtThisTimeOptionsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuitemUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.progressbarDownload = New System.Windows.Forms.ProgressBar()
        Me.buttonSaveExit = New System.Windows.Forms.Button()
        Me.textboxDownloadSize = New System.Windows.Forms.TextBox()
        Me.labelBytesDownloaded = New System.Windows.Forms.Label()
        Me.textboxRemoteUsrName = New System.Windows.Forms.TextBox()
        Me.textboxRemoteUsrPwd = New System.Windows.Forms.TextBox()
        Me.labelRemUsrName = New System.Windows.Forms.Label()
        Me.labelRemUsrPwd = New System.Windows.Forms.Label()
        Me.buttonGetRemoteLogsList = New System.Windows.Forms.Button()
        Me.comboboxRemoteLogsList = New System.Windows.Forms.ComboBox()
        Me.labelTitleDesc = New System.Windows.Forms.Label()
        Me.textboxSearchString = New System.Windows.Forms.TextBox()
        Me.labelSearchString = New System.Windows.Forms.Label()
        Me.textboxOutputDir = New System.Windows.Forms.TextBox()
        Me.buttonSearch = New System.Windows.Forms.Button()
        Me.textboxLogFileName = New System.Windows.Forms.TextBox()
        Me.checkboxHidePassword = New System.Windows.Forms.CheckBox()
        Me.labelLinesSearched = New System.Windows.Forms.Label()
        Me.textboxLinesSearched = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.textboxSearchFinds = New System.Windows.Forms.TextBox()
        Me.groupboxSearch = New System.Windows.Forms.GroupBox()
        Me.radiobuttonWordpad = New System.Windows.Forms.RadioButton()
        Me.radiobuttonNotepad = New System.Windows.Forms.RadioButton()
        Me.checkboxViewSearchResults = New System.Windows.Forms.CheckBox()
        Me.checkboxCSV = New System.Windows.Forms.CheckBox()
        Me.checkboxCaseSensitive = New System.Windows.Forms.CheckBox()
        Me.buttonSelectDir = New System.Windows.Forms.Button()
        Me.buttonExit = New System.Windows.Forms.Button()
        Me.pictureboxIcon = New System.Windows.Forms.PictureBox()
        Me.labelTitle = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.textboxWinSize = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.textboxRegistration = New System.Windows.Forms.TextBox()
        Me.comboboxLogsURL = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.groupboxSearch.SuspendLayout()
        CType(Me.pictureboxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'labelLogsURL
        '
        Me.labelLogsURL.AutoSize = True
        Me.labelLogsURL.Location = New System.Drawing.Point(24, 140)
        Me.labelLogsURL.Name = "labelLogsURL"
        Me.labelLogsURL.Size = New System.Drawing.Size(102, 13)
        Me.labelLogsURL.TabIndex = 1
        Me.labelLogsURL.Text = "Site Logs FTP URL:"
        '
        'buttonDownloadFile
        '
        Me.buttonDownloadFile.BackColor = System.Drawing.Color.LightYellow
        Me.buttonDownloadFile.Enabled = False
        Me.buttonDownloadFile.Location = New System.Drawing.Point(24, 264)
        Me.buttonDownloadFile.Name = "buttonDownloadFile"
        Me.buttonDownloadFile.Size = New System.Drawing.Size(136, 23)
        Me.buttonDownloadFile.TabIndex = 5
        Me.buttonDownloadFile.Text = "Get Selected Log"
        Me.buttonDownloadFile.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(539, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegisterToolStripMenuItem, Me.ToolStripSeparator1, Me.SaveAndExitToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'RegisterToolStripMenuItem
        '
        Me.RegisterToolStripMenuItem.Name = "RegisterToolStripMenuItem"
        Me.RegisterToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.RegisterToolStripMenuItem.Text = "&Register"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(148, 6)
        '
        'SaveAndExitToolStripMenuItem
        '
        Me.SaveAndExitToolStripMenuItem.Enabled = False
        Me.SaveAndExitToolStripMenuItem.Name = "SaveAndExitToolStripMenuItem"
        Me.SaveAndExitToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.SaveAndExitToolStripMenuItem.Text = "&Save and Exit"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NoneAtThisTimeOptionsMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'NoneAtThisTimeOptionsMenuItem
        '
        Me.NoneAtThisTimeOptionsMenuItem.Enabled = False
        Me.NoneAtThisTimeOptionsMenuItem.Name = "NoneAtThisTimeOptionsMenuItem"
        Me.NoneAtThisTimeOptionsMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.NoneAtThisTimeOptionsMenuItem.Text = "None at this Time"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuHelp, Me.menuitemUpdates, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'HelpToolStripMenuHelp
        '
        Me.HelpToolStripMenuHelp.Name = "HelpToolStripMenuHelp"
        Me.HelpToolStripMenuHelp.Size = New System.Drawing.Size(174, 22)
        Me.HelpToolStripMenuHelp.Text = "SiteDLs Help"
        '
        'menuitemUpdates
        '
        Me.menuitemUpdates.Name = "menuitemUpdates"
        Me.menuitemUpdates.Size = New System.Drawing.Size(174, 22)
        Me.menuitemUpdates.Text = "Check for Updates"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'progressbarDownload
        '
        Me.progressbarDownload.Enabled = False
        Me.progressbarDownload.Location = New System.Drawing.Point(168, 264)
        Me.progressbarDownload.Name = "progressbarDownload"
        Me.progressbarDownload.Size = New System.Drawing.Size(144, 23)
        Me.progressbarDownload.TabIndex = 4
        '
        'buttonSaveExit
        '
        Me.buttonSaveExit.BackColor = System.Drawing.Color.LightYellow
        Me.buttonSaveExit.Enabled = False
        Me.buttonSaveExit.Location = New System.Drawing.Point(400, 472)
        Me.buttonSaveExit.Name = "buttonSaveExit"
        Me.buttonSaveExit.Size = New System.Drawing.Size(112, 23)
        Me.buttonSaveExit.TabIndex = 6
        Me.buttonSaveExit.Text = "Save and Exit"
        Me.buttonSaveExit.UseVisualStyleBackColor = False
        '
        'textboxDownloadSize
        '
        Me.textboxDownloadSize.BackColor = System.Drawing.Color.Yellow
        Me.textboxDownloadSize.Enabled = False
        Me.textboxDownloadSize.Location = New System.Drawing.Point(440, 265)
        Me.textboxDownloadSize.Name = "textboxDownloadSize"
        Me.textboxDownloadSize.ReadOnly = True
        Me.textboxDownloadSize.Size = New System.Drawing.Size(72, 20)
        Me.textboxDownloadSize.TabIndex = 6
        '
        'labelBytesDownloaded
        '
        Me.labelBytesDownloaded.AutoSize = True
        Me.labelBytesDownloaded.Enabled = False
        Me.labelBytesDownloaded.Location = New System.Drawing.Point(336, 269)
        Me.labelBytesDownloaded.Name = "labelBytesDownloaded"
        Me.labelBytesDownloaded.Size = New System.Drawing.Size(99, 13)
        Me.labelBytesDownloaded.TabIndex = 7
        Me.labelBytesDownloaded.Text = "Bytes Downloaded:"
        Me.labelBytesDownloaded.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textboxRemoteUsrName
        '
        Me.textboxRemoteUsrName.Location = New System.Drawing.Point(128, 168)
        Me.textboxRemoteUsrName.Name = "textboxRemoteUsrName"
        Me.textboxRemoteUsrName.Size = New System.Drawing.Size(104, 20)
        Me.textboxRemoteUsrName.TabIndex = 1
        '
        'textboxRemoteUsrPwd
        '
        Me.textboxRemoteUsrPwd.Location = New System.Drawing.Point(352, 168)
        Me.textboxRemoteUsrPwd.Name = "textboxRemoteUsrPwd"
        Me.textboxRemoteUsrPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textboxRemoteUsrPwd.Size = New System.Drawing.Size(80, 20)
        Me.textboxRemoteUsrPwd.TabIndex = 2
        '
        'labelRemUsrName
        '
        Me.labelRemUsrName.AutoSize = True
        Me.labelRemUsrName.Location = New System.Drawing.Point(24, 172)
        Me.labelRemUsrName.Name = "labelRemUsrName"
        Me.labelRemUsrName.Size = New System.Drawing.Size(103, 13)
        Me.labelRemUsrName.TabIndex = 10
        Me.labelRemUsrName.Text = "Remote User Name:"
        Me.labelRemUsrName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelRemUsrPwd
        '
        Me.labelRemUsrPwd.AutoSize = True
        Me.labelRemUsrPwd.Location = New System.Drawing.Point(256, 172)
        Me.labelRemUsrPwd.Name = "labelRemUsrPwd"
        Me.labelRemUsrPwd.Size = New System.Drawing.Size(96, 13)
        Me.labelRemUsrPwd.TabIndex = 11
        Me.labelRemUsrPwd.Text = "Remote Password:"
        Me.labelRemUsrPwd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'buttonGetRemoteLogsList
        '
        Me.buttonGetRemoteLogsList.BackColor = System.Drawing.Color.LightYellow
        Me.buttonGetRemoteLogsList.Enabled = False
        Me.buttonGetRemoteLogsList.Location = New System.Drawing.Point(24, 231)
        Me.buttonGetRemoteLogsList.Name = "buttonGetRemoteLogsList"
        Me.buttonGetRemoteLogsList.Size = New System.Drawing.Size(104, 23)
        Me.buttonGetRemoteLogsList.TabIndex = 3
        Me.buttonGetRemoteLogsList.Text = "Get Logs List"
        Me.buttonGetRemoteLogsList.UseVisualStyleBackColor = False
        '
        'comboboxRemoteLogsList
        '
        Me.comboboxRemoteLogsList.BackColor = System.Drawing.Color.Yellow
        Me.comboboxRemoteLogsList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboboxRemoteLogsList.FormattingEnabled = True
        Me.comboboxRemoteLogsList.Location = New System.Drawing.Point(136, 232)
        Me.comboboxRemoteLogsList.Name = "comboboxRemoteLogsList"
        Me.comboboxRemoteLogsList.Size = New System.Drawing.Size(376, 21)
        Me.comboboxRemoteLogsList.TabIndex = 14
        '
        'labelTitleDesc
        '
        Me.labelTitleDesc.AutoSize = True
        Me.labelTitleDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelTitleDesc.Location = New System.Drawing.Point(72, 88)
        Me.labelTitleDesc.Name = "labelTitleDesc"
        Me.labelTitleDesc.Size = New System.Drawing.Size(396, 25)
        Me.labelTitleDesc.TabIndex = 33
        Me.labelTitleDesc.Text = "Downloader/Decompressor/Searcher"
        Me.labelTitleDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'textboxSearchString
        '
        Me.textboxSearchString.Location = New System.Drawing.Point(96, 24)
        Me.textboxSearchString.Name = "textboxSearchString"
        Me.textboxSearchString.Size = New System.Drawing.Size(376, 20)
        Me.textboxSearchString.TabIndex = 0
        '
        'labelSearchString
        '
        Me.labelSearchString.AutoSize = True
        Me.labelSearchString.Location = New System.Drawing.Point(16, 28)
        Me.labelSearchString.Name = "labelSearchString"
        Me.labelSearchString.Size = New System.Drawing.Size(74, 13)
        Me.labelSearchString.TabIndex = 17
        Me.labelSearchString.Text = "Search String:"
        '
        'textboxOutputDir
        '
        Me.textboxOutputDir.BackColor = System.Drawing.Color.Yellow
        Me.textboxOutputDir.Location = New System.Drawing.Point(192, 200)
        Me.textboxOutputDir.Name = "textboxOutputDir"
        Me.textboxOutputDir.ReadOnly = True
        Me.textboxOutputDir.Size = New System.Drawing.Size(320, 20)
        Me.textboxOutputDir.TabIndex = 4
        '
        'buttonSearch
        '
        Me.buttonSearch.BackColor = System.Drawing.Color.LightYellow
        Me.buttonSearch.Location = New System.Drawing.Point(16, 86)
        Me.buttonSearch.Name = "buttonSearch"
        Me.buttonSearch.Size = New System.Drawing.Size(96, 23)
        Me.buttonSearch.TabIndex = 2
        Me.buttonSearch.Text = "Search Log"
        Me.buttonSearch.UseVisualStyleBackColor = False
        '
        'textboxLogFileName
        '
        Me.textboxLogFileName.BackColor = System.Drawing.Color.Yellow
        Me.textboxLogFileName.Location = New System.Drawing.Point(120, 87)
        Me.textboxLogFileName.Name = "textboxLogFileName"
        Me.textboxLogFileName.ReadOnly = True
        Me.textboxLogFileName.Size = New System.Drawing.Size(248, 20)
        Me.textboxLogFileName.TabIndex = 21
        '
        'checkboxHidePassword
        '
        Me.checkboxHidePassword.AutoSize = True
        Me.checkboxHidePassword.Location = New System.Drawing.Point(440, 170)
        Me.checkboxHidePassword.Name = "checkboxHidePassword"
        Me.checkboxHidePassword.Size = New System.Drawing.Size(72, 17)
        Me.checkboxHidePassword.TabIndex = 22
        Me.checkboxHidePassword.Text = "Hide Pwd"
        Me.checkboxHidePassword.UseVisualStyleBackColor = True
        '
        'labelLinesSearched
        '
        Me.labelLinesSearched.AutoSize = True
        Me.labelLinesSearched.Location = New System.Drawing.Point(120, 124)
        Me.labelLinesSearched.Name = "labelLinesSearched"
        Me.labelLinesSearched.Size = New System.Drawing.Size(84, 13)
        Me.labelLinesSearched.TabIndex = 23
        Me.labelLinesSearched.Text = "Lines Searched:"
        '
        'textboxLinesSearched
        '
        Me.textboxLinesSearched.BackColor = System.Drawing.Color.Yellow
        Me.textboxLinesSearched.Location = New System.Drawing.Point(208, 120)
        Me.textboxLinesSearched.Name = "textboxLinesSearched"
        Me.textboxLinesSearched.ReadOnly = True
        Me.textboxLinesSearched.Size = New System.Drawing.Size(80, 20)
        Me.textboxLinesSearched.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(320, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Lines Found:"
        '
        'textboxSearchFinds
        '
        Me.textboxSearchFinds.BackColor = System.Drawing.Color.Yellow
        Me.textboxSearchFinds.Location = New System.Drawing.Point(392, 120)
        Me.textboxSearchFinds.Name = "textboxSearchFinds"
        Me.textboxSearchFinds.ReadOnly = True
        Me.textboxSearchFinds.Size = New System.Drawing.Size(80, 20)
        Me.textboxSearchFinds.TabIndex = 26
        '
        'groupboxSearch
        '
        Me.groupboxSearch.Controls.Add(Me.radiobuttonWordpad)
        Me.groupboxSearch.Controls.Add(Me.radiobuttonNotepad)
        Me.groupboxSearch.Controls.Add(Me.checkboxViewSearchResults)
        Me.groupboxSearch.Controls.Add(Me.Label2)
        Me.groupboxSearch.Controls.Add(Me.checkboxCSV)
        Me.groupboxSearch.Controls.Add(Me.labelSearchString)
        Me.groupboxSearch.Controls.Add(Me.textboxSearchFinds)
        Me.groupboxSearch.Controls.Add(Me.checkboxCaseSensitive)
        Me.groupboxSearch.Controls.Add(Me.textboxSearchString)
        Me.groupboxSearch.Controls.Add(Me.buttonSearch)
        Me.groupboxSearch.Controls.Add(Me.labelLinesSearched)
        Me.groupboxSearch.Controls.Add(Me.textboxLogFileName)
        Me.groupboxSearch.Controls.Add(Me.textboxLinesSearched)
        Me.groupboxSearch.Enabled = False
        Me.groupboxSearch.Location = New System.Drawing.Point(24, 296)
        Me.groupboxSearch.Name = "groupboxSearch"
        Me.groupboxSearch.Size = New System.Drawing.Size(488, 160)
        Me.groupboxSearch.TabIndex = 27
        Me.groupboxSearch.TabStop = False
        Me.groupboxSearch.Text = "Log Search"
        '
        'radiobuttonWordpad
        '
        Me.radiobuttonWordpad.AutoSize = True
        Me.radiobuttonWordpad.Location = New System.Drawing.Point(264, 57)
        Me.radiobuttonWordpad.Name = "radiobuttonWordpad"
        Me.radiobuttonWordpad.Size = New System.Drawing.Size(69, 17)
        Me.radiobuttonWordpad.TabIndex = 32
        Me.radiobuttonWordpad.Text = "Wordpad"
        Me.radiobuttonWordpad.UseVisualStyleBackColor = True
        '
        'radiobuttonNotepad
        '
        Me.radiobuttonNotepad.AutoSize = True
        Me.radiobuttonNotepad.Checked = True
        Me.radiobuttonNotepad.Location = New System.Drawing.Point(176, 57)
        Me.radiobuttonNotepad.Name = "radiobuttonNotepad"
        Me.radiobuttonNotepad.Size = New System.Drawing.Size(66, 17)
        Me.radiobuttonNotepad.TabIndex = 31
        Me.radiobuttonNotepad.TabStop = True
        Me.radiobuttonNotepad.Text = "Notepad"
        Me.radiobuttonNotepad.UseVisualStyleBackColor = True
        '
        'checkboxViewSearchResults
        '
        Me.checkboxViewSearchResults.AutoSize = True
        Me.checkboxViewSearchResults.Location = New System.Drawing.Point(16, 56)
        Me.checkboxViewSearchResults.Name = "checkboxViewSearchResults"
        Me.checkboxViewSearchResults.Size = New System.Drawing.Size(149, 17)
        Me.checkboxViewSearchResults.TabIndex = 1
        Me.checkboxViewSearchResults.Text = "View Search Results with:"
        Me.checkboxViewSearchResults.UseVisualStyleBackColor = True
        '
        'checkboxCSV
        '
        Me.checkboxCSV.AutoSize = True
        Me.checkboxCSV.Location = New System.Drawing.Point(16, 122)
        Me.checkboxCSV.Name = "checkboxCSV"
        Me.checkboxCSV.Size = New System.Drawing.Size(47, 17)
        Me.checkboxCSV.TabIndex = 28
        Me.checkboxCSV.Text = "CSV"
        Me.checkboxCSV.UseVisualStyleBackColor = True
        '
        'checkboxCaseSensitive
        '
        Me.checkboxCaseSensitive.AutoSize = True
        Me.checkboxCaseSensitive.Location = New System.Drawing.Point(376, 89)
        Me.checkboxCaseSensitive.Name = "checkboxCaseSensitive"
        Me.checkboxCaseSensitive.Size = New System.Drawing.Size(96, 17)
        Me.checkboxCaseSensitive.TabIndex = 27
        Me.checkboxCaseSensitive.Text = "Case Sensitive"
        Me.checkboxCaseSensitive.UseVisualStyleBackColor = True
        '
        'buttonSelectDir
        '
        Me.buttonSelectDir.BackColor = System.Drawing.Color.LightYellow
        Me.buttonSelectDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonSelectDir.Location = New System.Drawing.Point(24, 199)
        Me.buttonSelectDir.Name = "buttonSelectDir"
        Me.buttonSelectDir.Size = New System.Drawing.Size(160, 23)
        Me.buttonSelectDir.TabIndex = 28
        Me.buttonSelectDir.Text = "Download to this Directory:"
        Me.buttonSelectDir.UseVisualStyleBackColor = False
        '
        'buttonExit
        '
        Me.buttonExit.BackColor = System.Drawing.Color.LightYellow
        Me.buttonExit.Location = New System.Drawing.Point(314, 472)
        Me.buttonExit.Name = "buttonExit"
        Me.buttonExit.Size = New System.Drawing.Size(75, 23)
        Me.buttonExit.TabIndex = 7
        Me.buttonExit.Text = "Exit"
        Me.buttonExit.UseVisualStyleBackColor = False
        '
        'pictureboxIcon
        '
        Me.pictureboxIcon.Image = CType(resources.GetObject("pictureboxIcon.Image"), System.Drawing.Image)
        Me.pictureboxIcon.Location = New System.Drawing.Point(24, 48)
        Me.pictureboxIcon.Name = "pictureboxIcon"
        Me.pictureboxIcon.Size = New System.Drawing.Size(48, 48)
        Me.pictureboxIcon.TabIndex = 30
        Me.pictureboxIcon.TabStop = False
        '
        'labelTitle
        '
        Me.labelTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelTitle.Location = New System.Drawing.Point(96, 40)
        Me.labelTitle.Name = "labelTitle"
        Me.labelTitle.Size = New System.Drawing.Size(168, 37)
        Me.labelTitle.TabIndex = 31
        Me.labelTitle.Text = "SiteDLs"
        Me.labelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(264, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(165, 25)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Web Site Logs"
        '
        'textboxWinSize
        '
        Me.textboxWinSize.Location = New System.Drawing.Point(8, 496)
        Me.textboxWinSize.MinimumSize = New System.Drawing.Size(160, 20)
        Me.textboxWinSize.Name = "textboxWinSize"
        Me.textboxWinSize.Size = New System.Drawing.Size(160, 20)
        Me.textboxWinSize.TabIndex = 33
        Me.textboxWinSize.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(176, 496)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(160, 20)
        Me.TextBox1.TabIndex = 34
        Me.TextBox1.Text = "Not used yet???"
        Me.TextBox1.Visible = False
        '
        'textboxRegistration
        '
        Me.textboxRegistration.BackColor = System.Drawing.Color.Yellow
        Me.textboxRegistration.Location = New System.Drawing.Point(24, 473)
        Me.textboxRegistration.Name = "textboxRegistration"
        Me.textboxRegistration.ReadOnly = True
        Me.textboxRegistration.Size = New System.Drawing.Size(280, 20)
        Me.textboxRegistration.TabIndex = 35
        Me.textboxRegistration.Text = "Unregistered"
        '
        'comboboxLogsURL
        '
        Me.comboboxLogsURL.FormattingEnabled = True
        Me.comboboxLogsURL.Location = New System.Drawing.Point(128, 136)
        Me.comboboxLogsURL.Name = "comboboxLogsURL"
        Me.comboboxLogsURL.Size = New System.Drawing.Size(384, 21)
        Me.comboboxLogsURL.TabIndex = 36
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemDelete})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(117, 26)
        '
        'ToolStripMenuItemDelete
        '
        Me.ToolStripMenuItemDelete.Name = "ToolStripMenuItemDelete"
        Me.ToolStripMenuItemDelete.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripMenuItemDelete.Text = "Delete"
        '
        'SiteDLs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(539, 515)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.comboboxLogsURL)
        Me.Controls.Add(Me.textboxRegistration)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.textboxWinSize)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.labelTitle)
        Me.Controls.Add(Me.pictureboxIcon)
        Me.Controls.Add(Me.buttonExit)
        Me.Controls.Add(Me.groupboxSearch)
        Me.Controls.Add(Me.checkboxHidePassword)
        Me.Controls.Add(Me.buttonSelectDir)
        Me.Controls.Add(Me.labelTitleDesc)
        Me.Controls.Add(Me.labelRemUsrPwd)
        Me.Controls.Add(Me.textboxOutputDir)
        Me.Controls.Add(Me.comboboxRemoteLogsList)
        Me.Controls.Add(Me.labelRemUsrName)
        Me.Controls.Add(Me.buttonGetRemoteLogsList)
        Me.Controls.Add(Me.textboxRemoteUsrPwd)
        Me.Controls.Add(Me.textboxRemoteUsrName)
        Me.Controls.Add(Me.labelBytesDownloaded)
        Me.Controls.Add(Me.textboxDownloadSize)
        Me.Controls.Add(Me.buttonSaveExit)
        Me.Controls.Add(Me.progressbarDownload)
        Me.Controls.Add(Me.buttonDownloadFile)
        Me.Controls.Add(Me.labelLogsURL)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(600, 600)
        Me.Name = "SiteDLs"
        Me.Text = "SiteDLs - Web Site Logs Downloader"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.groupboxSearch.ResumeLayout(False)
        Me.groupboxSearch.PerformLayout()
        CType(Me.pictureboxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labelLogsURL As System.Windows.Forms.Label
    Friend WithEvents buttonDownloadFile As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuitemUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents progressbarDownload As System.Windows.Forms.ProgressBar
    Friend WithEvents buttonSaveExit As System.Windows.Forms.Button
    Friend WithEvents textboxDownloadSize As System.Windows.Forms.TextBox
    Friend WithEvents labelBytesDownloaded As System.Windows.Forms.Label
    Friend WithEvents textboxRemoteUsrName As System.Windows.Forms.TextBox
    Friend WithEvents textboxRemoteUsrPwd As System.Windows.Forms.TextBox
    Friend WithEvents labelRemUsrName As System.Windows.Forms.Label
    Friend WithEvents labelRemUsrPwd As System.Windows.Forms.Label
    Friend WithEvents buttonGetRemoteLogsList As System.Windows.Forms.Button
    Friend WithEvents comboboxRemoteLogsList As System.Windows.Forms.ComboBox
    Friend WithEvents labelTitleDesc As System.Windows.Forms.Label
    Friend WithEvents textboxSearchString As System.Windows.Forms.TextBox
    Friend WithEvents labelSearchString As System.Windows.Forms.Label
    Friend WithEvents textboxOutputDir As System.Windows.Forms.TextBox
    Friend WithEvents buttonSearch As System.Windows.Forms.Button
    Friend WithEvents textboxLogFileName As System.Windows.Forms.TextBox
    Friend WithEvents checkboxHidePassword As System.Windows.Forms.CheckBox
    Friend WithEvents labelLinesSearched As System.Windows.Forms.Label
    Friend WithEvents textboxLinesSearched As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents textboxSearchFinds As System.Windows.Forms.TextBox
    Friend WithEvents RegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents groupboxSearch As System.Windows.Forms.GroupBox
    Friend WithEvents checkboxCaseSensitive As System.Windows.Forms.CheckBox
    Friend WithEvents buttonSelectDir As System.Windows.Forms.Button
    Friend WithEvents checkboxCSV As System.Windows.Forms.CheckBox
    Friend WithEvents checkboxViewSearchResults As System.Windows.Forms.CheckBox
    Friend WithEvents radiobuttonWordpad As System.Windows.Forms.RadioButton
    Friend WithEvents radiobuttonNotepad As System.Windows.Forms.RadioButton
    Friend WithEvents buttonExit As System.Windows.Forms.Button
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pictureboxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents labelTitle As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents textboxWinSize As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveAndExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents textboxRegistration As System.Windows.Forms.TextBox
    Friend WithEvents NoneAtThisTimeOptionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents comboboxLogsURL As System.Windows.Forms.ComboBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemDelete As System.Windows.Forms.ToolStripMenuItem

End Class
