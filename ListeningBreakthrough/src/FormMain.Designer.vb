Partial Public Class FormMain

    'Windows 窗体设计器所必需的
    'It creates every control declared in FormMain.vb and wires each to its handler.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.menuMain = New System.Windows.Forms.MenuStrip()
        Me.menuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileOpenDictationMaterial = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileDownloadDictationMaterial = New System.Windows.Forms.ToolStripMenuItem()
        Me.separatorAfterTextBox = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFileImportBookmark = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileExportBookmarkAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.separatorFileLanguage = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFileOpenDictation = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileSaveDictationAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.separatorFileTop = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFileLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileLanguageEnglish = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileLanguageSimplifiedChinese = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileLanguageSpanish = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileLanguageTraditionalChinese = New System.Windows.Forms.ToolStripMenuItem()
        Me.separatorFileExit = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelpOnline = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelpForum = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelpAppSite = New System.Windows.Forms.ToolStripMenuItem()
        Me.separatorHelpTop = New System.Windows.Forms.ToolStripSeparator()
        Me.menuHelpBuyNow = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelpActivate = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelpFreeActivate = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelpDeactivate = New System.Windows.Forms.ToolStripMenuItem()
        Me.separatorHelpBottom = New System.Windows.Forms.ToolStripSeparator()
        Me.menuHelpCheckUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCompanyName = New System.Windows.Forms.ToolStripMenuItem()
        Me.bookmarkContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.menuBookmarkRepeat = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuBookmarkAddNote = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuBookmarkUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuBookmarkDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuBookmarkClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuBookmarkImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuBookmarkExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.timerRepeat = New System.Windows.Forms.Timer(Me._components)
        Me.timerProgressTop = New System.Windows.Forms.Timer(Me._components)
        Me.timerAdsCheck = New System.Windows.Forms.Timer(Me._components)
        Me.timerAfterLoad = New System.Windows.Forms.Timer(Me._components)
        Me.axWindowsMediaPlayer = New AxWMPLib.AxWindowsMediaPlayer()
        Me.webBrowserAdsCheck = New System.Windows.Forms.WebBrowser()
        Me.webBrowserAdsPlay = New System.Windows.Forms.WebBrowser()
        Me.labelPlayingTime = New System.Windows.Forms.Label()
        Me.groupBoxBookmark = New System.Windows.Forms.GroupBox()
        Me.buttonAddBookmark = New System.Windows.Forms.Button()
        Me.buttonClearAll = New System.Windows.Forms.Button()
        Me.buttonImportBookmark = New System.Windows.Forms.Button()
        Me.buttonExportBookmark = New System.Windows.Forms.Button()
        Me.listBoxBookmarks = New System.Windows.Forms.ListBox()
        Me.panelPlay = New System.Windows.Forms.Panel()
        Me.panelRepeat = New System.Windows.Forms.Panel()
        Me.buttonStartPosition = New System.Windows.Forms.Button()
        Me.buttonStartToLeft = New System.Windows.Forms.Button()
        Me.labelStartPosition = New System.Windows.Forms.Label()
        Me.buttonStartToRight = New System.Windows.Forms.Button()
        Me.buttonEndPosition = New System.Windows.Forms.Button()
        Me.buttonEndToLeft = New System.Windows.Forms.Button()
        Me.labelEndPosition = New System.Windows.Forms.Label()
        Me.buttonEndToRight = New System.Windows.Forms.Button()
        Me.buttonRepeat = New System.Windows.Forms.Button()
        Me.comboBoxRepeatTimes = New System.Windows.Forms.ComboBox()
        Me.labelShowRepeatTimes = New System.Windows.Forms.Label()
        Me.buttonNextClip = New System.Windows.Forms.Button()
        Me.toolStrip = New System.Windows.Forms.ToolStrip()
        Me.buttonPlay = New System.Windows.Forms.ToolStripButton()
        Me.buttonStop = New System.Windows.Forms.ToolStripButton()
        Me.labelSpeed = New System.Windows.Forms.Label()
        Me.numericUpDownPlayingSpeed = New System.Windows.Forms.NumericUpDown()
        Me.labelVolume = New System.Windows.Forms.Label()
        Me.numericUpDownVolume = New System.Windows.Forms.NumericUpDown()
        Me.labelProgressBack = New System.Windows.Forms.Label()
        Me.labelProgressTop = New System.Windows.Forms.Label()
        Me.labelExpiredDate = New System.Windows.Forms.Label()
        Me.panelDictation = New System.Windows.Forms.Panel()
        Me.buttonOpenDictation = New System.Windows.Forms.Button()
        Me.buttonSaveDictation = New System.Windows.Forms.Button()
        Me.labelDictationMaterial = New System.Windows.Forms.Label()
        Me.linkLabelDownloadDictationMaterial = New System.Windows.Forms.LinkLabel()
        Me.labelTextBoxDictationVisible = New System.Windows.Forms.Label()
        Me.textBoxDictation = New System.Windows.Forms.TextBox()
        Me.menuMain.SuspendLayout()
        Me.panelPlay.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuMain
        '
        Me.menuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFile, Me.menuHelp, Me.menuCompanyName})
        Me.menuMain.Location = New System.Drawing.Point(0, 0)
        Me.menuMain.Name = "menuMain"
        Me.menuMain.Size = New System.Drawing.Size(960, 24)
        Me.menuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFileOpenDictationMaterial, Me.menuFileDownloadDictationMaterial, Me.separatorAfterTextBox, Me.menuFileImportBookmark, Me.menuFileExportBookmarkAs, Me.separatorFileLanguage, Me.menuFileOpenDictation, Me.menuFileSaveDictationAs, Me.separatorFileTop, Me.menuFileLanguage, Me.separatorFileExit, Me.menuFileExit})
        Me.menuFileLanguage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFileLanguageEnglish, Me.menuFileLanguageSimplifiedChinese, Me.menuFileLanguageSpanish, Me.menuFileLanguageTraditionalChinese})
        Me.menuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuHelpOnline, Me.menuHelpForum, Me.menuHelpAppSite, Me.separatorHelpTop, Me.menuHelpBuyNow, Me.menuHelpActivate, Me.menuHelpFreeActivate, Me.menuHelpDeactivate, Me.separatorHelpBottom, Me.menuHelpCheckUpdate, Me.menuHelpAbout})
        Me.bookmarkContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuBookmarkRepeat, Me.menuBookmarkAddNote, Me.menuBookmarkUp, Me.menuBookmarkDown, Me.menuBookmarkClear, Me.menuBookmarkImport, Me.menuBookmarkExport})
        Me.menuFile.Text = "&File"
        Me.menuFileOpenDictationMaterial.Text = "Open dictation material..."
        Me.menuFileDownloadDictationMaterial.Text = "Download dictation material"
        Me.menuFileImportBookmark.Text = "Import bookmarks..."
        Me.menuFileExportBookmarkAs.Text = "Export bookmarks as..."
        Me.menuFileOpenDictation.Text = "Open dictation text..."
        Me.menuFileSaveDictationAs.Text = "Save dictation text as..."
        Me.menuFileLanguage.Text = "Language"
        Me.menuFileLanguageEnglish.Text = "English"
        Me.menuFileLanguageSimplifiedChinese.Text = "SimplifiedChinese"
        Me.menuFileLanguageSpanish.Text = "Spanish"
        Me.menuFileLanguageTraditionalChinese.Text = "TraditionalChinese"
        Me.menuFileExit.Text = "Exit"
        Me.menuHelp.Text = "&Help"
        Me.menuHelpOnline.Text = "Online help"
        Me.menuHelpForum.Text = "Forum"
        Me.menuHelpAppSite.Text = "Web site"
        Me.menuHelpBuyNow.Text = "Buy now"
        Me.menuHelpActivate.Text = "Activate"
        Me.menuHelpFreeActivate.Text = "Free activate"
        Me.menuHelpDeactivate.Text = "Deactivate"
        Me.menuHelpCheckUpdate.Text = "Check update"
        Me.menuHelpAbout.Text = "About"
        Me.menuCompanyName.Text = "Company"
        Me.menuBookmarkRepeat.Text = "Repeat"
        Me.menuBookmarkAddNote.Text = "Note..."
        Me.menuBookmarkUp.Text = "Up"
        Me.menuBookmarkDown.Text = "Down"
        Me.menuBookmarkClear.Text = "Clear"
        Me.menuBookmarkImport.Text = "Import..."
        Me.menuBookmarkExport.Text = "Save"
        Me.menuCompanyName.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        '
        'axWindowsMediaPlayer
        '
        Me.axWindowsMediaPlayer.Location = New System.Drawing.Point(0, 24)
        Me.axWindowsMediaPlayer.Name = "axWindowsMediaPlayer"
        Me.axWindowsMediaPlayer.Size = New System.Drawing.Size(460, 380)
        '
        'webBrowserAdsCheck
        '
        Me.webBrowserAdsCheck.Location = New System.Drawing.Point(460, 24)
        Me.webBrowserAdsCheck.Name = "webBrowserAdsCheck"
        Me.webBrowserAdsCheck.Size = New System.Drawing.Size(240, 380)
        '
        'webBrowserAdsPlay
        '
        Me.webBrowserAdsPlay.Location = New System.Drawing.Point(200, 30)
        Me.webBrowserAdsPlay.Name = "webBrowserAdsPlay"
        Me.webBrowserAdsPlay.Size = New System.Drawing.Size(300, 60)
        Me.webBrowserAdsPlay.Visible = False
        '
        'labelPlayingTime
        '
        Me.labelPlayingTime.Location = New System.Drawing.Point(370, 24)
        Me.labelPlayingTime.Name = "labelPlayingTime"
        Me.labelPlayingTime.Size = New System.Drawing.Size(90, 18)
        Me.labelPlayingTime.Text = ""
        Me.labelPlayingTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'groupBoxBookmark
        '
        Me.groupBoxBookmark.Location = New System.Drawing.Point(700, 24)
        Me.groupBoxBookmark.Name = "groupBoxBookmark"
        Me.groupBoxBookmark.Size = New System.Drawing.Size(260, 380)
        Me.groupBoxBookmark.Text = "Bookmarks"
        '
        'buttonAddBookmark
        '
        Me.buttonAddBookmark.Location = New System.Drawing.Point(6, 18)
        Me.buttonAddBookmark.Name = "buttonAddBookmark"
        Me.buttonAddBookmark.Size = New System.Drawing.Size(120, 26)
        Me.buttonAddBookmark.Text = "Add bookmark"
        '
        'buttonClearAll
        '
        Me.buttonClearAll.Location = New System.Drawing.Point(132, 18)
        Me.buttonClearAll.Name = "buttonClearAll"
        Me.buttonClearAll.Size = New System.Drawing.Size(120, 26)
        Me.buttonClearAll.Text = "Clear all"
        '
        'buttonImportBookmark
        '
        Me.buttonImportBookmark.Location = New System.Drawing.Point(6, 48)
        Me.buttonImportBookmark.Name = "buttonImportBookmark"
        Me.buttonImportBookmark.Size = New System.Drawing.Size(120, 26)
        Me.buttonImportBookmark.Text = "Import..."
        '
        'buttonExportBookmark
        '
        Me.buttonExportBookmark.Location = New System.Drawing.Point(132, 48)
        Me.buttonExportBookmark.Name = "buttonExportBookmark"
        Me.buttonExportBookmark.Size = New System.Drawing.Size(120, 26)
        Me.buttonExportBookmark.Text = "Export..."
        '
        'listBoxBookmarks
        '
        Me.listBoxBookmarks.Location = New System.Drawing.Point(6, 80)
        Me.listBoxBookmarks.Name = "listBoxBookmarks"
        Me.listBoxBookmarks.Size = New System.Drawing.Size(246, 290)
        Me.listBoxBookmarks.ContextMenuStrip = Me.bookmarkContextMenu
        Me.listBoxBookmarks.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.listBoxBookmarks.IntegralHeight = False
        Me.groupBoxBookmark.Controls.AddRange(New System.Windows.Forms.Control() {Me.listBoxBookmarks, Me.buttonAddBookmark, Me.buttonClearAll, Me.buttonImportBookmark, Me.buttonExportBookmark})
        '
        'buttonStartPosition
        '
        Me.buttonStartPosition.Location = New System.Drawing.Point(2, 4)
        Me.buttonStartPosition.Name = "buttonStartPosition"
        Me.buttonStartPosition.Size = New System.Drawing.Size(60, 26)
        Me.buttonStartPosition.Text = "Start"
        '
        'buttonStartToLeft
        '
        Me.buttonStartToLeft.Location = New System.Drawing.Point(64, 4)
        Me.buttonStartToLeft.Name = "buttonStartToLeft"
        Me.buttonStartToLeft.Size = New System.Drawing.Size(24, 26)
        Me.buttonStartToLeft.Text = "<"
        '
        'labelStartPosition
        '
        Me.labelStartPosition.Location = New System.Drawing.Point(90, 8)
        Me.labelStartPosition.Name = "labelStartPosition"
        Me.labelStartPosition.Size = New System.Drawing.Size(84, 18)
        Me.labelStartPosition.Text = "Start"
        Me.labelStartPosition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'buttonStartToRight
        '
        Me.buttonStartToRight.Location = New System.Drawing.Point(176, 4)
        Me.buttonStartToRight.Name = "buttonStartToRight"
        Me.buttonStartToRight.Size = New System.Drawing.Size(24, 26)
        Me.buttonStartToRight.Text = ">"
        '
        'buttonEndPosition
        '
        Me.buttonEndPosition.Location = New System.Drawing.Point(204, 4)
        Me.buttonEndPosition.Name = "buttonEndPosition"
        Me.buttonEndPosition.Size = New System.Drawing.Size(60, 26)
        Me.buttonEndPosition.Text = "End"
        '
        'buttonEndToLeft
        '
        Me.buttonEndToLeft.Location = New System.Drawing.Point(266, 4)
        Me.buttonEndToLeft.Name = "buttonEndToLeft"
        Me.buttonEndToLeft.Size = New System.Drawing.Size(24, 26)
        Me.buttonEndToLeft.Text = "<"
        '
        'labelEndPosition
        '
        Me.labelEndPosition.Location = New System.Drawing.Point(292, 8)
        Me.labelEndPosition.Name = "labelEndPosition"
        Me.labelEndPosition.Size = New System.Drawing.Size(84, 18)
        Me.labelEndPosition.Text = "End"
        Me.labelEndPosition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'buttonEndToRight
        '
        Me.buttonEndToRight.Location = New System.Drawing.Point(378, 4)
        Me.buttonEndToRight.Name = "buttonEndToRight"
        Me.buttonEndToRight.Size = New System.Drawing.Size(24, 26)
        Me.buttonEndToRight.Text = ">"
        '
        'buttonRepeat
        '
        Me.buttonRepeat.Location = New System.Drawing.Point(406, 4)
        Me.buttonRepeat.Name = "buttonRepeat"
        Me.buttonRepeat.Size = New System.Drawing.Size(80, 26)
        Me.buttonRepeat.Text = "Repeat"
        '
        'comboBoxRepeatTimes
        '
        Me.comboBoxRepeatTimes.Location = New System.Drawing.Point(490, 6)
        Me.comboBoxRepeatTimes.Name = "comboBoxRepeatTimes"
        Me.comboBoxRepeatTimes.Size = New System.Drawing.Size(50, 21)
        Me.comboBoxRepeatTimes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'labelShowRepeatTimes
        '
        Me.labelShowRepeatTimes.Location = New System.Drawing.Point(544, 8)
        Me.labelShowRepeatTimes.Name = "labelShowRepeatTimes"
        Me.labelShowRepeatTimes.Size = New System.Drawing.Size(40, 18)
        Me.labelShowRepeatTimes.Text = "0"
        '
        'buttonNextClip
        '
        Me.buttonNextClip.Location = New System.Drawing.Point(588, 4)
        Me.buttonNextClip.Name = "buttonNextClip"
        Me.buttonNextClip.Size = New System.Drawing.Size(80, 26)
        Me.buttonNextClip.Text = "Next clip"
        '
        'panelRepeat
        '
        Me.panelRepeat.Controls.AddRange(New System.Windows.Forms.Control() {Me.buttonStartPosition, Me.buttonStartToLeft, Me.labelStartPosition, Me.buttonStartToRight, Me.buttonEndPosition, Me.buttonEndToLeft, Me.labelEndPosition, Me.buttonEndToRight, Me.buttonRepeat, Me.comboBoxRepeatTimes, Me.labelShowRepeatTimes, Me.buttonNextClip})
        Me.panelRepeat.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelRepeat.Name = "panelRepeat"
        Me.panelRepeat.Size = New System.Drawing.Size(700, 34)
        '
        'toolStrip
        '
        Me.toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonPlay, Me.buttonStop})
        Me.toolStrip.AutoSize = False
        Me.toolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.toolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolStrip.Location = New System.Drawing.Point(0, 38)
        Me.toolStrip.Name = "toolStrip"
        Me.toolStrip.Size = New System.Drawing.Size(112, 25)
        Me.buttonPlay.Text = "Play"
        Me.buttonPlay.Tag = 1
        Me.buttonStop.Text = "Stop"
        '
        'labelSpeed
        '
        Me.labelSpeed.Location = New System.Drawing.Point(91, 42)
        Me.labelSpeed.Name = "labelSpeed"
        Me.labelSpeed.Size = New System.Drawing.Size(50, 18)
        Me.labelSpeed.Text = "Speed"
        '
        'numericUpDownPlayingSpeed
        '
        Me.numericUpDownPlayingSpeed.Location = New System.Drawing.Point(142, 40)
        Me.numericUpDownPlayingSpeed.Name = "numericUpDownPlayingSpeed"
        Me.numericUpDownPlayingSpeed.Size = New System.Drawing.Size(44, 20)
        Me.numericUpDownPlayingSpeed.Minimum = New Decimal(New Integer() {9, 0, 0, -2147483648})
        '
        'labelVolume
        '
        Me.labelVolume.Location = New System.Drawing.Point(91, 68)
        Me.labelVolume.Name = "labelVolume"
        Me.labelVolume.Size = New System.Drawing.Size(50, 18)
        Me.labelVolume.Text = "Volume"
        '
        'numericUpDownVolume
        '
        Me.numericUpDownVolume.Location = New System.Drawing.Point(187, 66)
        Me.numericUpDownVolume.Name = "numericUpDownVolume"
        Me.numericUpDownVolume.Size = New System.Drawing.Size(44, 20)
        Me.numericUpDownVolume.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numericUpDownVolume.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'labelExpiredDate
        '
        Me.labelExpiredDate.Location = New System.Drawing.Point(240, 68)
        Me.labelExpiredDate.Name = "labelExpiredDate"
        Me.labelExpiredDate.Size = New System.Drawing.Size(200, 18)
        Me.labelExpiredDate.Text = ""
        '
        'labelProgressBack
        '
        Me.labelProgressBack.Location = New System.Drawing.Point(460, 44)
        Me.labelProgressBack.Name = "labelProgressBack"
        Me.labelProgressBack.Size = New System.Drawing.Size(240, 12)
        Me.labelProgressBack.BackColor = System.Drawing.Color.Silver
        '
        'labelProgressTop
        '
        Me.labelProgressTop.Location = New System.Drawing.Point(458, 40)
        Me.labelProgressTop.Name = "labelProgressTop"
        Me.labelProgressTop.Size = New System.Drawing.Size(8, 20)
        Me.labelProgressTop.BackColor = System.Drawing.Color.Blue
        '
        'panelPlay
        '
        Me.panelPlay.Controls.AddRange(New System.Windows.Forms.Control() {Me.labelProgressTop, Me.labelProgressBack, Me.panelRepeat, Me.toolStrip, Me.labelSpeed, Me.numericUpDownPlayingSpeed, Me.labelVolume, Me.numericUpDownVolume, Me.labelExpiredDate})
        Me.panelPlay.Location = New System.Drawing.Point(0, 404)
        Me.panelPlay.Name = "panelPlay"
        Me.panelPlay.Size = New System.Drawing.Size(700, 92)
        '
        'buttonOpenDictation
        '
        Me.buttonOpenDictation.Location = New System.Drawing.Point(2, 4)
        Me.buttonOpenDictation.Name = "buttonOpenDictation"
        Me.buttonOpenDictation.Size = New System.Drawing.Size(80, 24)
        Me.buttonOpenDictation.Text = "Open..."
        '
        'buttonSaveDictation
        '
        Me.buttonSaveDictation.Location = New System.Drawing.Point(84, 4)
        Me.buttonSaveDictation.Name = "buttonSaveDictation"
        Me.buttonSaveDictation.Size = New System.Drawing.Size(80, 24)
        Me.buttonSaveDictation.Text = "Save"
        '
        'labelDictationMaterial
        '
        Me.labelDictationMaterial.Location = New System.Drawing.Point(170, 8)
        Me.labelDictationMaterial.Name = "labelDictationMaterial"
        Me.labelDictationMaterial.Size = New System.Drawing.Size(600, 18)
        Me.labelDictationMaterial.Text = "Dictation material"
        Me.labelDictationMaterial.AutoEllipsis = True
        '
        'linkLabelDownloadDictationMaterial
        '
        Me.linkLabelDownloadDictationMaterial.Location = New System.Drawing.Point(700, 8)
        Me.linkLabelDownloadDictationMaterial.Name = "linkLabelDownloadDictationMaterial"
        Me.linkLabelDownloadDictationMaterial.Size = New System.Drawing.Size(170, 18)
        Me.linkLabelDownloadDictationMaterial.Text = "Download dictation material"
        '
        'labelTextBoxDictationVisible
        '
        Me.labelTextBoxDictationVisible.Location = New System.Drawing.Point(870, 8)
        Me.labelTextBoxDictationVisible.Name = "labelTextBoxDictationVisible"
        Me.labelTextBoxDictationVisible.Size = New System.Drawing.Size(80, 18)
        Me.labelTextBoxDictationVisible.Text = "Hide"
        Me.labelTextBoxDictationVisible.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'textBoxDictation
        '
        Me.textBoxDictation.Location = New System.Drawing.Point(5, 32)
        Me.textBoxDictation.Name = "textBoxDictation"
        Me.textBoxDictation.Size = New System.Drawing.Size(950, 165)
        Me.textBoxDictation.Text = ""
        Me.textBoxDictation.Multiline = True
        Me.textBoxDictation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'panelDictation
        '
        Me.panelDictation.Controls.AddRange(New System.Windows.Forms.Control() {Me.linkLabelDownloadDictationMaterial, Me.labelTextBoxDictationVisible, Me.labelDictationMaterial, Me.buttonOpenDictation, Me.buttonSaveDictation, Me.textBoxDictation})
        Me.panelDictation.Location = New System.Drawing.Point(0, 496)
        Me.panelDictation.Name = "panelDictation"
        Me.panelDictation.Size = New System.Drawing.Size(960, 199)
        '
        'timers
        '
        Me.timerRepeat.Interval = 50
        Me.timerProgressTop.Interval = 250
        Me.timerAdsCheck.Interval = 1000
        Me.timerAfterLoad.Interval = 100
        '
        'FormMain
        '
        Me.ClientSize = New System.Drawing.Size(960, 695)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.panelPlay, Me.labelPlayingTime, Me.webBrowserAdsPlay, Me.axWindowsMediaPlayer, Me.webBrowserAdsCheck, Me.groupBoxBookmark, Me.panelDictation, Me.menuMain})
        Me.MainMenuStrip = Me.menuMain
        Me.Name = "FormMain"
        Me.menuMain.ResumeLayout(False)
        Me.panelPlay.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
        '
        'handlers
        '
        AddHandler menuFileOpenDictationMaterial.Click, AddressOf OnOpenFileClick
        AddHandler menuFileDownloadDictationMaterial.Click, AddressOf OnDownloadDictationMaterialClick
        AddHandler linkLabelDownloadDictationMaterial.LinkClicked, AddressOf OnLinkLabelClicked
        AddHandler menuFileImportBookmark.Click, AddressOf OnLoadPlaylistClick
        AddHandler menuFileExportBookmarkAs.Click, AddressOf OnSavePlaylistAsClick
        AddHandler menuFileOpenDictation.Click, AddressOf OnOpenLyricsMenuClick
        AddHandler menuFileSaveDictationAs.Click, AddressOf OnSaveLyricsClick
        AddHandler menuFileLanguageEnglish.Click, AddressOf OnLanguageEnglishClick
        AddHandler menuFileLanguageSimplifiedChinese.Click, AddressOf OnLanguageSimplifiedChineseClick
        AddHandler menuFileLanguageSpanish.Click, AddressOf OnLanguageSpanishClick
        AddHandler menuFileLanguageTraditionalChinese.Click, AddressOf OnLanguageTraditionalChineseClick
        AddHandler menuFileExit.Click, AddressOf OnExitClick
        AddHandler menuHelpOnline.Click, AddressOf OnHelpOnlineClick
        AddHandler menuHelpForum.Click, AddressOf OnForumClick
        AddHandler menuHelpAppSite.Click, AddressOf OnAppSiteClick
        AddHandler menuCompanyName.Click, AddressOf OnCompanyNameClick
        AddHandler menuHelpBuyNow.Click, AddressOf OnBuyNowClick
        AddHandler menuHelpActivate.Click, AddressOf OnRegisterClick
        AddHandler menuHelpFreeActivate.Click, AddressOf OnFreeActivateClick
        AddHandler menuHelpDeactivate.Click, AddressOf OnDeactivateClick
        AddHandler menuHelpCheckUpdate.Click, AddressOf OnCheckUpdateClick
        AddHandler menuHelpAbout.Click, AddressOf OnAboutMenuClick
        AddHandler menuBookmarkRepeat.Click, AddressOf PlaySelectedTrack
        AddHandler menuBookmarkAddNote.Click, AddressOf OnAddNoteClick
        AddHandler menuBookmarkUp.Click, AddressOf OnMoveUpClick
        AddHandler menuBookmarkDown.Click, AddressOf OnMoveDownClick
        AddHandler menuBookmarkClear.Click, AddressOf ConfirmClearPlaylist
        AddHandler menuBookmarkImport.Click, AddressOf OnLoadPlaylistShortcutClick
        AddHandler menuBookmarkExport.Click, AddressOf OnSavePlaylistClick
        AddHandler buttonAddBookmark.Click, AddressOf OnAddEntryClick
        AddHandler buttonClearAll.Click, AddressOf ConfirmClearPlaylist
        AddHandler buttonImportBookmark.Click, AddressOf OnLoadButtonClick
        AddHandler buttonExportBookmark.Click, AddressOf OnSaveButtonClick
        AddHandler listBoxBookmarks.Click, AddressOf OnListBoxClick
        AddHandler listBoxBookmarks.MouseUp, AddressOf OnPlaylistMouseUp
        AddHandler listBoxBookmarks.KeyDown, AddressOf OnPlaylistKeyDown
        AddHandler buttonStartPosition.Click, AddressOf OnStartPositionClick
        AddHandler buttonStartToLeft.Click, AddressOf OnRetractStartClick
        AddHandler buttonStartToLeft.KeyPress, AddressOf OnRetractStartKeyPress
        AddHandler buttonStartToRight.Click, AddressOf OnAdvanceStartClick
        AddHandler buttonStartToRight.KeyPress, AddressOf OnAdvanceStartKeyPress
        AddHandler buttonEndPosition.Click, AddressOf OnEndPositionClick
        AddHandler buttonEndToLeft.Click, AddressOf OnRetractEndClick
        AddHandler buttonEndToLeft.KeyPress, AddressOf OnRetractEndKeyPress
        AddHandler buttonEndToRight.Click, AddressOf OnAdvanceEndClick
        AddHandler buttonEndToRight.KeyPress, AddressOf OnAdvanceEndKeyPress
        AddHandler buttonRepeat.Click, AddressOf OnPlayToggleClick
        AddHandler timerRepeat.Tick, AddressOf OnPlaybackTick
        AddHandler buttonNextClip.Click, AddressOf OnNextClipClick
        AddHandler buttonPlay.Click, AddressOf OnPlayPauseClick
        AddHandler buttonStop.Click, AddressOf OnStopClick
        AddHandler numericUpDownPlayingSpeed.ValueChanged, AddressOf OnRateChanged
        AddHandler numericUpDownVolume.ValueChanged, AddressOf OnVolumeChanged
        AddHandler labelProgressBack.MouseDown, AddressOf OnSliderMouseDown
        AddHandler labelProgressBack.MouseUp, AddressOf OnSliderSeek
        AddHandler labelProgressTop.MouseDown, AddressOf OnSliderGrab
        AddHandler labelProgressTop.MouseMove, AddressOf OnSliderMouseMove
        AddHandler labelProgressTop.MouseUp, AddressOf OnSliderMouseUp
        AddHandler timerProgressTop.Tick, AddressOf OnPositionTimerTick
        AddHandler buttonOpenDictation.Click, AddressOf OnOpenLyricsClick
        AddHandler buttonSaveDictation.Click, AddressOf OnSaveLyricsAutoClick
        AddHandler labelTextBoxDictationVisible.Click, AddressOf OnTogglePanelClick
        AddHandler labelDictationMaterial.MouseDown, AddressOf OnPathMouseDown
        AddHandler axWindowsMediaPlayer.PlayStateChange, AddressOf OnPlayStateChanged
        AddHandler webBrowserAdsCheck.DocumentCompleted, AddressOf PositionBrowserFromDocument
        AddHandler timerAdsCheck.Tick, AddressOf OnNavigateTimerTick
        AddHandler timerAfterLoad.Tick, AddressOf OnDelayTimerTick
    End Sub
End Class
