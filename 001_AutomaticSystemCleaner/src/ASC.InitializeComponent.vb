Partial Public Class ASC
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ASC))
        Me.DownloadedProgramsLabel = New System.Windows.Forms.Label()
        Me.TempInternetFilesLabel = New System.Windows.Forms.Label()
        Me.OfflineWebPagesLabel = New System.Windows.Forms.Label()
        Me.RecycleBinLabel = New System.Windows.Forms.Label()
        Me.TempFilesLabel = New System.Windows.Forms.Label()
        Me.PrefetchFilesLabel = New System.Windows.Forms.Label()
        Me.CookiesLabel = New System.Windows.Forms.Label()
        Me.CookiesPictureBox = New System.Windows.Forms.PictureBox()
        Me.DownloadedProgramFilesPictureBox = New System.Windows.Forms.PictureBox()
        Me.TempInternetFilesPictureBox = New System.Windows.Forms.PictureBox()
        Me.OfflineWebPagesPictureBox = New System.Windows.Forms.PictureBox()
        Me.RecycleBinPictureBox = New System.Windows.Forms.PictureBox()
        Me.TempFilesPictureBox = New System.Windows.Forms.PictureBox()
        Me.PrefetchFilesPictureBox = New System.Windows.Forms.PictureBox()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.HelpMenuItem = New System.Windows.Forms.MenuItem()
        Me.AboutMenuItem = New System.Windows.Forms.MenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.MenuItem()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CleanButton = New System.Windows.Forms.Button()
        Me.CookiesCheckBox = New System.Windows.Forms.CheckBox()
        Me.TempInternetFilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.DownloadedProgramsCheckBox = New System.Windows.Forms.CheckBox()
        Me.OfflineWebPagesCheckBox = New System.Windows.Forms.CheckBox()
        Me.RecycleBinCheckBox = New System.Windows.Forms.CheckBox()
        Me.TempFilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.PrefetchFilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.WindowsUpdateCheckBox = New System.Windows.Forms.CheckBox()
        Me.WindowsUpdateFilesPictureBox = New System.Windows.Forms.PictureBox()
        Me.WindowsUpdateLabel = New System.Windows.Forms.Label()
        Me.GarbageFilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.GarbageFilesPictureBox = New System.Windows.Forms.PictureBox()
        Me.GarbageFilesLabel = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DescriptionText = New System.Windows.Forms.Label()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.ManualCleanTab = New System.Windows.Forms.TabPage()
        Me.RecentDocumentsPictureBox = New System.Windows.Forms.PictureBox()
        Me.RecentDocumentsCheckBox = New System.Windows.Forms.CheckBox()
        Me.RecentDocumentsLabel = New System.Windows.Forms.Label()
        Me.RunHistoryPictureBox = New System.Windows.Forms.PictureBox()
        Me.RunHistoryCheckBox = New System.Windows.Forms.CheckBox()
        Me.RunHistoryLabel = New System.Windows.Forms.Label()
        Me.InternetHistoryPictureBox = New System.Windows.Forms.PictureBox()
        Me.InternetHistoryCheckBox = New System.Windows.Forms.CheckBox()
        Me.InternetHistoryLabel = New System.Windows.Forms.Label()
        Me.AutomaticCleanTab = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ShowIconCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.AutoCleanCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DeleteRecentDocumentsHistoryCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DeleteRunHistoryCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DeleteInternetHistoryCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DeleteTempInternetFilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.DeleteDownloadedProgramFilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.DeleteCookiesCheckBox = New System.Windows.Forms.CheckBox()
        Me.DeleteOfflineWebPagesCheckBox = New System.Windows.Forms.CheckBox()
        Me.EmptyRecycleBinCheckBox = New System.Windows.Forms.CheckBox()
        Me.DeleteTempFilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.DeletePrefetchFilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.DeleteWindowsUpdateFilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DeleteGarbageFilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SaveSettingsButton = New System.Windows.Forms.Button()
        Me.ScheduledDaysTextBox = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.ManualCleanTab.SuspendLayout()
        Me.AutomaticCleanTab.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DownloadedProgramsLabel
        '
        Me.DownloadedProgramsLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DownloadedProgramsLabel.Location = New System.Drawing.Point(56, 72)
        Me.DownloadedProgramsLabel.Name = "DownloadedProgramsLabel"
        Me.DownloadedProgramsLabel.Size = New System.Drawing.Size(136, 18)
        Me.DownloadedProgramsLabel.TabIndex = 0
        Me.DownloadedProgramsLabel.Text = "Downloaded Program Files"
        '
        'TempInternetFilesLabel
        '
        Me.TempInternetFilesLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TempInternetFilesLabel.Location = New System.Drawing.Point(56, 56)
        Me.TempInternetFilesLabel.Name = "TempInternetFilesLabel"
        Me.TempInternetFilesLabel.Size = New System.Drawing.Size(136, 18)
        Me.TempInternetFilesLabel.TabIndex = 1
        Me.TempInternetFilesLabel.Text = "Temporary Internet Files"
        '
        'OfflineWebPagesLabel
        '
        Me.OfflineWebPagesLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OfflineWebPagesLabel.Location = New System.Drawing.Point(56, 88)
        Me.OfflineWebPagesLabel.Name = "OfflineWebPagesLabel"
        Me.OfflineWebPagesLabel.Size = New System.Drawing.Size(136, 18)
        Me.OfflineWebPagesLabel.TabIndex = 2
        Me.OfflineWebPagesLabel.Text = "Offline Web Pages"
        '
        'RecycleBinLabel
        '
        Me.RecycleBinLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RecycleBinLabel.Location = New System.Drawing.Point(272, 72)
        Me.RecycleBinLabel.Name = "RecycleBinLabel"
        Me.RecycleBinLabel.Size = New System.Drawing.Size(160, 18)
        Me.RecycleBinLabel.TabIndex = 4
        Me.RecycleBinLabel.Text = "Empty Recycle Bin"
        '
        'TempFilesLabel
        '
        Me.TempFilesLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TempFilesLabel.Location = New System.Drawing.Point(56, 40)
        Me.TempFilesLabel.Name = "TempFilesLabel"
        Me.TempFilesLabel.Size = New System.Drawing.Size(136, 18)
        Me.TempFilesLabel.TabIndex = 5
        Me.TempFilesLabel.Text = "Temporary Files"
        '
        'PrefetchFilesLabel
        '
        Me.PrefetchFilesLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PrefetchFilesLabel.Location = New System.Drawing.Point(56, 104)
        Me.PrefetchFilesLabel.Name = "PrefetchFilesLabel"
        Me.PrefetchFilesLabel.Size = New System.Drawing.Size(136, 18)
        Me.PrefetchFilesLabel.TabIndex = 8
        Me.PrefetchFilesLabel.Text = "Prefetch Files"
        '
        'CookiesLabel
        '
        Me.CookiesLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CookiesLabel.Location = New System.Drawing.Point(56, 120)
        Me.CookiesLabel.Name = "CookiesLabel"
        Me.CookiesLabel.Size = New System.Drawing.Size(136, 17)
        Me.CookiesLabel.TabIndex = 12
        Me.CookiesLabel.Text = "Cookies"
        '
        'CookiesPictureBox
        '
        Me.CookiesPictureBox.Location = New System.Drawing.Point(192, 120)
        Me.CookiesPictureBox.Name = "CookiesPictureBox"
        Me.CookiesPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.CookiesPictureBox.TabIndex = 13
        Me.CookiesPictureBox.TabStop = False
        '
        'DownloadedProgramFilesPictureBox
        '
        Me.DownloadedProgramFilesPictureBox.Location = New System.Drawing.Point(192, 72)
        Me.DownloadedProgramFilesPictureBox.Name = "DownloadedProgramFilesPictureBox"
        Me.DownloadedProgramFilesPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.DownloadedProgramFilesPictureBox.TabIndex = 14
        Me.DownloadedProgramFilesPictureBox.TabStop = False
        '
        'TempInternetFilesPictureBox
        '
        Me.TempInternetFilesPictureBox.Location = New System.Drawing.Point(192, 56)
        Me.TempInternetFilesPictureBox.Name = "TempInternetFilesPictureBox"
        Me.TempInternetFilesPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.TempInternetFilesPictureBox.TabIndex = 16
        Me.TempInternetFilesPictureBox.TabStop = False
        '
        'OfflineWebPagesPictureBox
        '
        Me.OfflineWebPagesPictureBox.Location = New System.Drawing.Point(192, 88)
        Me.OfflineWebPagesPictureBox.Name = "OfflineWebPagesPictureBox"
        Me.OfflineWebPagesPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.OfflineWebPagesPictureBox.TabIndex = 17
        Me.OfflineWebPagesPictureBox.TabStop = False
        '
        'RecycleBinPictureBox
        '
        Me.RecycleBinPictureBox.Location = New System.Drawing.Point(432, 72)
        Me.RecycleBinPictureBox.Name = "RecycleBinPictureBox"
        Me.RecycleBinPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.RecycleBinPictureBox.TabIndex = 19
        Me.RecycleBinPictureBox.TabStop = False
        '
        'TempFilesPictureBox
        '
        Me.TempFilesPictureBox.Location = New System.Drawing.Point(192, 40)
        Me.TempFilesPictureBox.Name = "TempFilesPictureBox"
        Me.TempFilesPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.TempFilesPictureBox.TabIndex = 20
        Me.TempFilesPictureBox.TabStop = False
        '
        'PrefetchFilesPictureBox
        '
        Me.PrefetchFilesPictureBox.Location = New System.Drawing.Point(192, 104)
        Me.PrefetchFilesPictureBox.Name = "PrefetchFilesPictureBox"
        Me.PrefetchFilesPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.PrefetchFilesPictureBox.TabIndex = 25
        Me.PrefetchFilesPictureBox.TabStop = False
        '
        'ToolBar1
        '
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(528, 42)
        Me.ToolBar1.TabIndex = 26
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.HelpMenuItem, Me.AboutMenuItem, Me.ExitMenuItem})
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Index = 0
        Me.HelpMenuItem.Text = "&Help"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Index = 1
        Me.AboutMenuItem.Text = "&About"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Index = 2
        Me.ExitMenuItem.Text = "&Exit"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(16, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(200, 16)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Items to Clean:"
        '
        'CleanButton
        '
        Me.CleanButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CleanButton.Location = New System.Drawing.Point(424, 160)
        Me.CleanButton.Name = "CleanButton"
        Me.CleanButton.Size = New System.Drawing.Size(56, 48)
        Me.CleanButton.TabIndex = 28
        Me.CleanButton.Text = "Clean System Now"
        '
        'CookiesCheckBox
        '
        Me.CookiesCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CookiesCheckBox.Location = New System.Drawing.Point(40, 120)
        Me.CookiesCheckBox.Name = "CookiesCheckBox"
        Me.CookiesCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.CookiesCheckBox.TabIndex = 29
        Me.CookiesCheckBox.Text = "CheckBox1"
        '
        'TempInternetFilesCheckBox
        '
        Me.TempInternetFilesCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TempInternetFilesCheckBox.Location = New System.Drawing.Point(40, 56)
        Me.TempInternetFilesCheckBox.Name = "TempInternetFilesCheckBox"
        Me.TempInternetFilesCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.TempInternetFilesCheckBox.TabIndex = 30
        Me.TempInternetFilesCheckBox.Text = "CheckBox2"
        '
        'DownloadedProgramsCheckBox
        '
        Me.DownloadedProgramsCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DownloadedProgramsCheckBox.Location = New System.Drawing.Point(40, 72)
        Me.DownloadedProgramsCheckBox.Name = "DownloadedProgramsCheckBox"
        Me.DownloadedProgramsCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.DownloadedProgramsCheckBox.TabIndex = 31
        Me.DownloadedProgramsCheckBox.Text = "CheckBox3"
        '
        'OfflineWebPagesCheckBox
        '
        Me.OfflineWebPagesCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OfflineWebPagesCheckBox.Location = New System.Drawing.Point(40, 88)
        Me.OfflineWebPagesCheckBox.Name = "OfflineWebPagesCheckBox"
        Me.OfflineWebPagesCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.OfflineWebPagesCheckBox.TabIndex = 33
        Me.OfflineWebPagesCheckBox.Text = "CheckBox5"
        '
        'RecycleBinCheckBox
        '
        Me.RecycleBinCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RecycleBinCheckBox.Location = New System.Drawing.Point(256, 72)
        Me.RecycleBinCheckBox.Name = "RecycleBinCheckBox"
        Me.RecycleBinCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.RecycleBinCheckBox.TabIndex = 35
        Me.RecycleBinCheckBox.Text = "CheckBox7"
        '
        'TempFilesCheckBox
        '
        Me.TempFilesCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TempFilesCheckBox.Location = New System.Drawing.Point(40, 40)
        Me.TempFilesCheckBox.Name = "TempFilesCheckBox"
        Me.TempFilesCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.TempFilesCheckBox.TabIndex = 36
        Me.TempFilesCheckBox.Text = "CheckBox8"
        '
        'PrefetchFilesCheckBox
        '
        Me.PrefetchFilesCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PrefetchFilesCheckBox.Location = New System.Drawing.Point(40, 104)
        Me.PrefetchFilesCheckBox.Name = "PrefetchFilesCheckBox"
        Me.PrefetchFilesCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.PrefetchFilesCheckBox.TabIndex = 41
        Me.PrefetchFilesCheckBox.Text = "CheckBox13"
        '
        'WindowsUpdateCheckBox
        '
        Me.WindowsUpdateCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.WindowsUpdateCheckBox.Location = New System.Drawing.Point(256, 40)
        Me.WindowsUpdateCheckBox.Name = "WindowsUpdateCheckBox"
        Me.WindowsUpdateCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.WindowsUpdateCheckBox.TabIndex = 44
        Me.WindowsUpdateCheckBox.Text = "CheckBox4"
        '
        'WindowsUpdateFilesPictureBox
        '
        Me.WindowsUpdateFilesPictureBox.Location = New System.Drawing.Point(432, 40)
        Me.WindowsUpdateFilesPictureBox.Name = "WindowsUpdateFilesPictureBox"
        Me.WindowsUpdateFilesPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.WindowsUpdateFilesPictureBox.TabIndex = 43
        Me.WindowsUpdateFilesPictureBox.TabStop = False
        '
        'WindowsUpdateLabel
        '
        Me.WindowsUpdateLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.WindowsUpdateLabel.Location = New System.Drawing.Point(272, 40)
        Me.WindowsUpdateLabel.Name = "WindowsUpdateLabel"
        Me.WindowsUpdateLabel.Size = New System.Drawing.Size(160, 17)
        Me.WindowsUpdateLabel.TabIndex = 42
        Me.WindowsUpdateLabel.Text = "Windows Update Files"
        '
        'GarbageFilesCheckBox
        '
        Me.GarbageFilesCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GarbageFilesCheckBox.Location = New System.Drawing.Point(256, 56)
        Me.GarbageFilesCheckBox.Name = "GarbageFilesCheckBox"
        Me.GarbageFilesCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.GarbageFilesCheckBox.TabIndex = 47
        Me.GarbageFilesCheckBox.Text = "CheckBox6"
        '
        'GarbageFilesPictureBox
        '
        Me.GarbageFilesPictureBox.Location = New System.Drawing.Point(432, 56)
        Me.GarbageFilesPictureBox.Name = "GarbageFilesPictureBox"
        Me.GarbageFilesPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.GarbageFilesPictureBox.TabIndex = 46
        Me.GarbageFilesPictureBox.TabStop = False
        '
        'GarbageFilesLabel
        '
        Me.GarbageFilesLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GarbageFilesLabel.Location = New System.Drawing.Point(272, 56)
        Me.GarbageFilesLabel.Name = "GarbageFilesLabel"
        Me.GarbageFilesLabel.Size = New System.Drawing.Size(160, 17)
        Me.GarbageFilesLabel.TabIndex = 45
        Me.GarbageFilesLabel.Text = "Garbage Files (tmp, log, gid, chk)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DescriptionText)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(16, 152)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 120)
        Me.GroupBox1.TabIndex = 49
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Description"
        '
        'DescriptionText
        '
        Me.DescriptionText.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DescriptionText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionText.Location = New System.Drawing.Point(16, 15)
        Me.DescriptionText.Name = "DescriptionText"
        Me.DescriptionText.Size = New System.Drawing.Size(360, 97)
        Me.DescriptionText.TabIndex = 0
        Me.DescriptionText.Text = "Click on an item listed above to see its description."
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.ManualCleanTab)
        Me.TabControl.Controls.Add(Me.AutomaticCleanTab)
        Me.TabControl.Location = New System.Drawing.Point(8, 56)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(504, 312)
        Me.TabControl.TabIndex = 50
        '
        'ManualCleanTab
        '
        Me.ManualCleanTab.Controls.Add(Me.RecentDocumentsPictureBox)
        Me.ManualCleanTab.Controls.Add(Me.RecentDocumentsCheckBox)
        Me.ManualCleanTab.Controls.Add(Me.RecentDocumentsLabel)
        Me.ManualCleanTab.Controls.Add(Me.RunHistoryPictureBox)
        Me.ManualCleanTab.Controls.Add(Me.RunHistoryCheckBox)
        Me.ManualCleanTab.Controls.Add(Me.RunHistoryLabel)
        Me.ManualCleanTab.Controls.Add(Me.InternetHistoryPictureBox)
        Me.ManualCleanTab.Controls.Add(Me.InternetHistoryCheckBox)
        Me.ManualCleanTab.Controls.Add(Me.InternetHistoryLabel)
        Me.ManualCleanTab.Controls.Add(Me.RecycleBinPictureBox)
        Me.ManualCleanTab.Controls.Add(Me.TempFilesPictureBox)
        Me.ManualCleanTab.Controls.Add(Me.PrefetchFilesPictureBox)
        Me.ManualCleanTab.Controls.Add(Me.Label14)
        Me.ManualCleanTab.Controls.Add(Me.CleanButton)
        Me.ManualCleanTab.Controls.Add(Me.CookiesCheckBox)
        Me.ManualCleanTab.Controls.Add(Me.TempInternetFilesCheckBox)
        Me.ManualCleanTab.Controls.Add(Me.DownloadedProgramsCheckBox)
        Me.ManualCleanTab.Controls.Add(Me.OfflineWebPagesCheckBox)
        Me.ManualCleanTab.Controls.Add(Me.RecycleBinCheckBox)
        Me.ManualCleanTab.Controls.Add(Me.TempFilesCheckBox)
        Me.ManualCleanTab.Controls.Add(Me.PrefetchFilesCheckBox)
        Me.ManualCleanTab.Controls.Add(Me.WindowsUpdateCheckBox)
        Me.ManualCleanTab.Controls.Add(Me.WindowsUpdateFilesPictureBox)
        Me.ManualCleanTab.Controls.Add(Me.WindowsUpdateLabel)
        Me.ManualCleanTab.Controls.Add(Me.GarbageFilesCheckBox)
        Me.ManualCleanTab.Controls.Add(Me.GarbageFilesPictureBox)
        Me.ManualCleanTab.Controls.Add(Me.GarbageFilesLabel)
        Me.ManualCleanTab.Controls.Add(Me.GroupBox1)
        Me.ManualCleanTab.Controls.Add(Me.DownloadedProgramsLabel)
        Me.ManualCleanTab.Controls.Add(Me.TempInternetFilesLabel)
        Me.ManualCleanTab.Controls.Add(Me.OfflineWebPagesLabel)
        Me.ManualCleanTab.Controls.Add(Me.RecycleBinLabel)
        Me.ManualCleanTab.Controls.Add(Me.TempFilesLabel)
        Me.ManualCleanTab.Controls.Add(Me.PrefetchFilesLabel)
        Me.ManualCleanTab.Controls.Add(Me.CookiesLabel)
        Me.ManualCleanTab.Controls.Add(Me.CookiesPictureBox)
        Me.ManualCleanTab.Controls.Add(Me.DownloadedProgramFilesPictureBox)
        Me.ManualCleanTab.Controls.Add(Me.TempInternetFilesPictureBox)
        Me.ManualCleanTab.Controls.Add(Me.OfflineWebPagesPictureBox)
        Me.ManualCleanTab.Location = New System.Drawing.Point(4, 22)
        Me.ManualCleanTab.Name = "ManualCleanTab"
        Me.ManualCleanTab.Size = New System.Drawing.Size(496, 286)
        Me.ManualCleanTab.TabIndex = 0
        Me.ManualCleanTab.Text = "Manual Clean"
        '
        'RecentDocumentsPictureBox
        '
        Me.RecentDocumentsPictureBox.Location = New System.Drawing.Point(432, 120)
        Me.RecentDocumentsPictureBox.Name = "RecentDocumentsPictureBox"
        Me.RecentDocumentsPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.RecentDocumentsPictureBox.TabIndex = 57
        Me.RecentDocumentsPictureBox.TabStop = False
        '
        'RecentDocumentsCheckBox
        '
        Me.RecentDocumentsCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RecentDocumentsCheckBox.Location = New System.Drawing.Point(256, 120)
        Me.RecentDocumentsCheckBox.Name = "RecentDocumentsCheckBox"
        Me.RecentDocumentsCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.RecentDocumentsCheckBox.TabIndex = 58
        Me.RecentDocumentsCheckBox.Text = "CheckBox7"
        '
        'RecentDocumentsLabel
        '
        Me.RecentDocumentsLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RecentDocumentsLabel.Location = New System.Drawing.Point(272, 120)
        Me.RecentDocumentsLabel.Name = "RecentDocumentsLabel"
        Me.RecentDocumentsLabel.Size = New System.Drawing.Size(160, 18)
        Me.RecentDocumentsLabel.TabIndex = 56
        Me.RecentDocumentsLabel.Text = "Recent Documents History"
        '
        'RunHistoryPictureBox
        '
        Me.RunHistoryPictureBox.Location = New System.Drawing.Point(432, 104)
        Me.RunHistoryPictureBox.Name = "RunHistoryPictureBox"
        Me.RunHistoryPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.RunHistoryPictureBox.TabIndex = 54
        Me.RunHistoryPictureBox.TabStop = False
        '
        'RunHistoryCheckBox
        '
        Me.RunHistoryCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RunHistoryCheckBox.Location = New System.Drawing.Point(256, 104)
        Me.RunHistoryCheckBox.Name = "RunHistoryCheckBox"
        Me.RunHistoryCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.RunHistoryCheckBox.TabIndex = 55
        Me.RunHistoryCheckBox.Text = "CheckBox7"
        '
        'RunHistoryLabel
        '
        Me.RunHistoryLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RunHistoryLabel.Location = New System.Drawing.Point(272, 104)
        Me.RunHistoryLabel.Name = "RunHistoryLabel"
        Me.RunHistoryLabel.Size = New System.Drawing.Size(160, 18)
        Me.RunHistoryLabel.TabIndex = 53
        Me.RunHistoryLabel.Text = "Run History"
        '
        'InternetHistoryPictureBox
        '
        Me.InternetHistoryPictureBox.Location = New System.Drawing.Point(432, 88)
        Me.InternetHistoryPictureBox.Name = "InternetHistoryPictureBox"
        Me.InternetHistoryPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.InternetHistoryPictureBox.TabIndex = 51
        Me.InternetHistoryPictureBox.TabStop = False
        '
        'InternetHistoryCheckBox
        '
        Me.InternetHistoryCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.InternetHistoryCheckBox.Location = New System.Drawing.Point(256, 88)
        Me.InternetHistoryCheckBox.Name = "InternetHistoryCheckBox"
        Me.InternetHistoryCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.InternetHistoryCheckBox.TabIndex = 52
        Me.InternetHistoryCheckBox.Text = "CheckBox7"
        '
        'InternetHistoryLabel
        '
        Me.InternetHistoryLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.InternetHistoryLabel.Location = New System.Drawing.Point(272, 88)
        Me.InternetHistoryLabel.Name = "InternetHistoryLabel"
        Me.InternetHistoryLabel.Size = New System.Drawing.Size(160, 18)
        Me.InternetHistoryLabel.TabIndex = 50
        Me.InternetHistoryLabel.Text = "Internet History and Address Bar*"
        '
        'AutomaticCleanTab
        '
        Me.AutomaticCleanTab.Controls.Add(Me.Label18)
        Me.AutomaticCleanTab.Controls.Add(Me.ShowIconCheckBox)
        Me.AutomaticCleanTab.Controls.Add(Me.Label17)
        Me.AutomaticCleanTab.Controls.Add(Me.Label16)
        Me.AutomaticCleanTab.Controls.Add(Me.AutoCleanCheckBox)
        Me.AutomaticCleanTab.Controls.Add(Me.GroupBox2)
        Me.AutomaticCleanTab.Controls.Add(Me.SaveSettingsButton)
        Me.AutomaticCleanTab.Controls.Add(Me.ScheduledDaysTextBox)
        Me.AutomaticCleanTab.Controls.Add(Me.Label13)
        Me.AutomaticCleanTab.Location = New System.Drawing.Point(4, 22)
        Me.AutomaticCleanTab.Name = "AutomaticCleanTab"
        Me.AutomaticCleanTab.Size = New System.Drawing.Size(496, 286)
        Me.AutomaticCleanTab.TabIndex = 1
        Me.AutomaticCleanTab.Text = "Automatic Clean Settings"
        '
        'Label18
        '
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(72, 88)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(136, 16)
        Me.Label18.TabIndex = 75
        Me.Label18.Text = "Show Icon in Taskbar"
        '
        'ShowIconCheckBox
        '
        Me.ShowIconCheckBox.Location = New System.Drawing.Point(48, 88)
        Me.ShowIconCheckBox.Name = "ShowIconCheckBox"
        Me.ShowIconCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.ShowIconCheckBox.TabIndex = 74
        Me.ShowIconCheckBox.Text = "CheckBox1"
        '
        'Label17
        '
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(80, 30)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(304, 32)
        Me.Label17.TabIndex = 73
        Me.Label17.Text = "If Enabled, Automatic System Cleaner runs quietly in the background cleaning your " & _
        "system at the specified interval."
        '
        'Label16
        '
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(72, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(200, 16)
        Me.Label16.TabIndex = 72
        Me.Label16.Text = "Enable Automatic System Cleaning"
        '
        'AutoCleanCheckBox
        '
        Me.AutoCleanCheckBox.Location = New System.Drawing.Point(48, 16)
        Me.AutoCleanCheckBox.Name = "AutoCleanCheckBox"
        Me.AutoCleanCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.AutoCleanCheckBox.TabIndex = 71
        Me.AutoCleanCheckBox.Text = "CheckBox1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DeleteRecentDocumentsHistoryCheckBox)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.DeleteRunHistoryCheckBox)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.DeleteInternetHistoryCheckBox)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.DeleteTempInternetFilesCheckBox)
        Me.GroupBox2.Controls.Add(Me.DeleteDownloadedProgramFilesCheckBox)
        Me.GroupBox2.Controls.Add(Me.DeleteCookiesCheckBox)
        Me.GroupBox2.Controls.Add(Me.DeleteOfflineWebPagesCheckBox)
        Me.GroupBox2.Controls.Add(Me.EmptyRecycleBinCheckBox)
        Me.GroupBox2.Controls.Add(Me.DeleteTempFilesCheckBox)
        Me.GroupBox2.Controls.Add(Me.DeletePrefetchFilesCheckBox)
        Me.GroupBox2.Controls.Add(Me.DeleteWindowsUpdateFilesCheckBox)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.DeleteGarbageFilesCheckBox)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(16, 112)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(464, 136)
        Me.GroupBox2.TabIndex = 67
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Default Items to Clean:"
        '
        'DeleteRecentDocumentsHistoryCheckBox
        '
        Me.DeleteRecentDocumentsHistoryCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DeleteRecentDocumentsHistoryCheckBox.Location = New System.Drawing.Point(240, 104)
        Me.DeleteRecentDocumentsHistoryCheckBox.Name = "DeleteRecentDocumentsHistoryCheckBox"
        Me.DeleteRecentDocumentsHistoryCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.DeleteRecentDocumentsHistoryCheckBox.TabIndex = 71
        Me.DeleteRecentDocumentsHistoryCheckBox.Text = "CheckBox7"
        '
        'Label11
        '
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Location = New System.Drawing.Point(256, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(192, 18)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "Recent Documents History"
        '
        'DeleteRunHistoryCheckBox
        '
        Me.DeleteRunHistoryCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DeleteRunHistoryCheckBox.Location = New System.Drawing.Point(240, 88)
        Me.DeleteRunHistoryCheckBox.Name = "DeleteRunHistoryCheckBox"
        Me.DeleteRunHistoryCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.DeleteRunHistoryCheckBox.TabIndex = 69
        Me.DeleteRunHistoryCheckBox.Text = "CheckBox7"
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(256, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(192, 18)
        Me.Label12.TabIndex = 68
        Me.Label12.Text = "Run History"
        '
        'DeleteInternetHistoryCheckBox
        '
        Me.DeleteInternetHistoryCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DeleteInternetHistoryCheckBox.Location = New System.Drawing.Point(240, 72)
        Me.DeleteInternetHistoryCheckBox.Name = "DeleteInternetHistoryCheckBox"
        Me.DeleteInternetHistoryCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.DeleteInternetHistoryCheckBox.TabIndex = 67
        Me.DeleteInternetHistoryCheckBox.Text = "CheckBox7"
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Location = New System.Drawing.Point(256, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(192, 18)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "Internet History and Address Bar*"
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(40, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(192, 18)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Temporary Internet Files"
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(40, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(192, 18)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "Offline Web Pages"
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(256, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(192, 18)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Empty Recycle Bin"
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(40, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(192, 18)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Temporary Files"
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(40, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(192, 18)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "Prefetch Files"
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(40, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(192, 17)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "Cookies"
        '
        'DeleteTempInternetFilesCheckBox
        '
        Me.DeleteTempInternetFilesCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DeleteTempInternetFilesCheckBox.Location = New System.Drawing.Point(24, 40)
        Me.DeleteTempInternetFilesCheckBox.Name = "DeleteTempInternetFilesCheckBox"
        Me.DeleteTempInternetFilesCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.DeleteTempInternetFilesCheckBox.TabIndex = 56
        Me.DeleteTempInternetFilesCheckBox.Text = "CheckBox2"
        '
        'DeleteDownloadedProgramFilesCheckBox
        '
        Me.DeleteDownloadedProgramFilesCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DeleteDownloadedProgramFilesCheckBox.Location = New System.Drawing.Point(24, 56)
        Me.DeleteDownloadedProgramFilesCheckBox.Name = "DeleteDownloadedProgramFilesCheckBox"
        Me.DeleteDownloadedProgramFilesCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.DeleteDownloadedProgramFilesCheckBox.TabIndex = 57
        Me.DeleteDownloadedProgramFilesCheckBox.Text = "CheckBox3"
        '
        'DeleteCookiesCheckBox
        '
        Me.DeleteCookiesCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DeleteCookiesCheckBox.Location = New System.Drawing.Point(24, 104)
        Me.DeleteCookiesCheckBox.Name = "DeleteCookiesCheckBox"
        Me.DeleteCookiesCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.DeleteCookiesCheckBox.TabIndex = 55
        Me.DeleteCookiesCheckBox.Text = "CheckBox1"
        '
        'DeleteOfflineWebPagesCheckBox
        '
        Me.DeleteOfflineWebPagesCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DeleteOfflineWebPagesCheckBox.Location = New System.Drawing.Point(24, 72)
        Me.DeleteOfflineWebPagesCheckBox.Name = "DeleteOfflineWebPagesCheckBox"
        Me.DeleteOfflineWebPagesCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.DeleteOfflineWebPagesCheckBox.TabIndex = 58
        Me.DeleteOfflineWebPagesCheckBox.Text = "CheckBox5"
        '
        'EmptyRecycleBinCheckBox
        '
        Me.EmptyRecycleBinCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.EmptyRecycleBinCheckBox.Location = New System.Drawing.Point(240, 56)
        Me.EmptyRecycleBinCheckBox.Name = "EmptyRecycleBinCheckBox"
        Me.EmptyRecycleBinCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.EmptyRecycleBinCheckBox.TabIndex = 59
        Me.EmptyRecycleBinCheckBox.Text = "CheckBox7"
        '
        'DeleteTempFilesCheckBox
        '
        Me.DeleteTempFilesCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DeleteTempFilesCheckBox.Location = New System.Drawing.Point(24, 24)
        Me.DeleteTempFilesCheckBox.Name = "DeleteTempFilesCheckBox"
        Me.DeleteTempFilesCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.DeleteTempFilesCheckBox.TabIndex = 60
        Me.DeleteTempFilesCheckBox.Text = "CheckBox8"
        '
        'DeletePrefetchFilesCheckBox
        '
        Me.DeletePrefetchFilesCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DeletePrefetchFilesCheckBox.Location = New System.Drawing.Point(24, 88)
        Me.DeletePrefetchFilesCheckBox.Name = "DeletePrefetchFilesCheckBox"
        Me.DeletePrefetchFilesCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.DeletePrefetchFilesCheckBox.TabIndex = 61
        Me.DeletePrefetchFilesCheckBox.Text = "CheckBox13"
        '
        'DeleteWindowsUpdateFilesCheckBox
        '
        Me.DeleteWindowsUpdateFilesCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DeleteWindowsUpdateFilesCheckBox.Location = New System.Drawing.Point(240, 24)
        Me.DeleteWindowsUpdateFilesCheckBox.Name = "DeleteWindowsUpdateFilesCheckBox"
        Me.DeleteWindowsUpdateFilesCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.DeleteWindowsUpdateFilesCheckBox.TabIndex = 63
        Me.DeleteWindowsUpdateFilesCheckBox.Text = "CheckBox4"
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(256, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 17)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Windows Update Files"
        '
        'DeleteGarbageFilesCheckBox
        '
        Me.DeleteGarbageFilesCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DeleteGarbageFilesCheckBox.Location = New System.Drawing.Point(240, 40)
        Me.DeleteGarbageFilesCheckBox.Name = "DeleteGarbageFilesCheckBox"
        Me.DeleteGarbageFilesCheckBox.Size = New System.Drawing.Size(16, 16)
        Me.DeleteGarbageFilesCheckBox.TabIndex = 65
        Me.DeleteGarbageFilesCheckBox.Text = "CheckBox6"
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(256, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(192, 17)
        Me.Label2.TabIndex = 64
        Me.Label2.Text = "Garbage Files (tmp, log, gid, chk)"
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(40, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(192, 18)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "Downloaded Program Files"
        '
        'SaveSettingsButton
        '
        Me.SaveSettingsButton.Enabled = False
        Me.SaveSettingsButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SaveSettingsButton.Location = New System.Drawing.Point(204, 256)
        Me.SaveSettingsButton.Name = "SaveSettingsButton"
        Me.SaveSettingsButton.Size = New System.Drawing.Size(88, 24)
        Me.SaveSettingsButton.TabIndex = 66
        Me.SaveSettingsButton.Text = "Save Settings"
        '
        'ScheduledDaysTextBox
        '
        Me.ScheduledDaysTextBox.Location = New System.Drawing.Point(32, 61)
        Me.ScheduledDaysTextBox.Name = "ScheduledDaysTextBox"
        Me.ScheduledDaysTextBox.Size = New System.Drawing.Size(32, 20)
        Me.ScheduledDaysTextBox.TabIndex = 69
        Me.ScheduledDaysTextBox.Text = ""
        '
        'Label13
        '
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(72, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(392, 16)
        Me.Label13.TabIndex = 68
        Me.Label13.Text = "Number of days in-between Automatic  Cleanings. 30 days is recommended."
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenu = Me.ContextMenu1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Automatic System Cleaner"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(184, 368)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(344, 16)
        Me.Label15.TabIndex = 51
        Me.Label15.Text = "*Will require a reboot in order to fully complete. See Help for more information."
        '
        'ASC
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 385)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "ASC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Automatic System Cleaner"
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl.ResumeLayout(False)
        Me.ManualCleanTab.ResumeLayout(False)
        Me.AutomaticCleanTab.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
