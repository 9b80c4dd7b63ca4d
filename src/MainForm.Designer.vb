Partial Class MainForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.kryptonSplitContainerHorizontal = New ComponentFactory.Krypton.Toolkit.KryptonSplitContainer()
        Me.KryptonSplitContainer1 = New ComponentFactory.Krypton.Toolkit.KryptonSplitContainer()
        Me.kryptonHeaderGroupLeft = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.BtnSearch = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BtnRefresh = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.buttonSpecLeftRight = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.WebTrafic = New System.Windows.Forms.WebBrowser()
        Me.WebAnalytics = New System.Windows.Forms.WebBrowser()
        Me.LstChannels = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.ContextChannels = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.TsmPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmFav = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComboCategories = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.TxtSearch = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.BtnTxtSearch = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.KryptonHeaderGroup1 = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.BtnRefreshLive = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.ButtonSpecHeaderGroup3 = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.LstLive = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.ContextLive = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.TSMIPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.kryptonSplitContainerVertical = New ComponentFactory.Krypton.Toolkit.KryptonSplitContainer()
        Me.kryptonHeaderGroupRightTop = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.BtnFavAdd = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BtnFullScreen = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BtnReplay = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BtnClose = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.PanelControls = New System.Windows.Forms.Panel()
        Me.SoundTrack = New ComponentFactory.Krypton.Toolkit.KryptonTrackBar()
        Me.PicMute = New System.Windows.Forms.PictureBox()
        Me.PicFullScreen = New System.Windows.Forms.PictureBox()
        Me.PicPlayPause = New System.Windows.Forms.PictureBox()
        Me.kryptonHeaderGroupRightBottom = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.buttonSpecUpDown = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabGlobalChat = New System.Windows.Forms.TabPage()
        Me.KryptonManager = New ComponentFactory.Krypton.Toolkit.KryptonManager(Me._components)
        Me.BtnPin = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TsFile = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TsOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsOpenLocalFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsOpenURL = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsCreateList = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsTasks = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TsPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsFav = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsOption = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TsLoadChannels = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsLoadChannelsTrue = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsLoadChannelsFalse = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsLoadChat = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsLoadChatTrue = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsLoadChatFalse = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsCheckUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsWhenClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsTry = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsView = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TsPlayerNewWindows = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsChatNewWindows = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsHChannels = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsHChat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsSortChannels = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsSortByName = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsSortByNameAZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsSortByNameZA = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsThemes = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsThemeDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsThemeBlack = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsThemeSilver = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsThemeBlue = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsThemeCustom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsAlwaysOnTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsFavorites = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TsEditFavorites = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TsHomePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.BacUpdate = New System.ComponentModel.BackgroundWorker()
        Me.BgwXml = New System.ComponentModel.BackgroundWorker()
        Me.KryptonContextMenuHeading1 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuHeading()
        Me.KryptonContextMenuColorColumns1 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuColorColumns()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ProgLoad = New System.Windows.Forms.ToolStripProgressBar()
        Me.TSEmpty = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FacebookLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblTwitter = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GooglePlusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.YouTubeLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SysTry = New System.Windows.Forms.NotifyIcon(Me._components)
        Me.ContextSysTry = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.SysTryShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryEnglish = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryCheckUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryLoadChannels = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryLoadChannelsTrue = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryLoadChannelsFalse = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryLoadChat = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryLoadChatTrue = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryLoadChatFalse = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryHomePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTrySupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryWhenClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryToTry = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.SysTryExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.BgwList = New System.ComponentModel.BackgroundWorker()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.BgwGetSettings = New System.ComponentModel.BackgroundWorker()
        Me.BgwLive = New System.ComponentModel.BackgroundWorker()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me._components)
        Me.ImgControls = New System.Windows.Forms.ImageList(Me._components)
        CType(Me.kryptonSplitContainerHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.kryptonSplitContainerHorizontal.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.kryptonSplitContainerHorizontal.Panel1.SuspendLayout()
        CType(Me.kryptonSplitContainerHorizontal.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.kryptonSplitContainerHorizontal.Panel2.SuspendLayout()
        Me.kryptonSplitContainerHorizontal.SuspendLayout()
        CType(Me.KryptonSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonSplitContainer1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonSplitContainer1.Panel1.SuspendLayout()
        CType(Me.KryptonSplitContainer1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonSplitContainer1.Panel2.SuspendLayout()
        Me.KryptonSplitContainer1.SuspendLayout()
        CType(Me.kryptonHeaderGroupLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.kryptonHeaderGroupLeft.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.kryptonHeaderGroupLeft.Panel.SuspendLayout()
        Me.kryptonHeaderGroupLeft.SuspendLayout()
        Me.ContextChannels.SuspendLayout()
        CType(Me.ComboCategories, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonHeaderGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonHeaderGroup1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonHeaderGroup1.Panel.SuspendLayout()
        Me.KryptonHeaderGroup1.SuspendLayout()
        Me.ContextLive.SuspendLayout()
        CType(Me.kryptonSplitContainerVertical, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.kryptonSplitContainerVertical.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.kryptonSplitContainerVertical.Panel1.SuspendLayout()
        CType(Me.kryptonSplitContainerVertical.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.kryptonSplitContainerVertical.Panel2.SuspendLayout()
        Me.kryptonSplitContainerVertical.SuspendLayout()
        CType(Me.kryptonHeaderGroupRightTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.kryptonHeaderGroupRightTop.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.kryptonHeaderGroupRightTop.Panel.SuspendLayout()
        Me.kryptonHeaderGroupRightTop.SuspendLayout()
        Me.PanelControls.SuspendLayout()
        CType(Me.PicMute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFullScreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPlayPause, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.kryptonHeaderGroupRightBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.kryptonHeaderGroupRightBottom.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.kryptonHeaderGroupRightBottom.Panel.SuspendLayout()
        Me.kryptonHeaderGroupRightBottom.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextSysTry.SuspendLayout()
        Me.SuspendLayout()
        '
        'kryptonSplitContainerHorizontal
        '
        Me.kryptonSplitContainerHorizontal.Cursor = System.Windows.Forms.Cursors.Default
        Me.kryptonSplitContainerHorizontal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.kryptonSplitContainerHorizontal.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.kryptonSplitContainerHorizontal.Location = New System.Drawing.Point(0, 25)
        Me.kryptonSplitContainerHorizontal.Name = StringTable.GetString(5566)
        Me.kryptonSplitContainerHorizontal.Panel1.Controls.Add(Me.KryptonSplitContainer1)
        Me.kryptonSplitContainerHorizontal.Panel1MinSize = 250
        Me.kryptonSplitContainerHorizontal.Panel2.Controls.Add(Me.kryptonSplitContainerVertical)
        Me.kryptonSplitContainerHorizontal.Panel2MinSize = 480
        Me.kryptonSplitContainerHorizontal.SeparatorStyle = ComponentFactory.Krypton.Toolkit.SeparatorStyle.HighInternalProfile
        Me.kryptonSplitContainerHorizontal.Size = New System.Drawing.Size(984, 614)
        Me.kryptonSplitContainerHorizontal.SplitterDistance = 250
        Me.kryptonSplitContainerHorizontal.SplitterWidth = 8
        Me.kryptonSplitContainerHorizontal.StateCommon.Back.Color1 = System.Drawing.Color.White
        Me.kryptonSplitContainerHorizontal.StateCommon.Back.Color2 = System.Drawing.Color.White
        Me.kryptonSplitContainerHorizontal.StateCommon.Separator.Back.Color1 = System.Drawing.Color.White
        Me.kryptonSplitContainerHorizontal.StateCommon.Separator.Back.Color2 = System.Drawing.Color.White
        Me.kryptonSplitContainerHorizontal.TabIndex = 4
        '
        'KryptonSplitContainer1
        '
        Me.KryptonSplitContainer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.KryptonSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonSplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonSplitContainer1.Name = StringTable.GetString(5632)
        Me.KryptonSplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.KryptonSplitContainer1.Panel1.Controls.Add(Me.kryptonHeaderGroupLeft)
        Me.KryptonSplitContainer1.Panel2.Controls.Add(Me.KryptonHeaderGroup1)
        Me.KryptonSplitContainer1.Size = New System.Drawing.Size(250, 614)
        Me.KryptonSplitContainer1.SplitterDistance = 414
        Me.KryptonSplitContainer1.TabIndex = 1
        '
        'kryptonHeaderGroupLeft
        '
        Me.kryptonHeaderGroupLeft.AllowButtonSpecToolTips = True
        Me.kryptonHeaderGroupLeft.AutoCollapseArrow = False
        Me.kryptonHeaderGroupLeft.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.BtnSearch, Me.BtnRefresh, Me.buttonSpecLeftRight})
        Me.kryptonHeaderGroupLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.kryptonHeaderGroupLeft.HeaderVisibleSecondary = False
        Me.kryptonHeaderGroupLeft.Location = New System.Drawing.Point(0, 0)
        Me.kryptonHeaderGroupLeft.Name = StringTable.GetString(5680)
        Me.kryptonHeaderGroupLeft.Panel.Controls.Add(Me.WebTrafic)
        Me.kryptonHeaderGroupLeft.Panel.Controls.Add(Me.WebAnalytics)
        Me.kryptonHeaderGroupLeft.Panel.Controls.Add(Me.LstChannels)
        Me.kryptonHeaderGroupLeft.Panel.Controls.Add(Me.ComboCategories)
        Me.kryptonHeaderGroupLeft.Panel.Controls.Add(Me.TxtSearch)
        Me.kryptonHeaderGroupLeft.Panel.Padding = New System.Windows.Forms.Padding(5)
        Me.kryptonHeaderGroupLeft.Size = New System.Drawing.Size(250, 414)
        Me.kryptonHeaderGroupLeft.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.kryptonHeaderGroupLeft.StateCommon.HeaderPrimary.Back.Color1 = System.Drawing.Color.White
        Me.kryptonHeaderGroupLeft.StateCommon.HeaderPrimary.Back.Color2 = System.Drawing.Color.White
        Me.kryptonHeaderGroupLeft.StateCommon.HeaderPrimary.Content.ShortText.Color1 = System.Drawing.Color.Black
        Me.kryptonHeaderGroupLeft.StateCommon.HeaderPrimary.Content.ShortText.Color2 = System.Drawing.Color.Black
        Me.kryptonHeaderGroupLeft.TabIndex = 3
        Me.kryptonHeaderGroupLeft.ValuesPrimary.Heading = StringTable.GetString(5728)
        Me.kryptonHeaderGroupLeft.ValuesPrimary.Image = Nothing
        '
        'AltButtonSpecGroup
        '
        Me.BtnSearch.Checked = ComponentFactory.Krypton.Toolkit.ButtonCheckState.Unchecked
        Me.BtnSearch.ColorMap = System.Drawing.Color.Black
        Me.BtnSearch.Image = CType(resources.GetObject(StringTable.GetString(5748)), System.Drawing.Image)
        Me.BtnSearch.UniqueName = StringTable.GetString(5782)
        '
        'RefreshButton
        '
        Me.BtnRefresh.ColorMap = System.Drawing.Color.Black
        Me.BtnRefresh.Image = CType(resources.GetObject(StringTable.GetString(5850)), System.Drawing.Image)
        Me.BtnRefresh.UniqueName = StringTable.GetString(5886)
        '
        'LeftRightButton
        '
        Me.buttonSpecLeftRight.ColorMap = System.Drawing.Color.Black
        Me.buttonSpecLeftRight.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowLeft
        Me.buttonSpecLeftRight.UniqueName = StringTable.GetString(5954)
        '
        'WebTrafic
        '
        Me.WebTrafic.AllowWebBrowserDrop = False
        Me.WebTrafic.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.WebTrafic.IsWebBrowserContextMenuEnabled = False
        Me.WebTrafic.Location = New System.Drawing.Point(5, 293)
        Me.WebTrafic.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebTrafic.Name = StringTable.GetString(6022)
        Me.WebTrafic.ScriptErrorsSuppressed = True
        Me.WebTrafic.ScrollBarsEnabled = False
        Me.WebTrafic.Size = New System.Drawing.Size(238, 43)
        Me.WebTrafic.TabIndex = 3
        Me.WebTrafic.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebTrafic.Visible = False
        Me.WebTrafic.WebBrowserShortcutsEnabled = False
        '
        'WebAnalytics
        '
        Me.WebAnalytics.AllowWebBrowserDrop = False
        Me.WebAnalytics.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.WebAnalytics.IsWebBrowserContextMenuEnabled = False
        Me.WebAnalytics.Location = New System.Drawing.Point(5, 336)
        Me.WebAnalytics.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebAnalytics.Name = StringTable.GetString(6044)
        Me.WebAnalytics.ScriptErrorsSuppressed = True
        Me.WebAnalytics.ScrollBarsEnabled = False
        Me.WebAnalytics.Size = New System.Drawing.Size(238, 43)
        Me.WebAnalytics.TabIndex = 2
        Me.WebAnalytics.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebAnalytics.Visible = False
        Me.WebAnalytics.WebBrowserShortcutsEnabled = False
        '
        'LstChannels
        '
        Me.LstChannels.ContextMenuStrip = Me.ContextChannels
        Me.LstChannels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstChannels.ItemStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Cluster
        Me.LstChannels.Location = New System.Drawing.Point(5, 50)
        Me.LstChannels.Name = "LstChannels"
        Me.LstChannels.Size = New System.Drawing.Size(238, 329)
        Me.LstChannels.TabIndex = 1
        '
        'ContextChannels
        '
        Me.ContextChannels.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.ContextChannels.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmPlay, Me.TsmFav})
        Me.ContextChannels.Name = "ContextChannels"
        Me.ContextChannels.Size = New System.Drawing.Size(159, 48)
        '
        'TsmPlay
        '
        Me.TsmPlay.AutoToolTip = True
        Me.TsmPlay.Image = CType(resources.GetObject("TsmPlay.Image"), System.Drawing.Image)
        Me.TsmPlay.Name = StringTable.GetString(6102)
        Me.TsmPlay.Size = New System.Drawing.Size(158, 22)
        Me.TsmPlay.Text = StringTable.GetString(6120)
        '
        'TsmFav
        '
        Me.TsmFav.AutoToolTip = True
        Me.TsmFav.Image = CType(resources.GetObject(StringTable.GetString(6132)), System.Drawing.Image)
        Me.TsmFav.Name = "TsmFav"
        Me.TsmFav.Size = New System.Drawing.Size(158, 22)
        Me.TsmFav.Text = StringTable.GetString(6176)
        '
        'ComboCategories
        '
        Me.ComboCategories.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCategories.DropDownWidth = 233
        Me.ComboCategories.Location = New System.Drawing.Point(5, 29)
        Me.ComboCategories.Name = "ComboCategories"
        Me.ComboCategories.Size = New System.Drawing.Size(238, 21)
        Me.ComboCategories.TabIndex = 0
        '
        'TxtSearch
        '
        Me.TxtSearch.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.BtnTxtSearch})
        Me.TxtSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.TxtSearch.Location = New System.Drawing.Point(5, 5)
        Me.TxtSearch.Name = StringTable.GetString(6246)
        Me.TxtSearch.Size = New System.Drawing.Size(238, 24)
        Me.TxtSearch.TabIndex = 0
        Me.TxtSearch.Visible = False
        '
        'TextSearchButton
        '
        Me.BtnTxtSearch.ColorMap = System.Drawing.Color.Black
        Me.BtnTxtSearch.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me.BtnTxtSearch.Image = CType(resources.GetObject(StringTable.GetString(6268)), System.Drawing.Image)
        Me.BtnTxtSearch.UniqueName = StringTable.GetString(6308)
        '
        'KryptonHeaderGroup1
        '
        Me.KryptonHeaderGroup1.AllowButtonSpecToolTips = True
        Me.KryptonHeaderGroup1.AutoCollapseArrow = False
        Me.KryptonHeaderGroup1.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.BtnRefreshLive, Me.ButtonSpecHeaderGroup3})
        Me.KryptonHeaderGroup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonHeaderGroup1.HeaderVisibleSecondary = False
        Me.KryptonHeaderGroup1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonHeaderGroup1.Name = StringTable.GetString(6376)
        Me.KryptonHeaderGroup1.Panel.Controls.Add(Me.LstLive)
        Me.KryptonHeaderGroup1.Panel.Padding = New System.Windows.Forms.Padding(5)
        Me.KryptonHeaderGroup1.Size = New System.Drawing.Size(250, 195)
        Me.KryptonHeaderGroup1.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.KryptonHeaderGroup1.StateCommon.HeaderPrimary.Back.Color1 = System.Drawing.Color.White
        Me.KryptonHeaderGroup1.StateCommon.HeaderPrimary.Back.Color2 = System.Drawing.Color.White
        Me.KryptonHeaderGroup1.StateCommon.HeaderPrimary.Content.LongText.Color1 = System.Drawing.Color.Black
        Me.KryptonHeaderGroup1.StateCommon.HeaderPrimary.Content.LongText.Color2 = System.Drawing.Color.Black
        Me.KryptonHeaderGroup1.StateCommon.HeaderPrimary.Content.ShortText.Color1 = System.Drawing.Color.Black
        Me.KryptonHeaderGroup1.StateCommon.HeaderPrimary.Content.ShortText.Color2 = System.Drawing.Color.Black
        Me.KryptonHeaderGroup1.TabIndex = 16
        Me.KryptonHeaderGroup1.ValuesPrimary.Heading = StringTable.GetString(6418)
        Me.KryptonHeaderGroup1.ValuesPrimary.Image = Nothing
        Me.KryptonHeaderGroup1.ValuesSecondary.Heading = ""
        '
        'RefreshLiveButton
        '
        Me.BtnRefreshLive.ColorMap = System.Drawing.Color.Black
        Me.BtnRefreshLive.Image = CType(resources.GetObject(StringTable.GetString(6430)), System.Drawing.Image)
        Me.BtnRefreshLive.UniqueName = StringTable.GetString(5886)
        '
        'HeaderButton3
        '
        Me.ButtonSpecHeaderGroup3.ColorMap = System.Drawing.Color.Black
        Me.ButtonSpecHeaderGroup3.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowDown
        Me.ButtonSpecHeaderGroup3.UniqueName = StringTable.GetString(5954)
        '
        'LstLive
        '
        Me.LstLive.ContextMenuStrip = Me.ContextLive
        Me.LstLive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstLive.ItemStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Cluster
        Me.LstLive.Location = New System.Drawing.Point(5, 5)
        Me.LstLive.Name = "LstLive"
        Me.LstLive.Size = New System.Drawing.Size(238, 155)
        Me.LstLive.TabIndex = 1
        '
        'LiveContextMenu
        '
        Me.ContextLive.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.ContextLive.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIPlay})
        Me.ContextLive.Name = "ContextChannels"
        Me.ContextLive.Size = New System.Drawing.Size(97, 26)
        '
        'TSMIPlay
        '
        Me.TSMIPlay.AutoToolTip = True
        Me.TSMIPlay.Image = CType(resources.GetObject(StringTable.GetString(6492)), System.Drawing.Image)
        Me.TSMIPlay.Name = "TSMIPlay"
        Me.TSMIPlay.Size = New System.Drawing.Size(96, 22)
        Me.TSMIPlay.Text = StringTable.GetString(6120)
        '
        'kryptonSplitContainerVertical
        '
        Me.kryptonSplitContainerVertical.Cursor = System.Windows.Forms.Cursors.Default
        Me.kryptonSplitContainerVertical.Dock = System.Windows.Forms.DockStyle.Fill
        Me.kryptonSplitContainerVertical.Location = New System.Drawing.Point(0, 0)
        Me.kryptonSplitContainerVertical.Name = "kryptonSplitContainerVertical"
        Me.kryptonSplitContainerVertical.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.kryptonSplitContainerVertical.Panel1.Controls.Add(Me.kryptonHeaderGroupRightTop)
        Me.kryptonSplitContainerVertical.Panel1MinSize = 275
        Me.kryptonSplitContainerVertical.Panel2.Controls.Add(Me.kryptonHeaderGroupRightBottom)
        Me.kryptonSplitContainerVertical.Panel2MinSize = 270
        Me.kryptonSplitContainerVertical.SeparatorStyle = ComponentFactory.Krypton.Toolkit.SeparatorStyle.HighInternalProfile
        Me.kryptonSplitContainerVertical.Size = New System.Drawing.Size(726, 614)
        Me.kryptonSplitContainerVertical.SplitterDistance = 336
        Me.kryptonSplitContainerVertical.SplitterWidth = 8
        Me.kryptonSplitContainerVertical.StateCommon.Back.Color1 = System.Drawing.Color.White
        Me.kryptonSplitContainerVertical.StateCommon.Back.Color2 = System.Drawing.Color.White
        Me.kryptonSplitContainerVertical.StateCommon.Separator.Back.Color1 = System.Drawing.Color.White
        Me.kryptonSplitContainerVertical.StateCommon.Separator.Back.Color2 = System.Drawing.Color.White
        Me.kryptonSplitContainerVertical.TabIndex = 0
        '
        'kryptonHeaderGroupRightTop
        '
        Me.kryptonHeaderGroupRightTop.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.BtnFavAdd, Me.BtnFullScreen, Me.BtnReplay, Me.BtnClose})
        Me.kryptonHeaderGroupRightTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.kryptonHeaderGroupRightTop.HeaderVisibleSecondary = False
        Me.kryptonHeaderGroupRightTop.Location = New System.Drawing.Point(0, 0)
        Me.kryptonHeaderGroupRightTop.Name = StringTable.GetString(6606)
        Me.kryptonHeaderGroupRightTop.Panel.Controls.Add(Me.PanelControls)
        Me.kryptonHeaderGroupRightTop.Panel.Padding = New System.Windows.Forms.Padding(5)
        Me.kryptonHeaderGroupRightTop.Size = New System.Drawing.Size(726, 336)
        Me.kryptonHeaderGroupRightTop.StateCommon.Back.Color1 = System.Drawing.Color.White
        Me.kryptonHeaderGroupRightTop.StateCommon.Back.Color2 = System.Drawing.Color.White
        Me.kryptonHeaderGroupRightTop.StateCommon.HeaderPrimary.Back.Color1 = System.Drawing.Color.White
        Me.kryptonHeaderGroupRightTop.StateCommon.HeaderPrimary.Back.Color2 = System.Drawing.Color.White
        Me.kryptonHeaderGroupRightTop.StateCommon.HeaderPrimary.Content.ShortText.Color1 = System.Drawing.Color.Black
        Me.kryptonHeaderGroupRightTop.StateCommon.HeaderPrimary.Content.ShortText.Color2 = System.Drawing.Color.Black
        Me.kryptonHeaderGroupRightTop.TabIndex = 0
        Me.kryptonHeaderGroupRightTop.ValuesPrimary.Heading = StringTable.GetString(6662)
        Me.kryptonHeaderGroupRightTop.ValuesPrimary.Image = Nothing
        Me.kryptonHeaderGroupRightTop.ValuesSecondary.Heading = ""
        '
        'SpecHeaderGroupSecondary
        '
        Me.BtnFavAdd.Checked = ComponentFactory.Krypton.Toolkit.ButtonCheckState.Unchecked
        Me.BtnFavAdd.ColorMap = System.Drawing.Color.Black
        Me.BtnFavAdd.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me.BtnFavAdd.Image = CType(resources.GetObject(StringTable.GetString(6690)), System.Drawing.Image)
        Me.BtnFavAdd.ImageStates.ImageCheckedNormal = CType(resources.GetObject(StringTable.GetString(6724)), System.Drawing.Image)
        Me.BtnFavAdd.UniqueName = StringTable.GetString(6808)
        '
        'ButtonSpecGroup
        '
        Me.BtnFullScreen.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me.BtnFullScreen.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.WorkspaceRestore
        Me.BtnFullScreen.UniqueName = StringTable.GetString(6876)
        '
        'BtnReplay
        '
        Me.BtnReplay.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me.BtnReplay.Image = CType(resources.GetObject(StringTable.GetString(6944)), System.Drawing.Image)
        Me.BtnReplay.UniqueName = StringTable.GetString(6978)
        '
        'BtnClose
        '
        Me.BtnClose.ColorMap = System.Drawing.Color.Black
        Me.BtnClose.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me.BtnClose.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.Close
        Me.BtnClose.UniqueName = StringTable.GetString(7046)
        '
        'PanelControls
        '
        Me.PanelControls.BackColor = System.Drawing.Color.White
        Me.PanelControls.Controls.Add(Me.SoundTrack)
        Me.PanelControls.Controls.Add(Me.PicMute)
        Me.PanelControls.Controls.Add(Me.PicFullScreen)
        Me.PanelControls.Controls.Add(Me.PicPlayPause)
        Me.PanelControls.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControls.Location = New System.Drawing.Point(5, 264)
        Me.PanelControls.Name = "PanelControls"
        Me.PanelControls.Size = New System.Drawing.Size(714, 37)
        Me.PanelControls.TabIndex = 0
        Me.PanelControls.Visible = False
        '
        'SoundTrack
        '
        Me.SoundTrack.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.SoundTrack.BackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.SoundTrack.DrawBackground = True
        Me.SoundTrack.LargeChange = 10
        Me.SoundTrack.Location = New System.Drawing.Point(49, 11)
        Me.SoundTrack.Maximum = 200
        Me.SoundTrack.Name = StringTable.GetString(7144)
        Me.SoundTrack.Size = New System.Drawing.Size(94, 15)
        Me.SoundTrack.StateNormal.Track.Color1 = System.Drawing.Color.Black
        Me.SoundTrack.StateNormal.Track.Color2 = System.Drawing.Color.Black
        Me.SoundTrack.StateNormal.Track.Color3 = System.Drawing.Color.Black
        Me.SoundTrack.StateNormal.Track.Color4 = System.Drawing.Color.Black
        Me.SoundTrack.StateNormal.Track.Color5 = System.Drawing.Color.Black
        Me.SoundTrack.TabIndex = 1
        Me.SoundTrack.TickStyle = System.Windows.Forms.TickStyle.None
        Me.SoundTrack.TrackBarSize = ComponentFactory.Krypton.Toolkit.PaletteTrackBarSize.Small
        Me.SoundTrack.Value = 100
        '
        'PicMute
        '
        Me.PicMute.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.PicMute.Image = CType(resources.GetObject("PicMute.Image"), System.Drawing.Image)
        Me.PicMute.Location = New System.Drawing.Point(19, 7)
        Me.PicMute.Name = "PicMute"
        Me.PicMute.Size = New System.Drawing.Size(24, 24)
        Me.PicMute.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicMute.TabIndex = 3
        Me.PicMute.TabStop = False
        '
        'PicFullScreen
        '
        Me.PicFullScreen.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.PicFullScreen.Image = CType(resources.GetObject(StringTable.GetString(7216)), System.Drawing.Image)
        Me.PicFullScreen.Location = New System.Drawing.Point(672, 7)
        Me.PicFullScreen.Name = StringTable.GetString(7258)
        Me.PicFullScreen.Size = New System.Drawing.Size(24, 24)
        Me.PicFullScreen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFullScreen.TabIndex = 2
        Me.PicFullScreen.TabStop = False
        '
        'PicPlayPause
        '
        Me.PicPlayPause.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
        Me.PicPlayPause.Image = CType(resources.GetObject(StringTable.GetString(7288)), System.Drawing.Image)
        Me.PicPlayPause.Location = New System.Drawing.Point(345, 7)
        Me.PicPlayPause.Name = StringTable.GetString(7328)
        Me.PicPlayPause.Size = New System.Drawing.Size(24, 24)
        Me.PicPlayPause.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPlayPause.TabIndex = 1
        Me.PicPlayPause.TabStop = False
        '
        'kryptonHeaderGroupRightBottom
        '
        Me.kryptonHeaderGroupRightBottom.AllowButtonSpecToolTips = True
        Me.kryptonHeaderGroupRightBottom.AutoCollapseArrow = False
        Me.kryptonHeaderGroupRightBottom.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.buttonSpecUpDown})
        Me.kryptonHeaderGroupRightBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.kryptonHeaderGroupRightBottom.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.kryptonHeaderGroupRightBottom.HeaderVisibleSecondary = False
        Me.kryptonHeaderGroupRightBottom.Location = New System.Drawing.Point(0, 0)
        Me.kryptonHeaderGroupRightBottom.Name = "kryptonHeaderGroupRightBottom"
        Me.kryptonHeaderGroupRightBottom.Panel.Controls.Add(Me.TabControl1)
        Me.kryptonHeaderGroupRightBottom.Panel.Padding = New System.Windows.Forms.Padding(5)
        Me.kryptonHeaderGroupRightBottom.Size = New System.Drawing.Size(726, 270)
        Me.kryptonHeaderGroupRightBottom.StateCommon.HeaderPrimary.Back.Color1 = System.Drawing.Color.White
        Me.kryptonHeaderGroupRightBottom.StateCommon.HeaderPrimary.Back.Color2 = System.Drawing.Color.White
        Me.kryptonHeaderGroupRightBottom.StateCommon.HeaderPrimary.Content.ShortText.Color1 = System.Drawing.Color.Black
        Me.kryptonHeaderGroupRightBottom.StateCommon.HeaderPrimary.Content.ShortText.Color2 = System.Drawing.Color.Black
        Me.kryptonHeaderGroupRightBottom.TabIndex = 0
        Me.kryptonHeaderGroupRightBottom.ValuesPrimary.Heading = StringTable.GetString(7418)
        Me.kryptonHeaderGroupRightBottom.ValuesPrimary.Image = Nothing
        '
        'SpecHeaderGroup
        '
        Me.buttonSpecUpDown.ColorMap = System.Drawing.Color.Black
        Me.buttonSpecUpDown.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowDown
        Me.buttonSpecUpDown.UniqueName = StringTable.GetString(7430)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabGlobalChat)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(5, 5)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = StringTable.GetString(4436)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ShowToolTips = True
        Me.TabControl1.Size = New System.Drawing.Size(714, 235)
        Me.TabControl1.TabIndex = 0
        '
        'TabGlobalChat
        '
        Me.TabGlobalChat.Location = New System.Drawing.Point(4, 22)
        Me.TabGlobalChat.Name = StringTable.GetString(4462)
        Me.TabGlobalChat.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGlobalChat.Size = New System.Drawing.Size(706, 209)
        Me.TabGlobalChat.TabIndex = 0
        Me.TabGlobalChat.Text = "TabGlobalChat"
        Me.TabGlobalChat.UseVisualStyleBackColor = True
        '
        'KryptonManager
        '
        Me.KryptonManager.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.ProfessionalSystem
        '
        'SpecAny
        '
        Me.BtnPin.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.PinHorizontal
        Me.BtnPin.UniqueName = StringTable.GetString(7498)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsFile, Me.TsTasks, Me.TsOption, Me.TsView, Me.TsFavorites, Me.TsHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 5
        '
        'TsFile
        '
        Me.TsFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsOpen, Me.TsCreateList, Me.TsExit})
        Me.TsFile.Image = CType(resources.GetObject(StringTable.GetString(7590)), System.Drawing.Image)
        Me.TsFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsFile.Name = "TsFile"
        Me.TsFile.ShowDropDownArrow = False
        Me.TsFile.Size = New System.Drawing.Size(29, 22)
        Me.TsFile.Text = StringTable.GetString(7634)
        '
        'TsOpen
        '
        Me.TsOpen.AutoToolTip = True
        Me.TsOpen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsOpenLocalFile, Me.TsOpenURL})
        Me.TsOpen.Image = CType(resources.GetObject(StringTable.GetString(7646)), System.Drawing.Image)
        Me.TsOpen.Name = StringTable.GetString(7674)
        Me.TsOpen.Size = New System.Drawing.Size(171, 22)
        Me.TsOpen.Text = StringTable.GetString(7690)
        '
        'TsOpenLocalFile
        '
        Me.TsOpenLocalFile.AutoToolTip = True
        Me.TsOpenLocalFile.Name = "TsOpenLocalFile"
        Me.TsOpenLocalFile.Size = New System.Drawing.Size(126, 22)
        Me.TsOpenLocalFile.Text = StringTable.GetString(7764)
        '
        'TsOpenURL
        '
        Me.TsOpenURL.AutoToolTip = True
        Me.TsOpenURL.Name = StringTable.GetString(7786)
        Me.TsOpenURL.Size = New System.Drawing.Size(126, 22)
        Me.TsOpenURL.Text = StringTable.GetString(7808)
        '
        'TsCreateList
        '
        Me.TsCreateList.AutoToolTip = True
        Me.TsCreateList.Image = CType(resources.GetObject("TsCreateList.Image"), System.Drawing.Image)
        Me.TsCreateList.Name = StringTable.GetString(7868)
        Me.TsCreateList.Size = New System.Drawing.Size(171, 22)
        Me.TsCreateList.Text = StringTable.GetString(7896)
        '
        'TsExit
        '
        Me.TsExit.AutoToolTip = True
        Me.TsExit.Image = CType(resources.GetObject(StringTable.GetString(7922)), System.Drawing.Image)
        Me.TsExit.Name = "TsExit"
        Me.TsExit.Size = New System.Drawing.Size(171, 22)
        Me.TsExit.Text = StringTable.GetString(7966)
        '
        'TsTasks
        '
        Me.TsTasks.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsTasks.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsPlay, Me.FileSeparator1, Me.TsFav})
        Me.TsTasks.Image = CType(resources.GetObject(StringTable.GetString(7978)), System.Drawing.Image)
        Me.TsTasks.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsTasks.Name = "TsTasks"
        Me.TsTasks.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.TsTasks.ShowDropDownArrow = False
        Me.TsTasks.Size = New System.Drawing.Size(49, 22)
        Me.TsTasks.Text = StringTable.GetString(8026)
        '
        'TsPlay
        '
        Me.TsPlay.AutoToolTip = True
        Me.TsPlay.Image = CType(resources.GetObject(StringTable.GetString(8040)), System.Drawing.Image)
        Me.TsPlay.Name = StringTable.GetString(8068)
        Me.TsPlay.Size = New System.Drawing.Size(158, 22)
        Me.TsPlay.Text = StringTable.GetString(6120)
        '
        'FileSeparator1
        '
        Me.FileSeparator1.Name = StringTable.GetString(8084)
        Me.FileSeparator1.Size = New System.Drawing.Size(155, 6)
        '
        'TsFav
        '
        Me.TsFav.AutoToolTip = True
        Me.TsFav.Image = CType(resources.GetObject(StringTable.GetString(8116)), System.Drawing.Image)
        Me.TsFav.Name = StringTable.GetString(8142)
        Me.TsFav.Size = New System.Drawing.Size(158, 22)
        Me.TsFav.Text = StringTable.GetString(6176)
        '
        'TsOption
        '
        Me.TsOption.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsOption.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsLoadChannels, Me.TsLoadChat, Me.Separator1, Me.TsCheckUpdates, Me.Separator2, Me.TsWhenClose})
        Me.TsOption.Image = CType(resources.GetObject("TsOption.Image"), System.Drawing.Image)
        Me.TsOption.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsOption.Name = StringTable.GetString(8188)
        Me.TsOption.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.TsOption.ShowDropDownArrow = False
        Me.TsOption.Size = New System.Drawing.Size(63, 22)
        Me.TsOption.Text = "Option"
        '
        'TsLoadChannels
        '
        Me.TsLoadChannels.AutoToolTip = True
        Me.TsLoadChannels.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsLoadChannelsTrue, Me.TsLoadChannelsFalse})
        Me.TsLoadChannels.Image = CType(resources.GetObject(StringTable.GetString(8226)), System.Drawing.Image)
        Me.TsLoadChannels.Name = StringTable.GetString(8270)
        Me.TsLoadChannels.Size = New System.Drawing.Size(207, 22)
        Me.TsLoadChannels.Text = "Load channels"
        '
        'TsLoadChannelsTrue
        '
        Me.TsLoadChannelsTrue.AutoToolTip = True
        Me.TsLoadChannelsTrue.Checked = True
        Me.TsLoadChannelsTrue.CheckOnClick = True
        Me.TsLoadChannelsTrue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TsLoadChannelsTrue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsLoadChannelsTrue.Name = StringTable.GetString(8354)
        Me.TsLoadChannelsTrue.Size = New System.Drawing.Size(112, 22)
        Me.TsLoadChannelsTrue.Text = "True"
        '
        'TsLoadChannelsFalse
        '
        Me.TsLoadChannelsFalse.AutoToolTip = True
        Me.TsLoadChannelsFalse.CheckOnClick = True
        Me.TsLoadChannelsFalse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsLoadChannelsFalse.Name = StringTable.GetString(8410)
        Me.TsLoadChannelsFalse.Size = New System.Drawing.Size(112, 22)
        Me.TsLoadChannelsFalse.Text = "False"
        '
        'TsLoadChat
        '
        Me.TsLoadChat.AutoToolTip = True
        Me.TsLoadChat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsLoadChatTrue, Me.TsLoadChatFalse})
        Me.TsLoadChat.Image = CType(resources.GetObject("TsLoadChat.Image"), System.Drawing.Image)
        Me.TsLoadChat.Name = StringTable.GetString(8506)
        Me.TsLoadChat.Size = New System.Drawing.Size(207, 22)
        Me.TsLoadChat.Text = StringTable.GetString(8530)
        '
        'TsLoadChatTrue
        '
        Me.TsLoadChatTrue.AutoToolTip = True
        Me.TsLoadChatTrue.Checked = True
        Me.TsLoadChatTrue.CheckOnClick = True
        Me.TsLoadChatTrue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TsLoadChatTrue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsLoadChatTrue.Name = StringTable.GetString(8574)
        Me.TsLoadChatTrue.Size = New System.Drawing.Size(112, 22)
        Me.TsLoadChatTrue.Text = "True"
        '
        'TsLoadChatFalse
        '
        Me.TsLoadChatFalse.AutoToolTip = True
        Me.TsLoadChatFalse.CheckOnClick = True
        Me.TsLoadChatFalse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsLoadChatFalse.Name = "TsLoadChatFalse"
        Me.TsLoadChatFalse.Size = New System.Drawing.Size(112, 22)
        Me.TsLoadChatFalse.Text = "False"
        '
        'Separator1
        '
        Me.Separator1.Name = StringTable.GetString(8640)
        Me.Separator1.Size = New System.Drawing.Size(204, 6)
        '
        'TsCheckUpdates
        '
        Me.TsCheckUpdates.AutoToolTip = True
        Me.TsCheckUpdates.Image = CType(resources.GetObject(StringTable.GetString(8664)), System.Drawing.Image)
        Me.TsCheckUpdates.Name = "TsCheckUpdates"
        Me.TsCheckUpdates.Size = New System.Drawing.Size(207, 22)
        Me.TsCheckUpdates.Text = StringTable.GetString(8740)
        '
        'Separator2
        '
        Me.Separator2.Name = StringTable.GetString(8786)
        Me.Separator2.Size = New System.Drawing.Size(204, 6)
        '
        'TsWhenClose
        '
        Me.TsWhenClose.AutoToolTip = True
        Me.TsWhenClose.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsTry, Me.TsClose})
        Me.TsWhenClose.Image = CType(resources.GetObject(StringTable.GetString(8810)), System.Drawing.Image)
        Me.TsWhenClose.Name = StringTable.GetString(8848)
        Me.TsWhenClose.Size = New System.Drawing.Size(207, 22)
        Me.TsWhenClose.Text = StringTable.GetString(8874)
        '
        'TsTry
        '
        Me.TsTry.AutoToolTip = True
        Me.TsTry.Checked = True
        Me.TsTry.CheckOnClick = True
        Me.TsTry.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TsTry.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsTry.Name = StringTable.GetString(8902)
        Me.TsTry.Size = New System.Drawing.Size(175, 22)
        Me.TsTry.Text = StringTable.GetString(8916)
        '
        'TsClose
        '
        Me.TsClose.AutoToolTip = True
        Me.TsClose.CheckOnClick = True
        Me.TsClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsClose.Name = StringTable.GetString(8956)
        Me.TsClose.Size = New System.Drawing.Size(175, 22)
        Me.TsClose.Text = StringTable.GetString(7966)
        '
        'TsView
        '
        Me.TsView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsPlayerNewWindows, Me.TsChatNewWindows, Me.ViewSeparator1, Me.TsHChannels, Me.TsHChat, Me.ViewSeparator2, Me.TsSortChannels, Me.TsSearch, Me.ViewSeparator3, Me.TsThemes, Me.ViewSeparator4, Me.TsLanguage, Me.ViewSeparator5, Me.TsAlwaysOnTop})
        Me.TsView.Image = CType(resources.GetObject(StringTable.GetString(8974)), System.Drawing.Image)
        Me.TsView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsView.Name = StringTable.GetString(9002)
        Me.TsView.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.TsView.ShowDropDownArrow = False
        Me.TsView.Size = New System.Drawing.Size(46, 22)
        Me.TsView.Text = StringTable.GetString(9018)
        '
        'TsPlayerNewWindows
        '
        Me.TsPlayerNewWindows.AutoToolTip = True
        Me.TsPlayerNewWindows.CheckOnClick = True
        Me.TsPlayerNewWindows.Name = "TsPlayerNewWindows"
        Me.TsPlayerNewWindows.Size = New System.Drawing.Size(226, 22)
        Me.TsPlayerNewWindows.Text = StringTable.GetString(9070)
        '
        'TsChatNewWindows
        '
        Me.TsChatNewWindows.AutoToolTip = True
        Me.TsChatNewWindows.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsChatNewWindows.Name = "ChatNewWindows"
        Me.TsChatNewWindows.Size = New System.Drawing.Size(226, 22)
        Me.TsChatNewWindows.Text = "Chat new windows"
        '
        'ViewSeparator1
        '
        Me.ViewSeparator1.Name = "ViewSeparator1"
        Me.ViewSeparator1.Size = New System.Drawing.Size(223, 6)
        '
        'TsHChannels
        '
        Me.TsHChannels.AutoToolTip = True
        Me.TsHChannels.Name = "TsHChannels"
        Me.TsHChannels.Size = New System.Drawing.Size(226, 22)
        Me.TsHChannels.Text = "Channels"
        '
        'TsHChat
        '
        Me.TsHChat.AutoToolTip = True
        Me.TsHChat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsHChat.Name = "TsHChat"
        Me.TsHChat.Size = New System.Drawing.Size(226, 22)
        Me.TsHChat.Text = StringTable.GetString(9320)
        '
        'ViewSeparator2
        '
        Me.ViewSeparator2.Name = StringTable.GetString(9342)
        Me.ViewSeparator2.Size = New System.Drawing.Size(223, 6)
        '
        'TsSortChannels
        '
        Me.TsSortChannels.AutoToolTip = True
        Me.TsSortChannels.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsSortByName})
        Me.TsSortChannels.Image = CType(resources.GetObject("TsSortChannels.Image"), System.Drawing.Image)
        Me.TsSortChannels.Name = StringTable.GetString(9418)
        Me.TsSortChannels.Size = New System.Drawing.Size(226, 22)
        Me.TsSortChannels.Text = "Sort channels"
        '
        'TsSortByName
        '
        Me.TsSortByName.AutoToolTip = True
        Me.TsSortByName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsSortByName.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsSortByNameAZ, Me.TsSortByNameZA})
        Me.TsSortByName.Name = StringTable.GetString(9480)
        Me.TsSortByName.Size = New System.Drawing.Size(122, 22)
        Me.TsSortByName.Text = StringTable.GetString(9508)
        '
        'TsSortByNameAZ
        '
        Me.TsSortByNameAZ.AutoToolTip = True
        Me.TsSortByNameAZ.CheckOnClick = True
        Me.TsSortByNameAZ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsSortByNameAZ.Name = StringTable.GetString(9526)
        Me.TsSortByNameAZ.Size = New System.Drawing.Size(103, 22)
        Me.TsSortByNameAZ.Text = StringTable.GetString(9558)
        '
        'TsSortByNameZA
        '
        Me.TsSortByNameZA.AutoToolTip = True
        Me.TsSortByNameZA.CheckOnClick = True
        Me.TsSortByNameZA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsSortByNameZA.Name = StringTable.GetString(9572)
        Me.TsSortByNameZA.Size = New System.Drawing.Size(103, 22)
        Me.TsSortByNameZA.Text = "ZA"
        '
        'TsSearch
        '
        Me.TsSearch.AutoToolTip = True
        Me.TsSearch.Image = CType(resources.GetObject("TsSearch.Image"), System.Drawing.Image)
        Me.TsSearch.Name = StringTable.GetString(9650)
        Me.TsSearch.Size = New System.Drawing.Size(226, 22)
        Me.TsSearch.Text = StringTable.GetString(9670)
        '
        'ViewSeparator3
        '
        Me.ViewSeparator3.Name = "ViewSeparator3"
        Me.ViewSeparator3.Size = New System.Drawing.Size(223, 6)
        '
        'TsThemes
        '
        Me.TsThemes.AutoToolTip = True
        Me.TsThemes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsThemeDefault, Me.TsThemeBlack, Me.TsThemeSilver, Me.TsThemeBlue, Me.TsThemeCustom})
        Me.TsThemes.Image = CType(resources.GetObject(StringTable.GetString(9734)), System.Drawing.Image)
        Me.TsThemes.Name = "TsThemes"
        Me.TsThemes.Size = New System.Drawing.Size(226, 22)
        Me.TsThemes.Text = StringTable.GetString(9786)
        '
        'TsThemeDefault
        '
        Me.TsThemeDefault.AutoToolTip = True
        Me.TsThemeDefault.Checked = True
        Me.TsThemeDefault.CheckOnClick = True
        Me.TsThemeDefault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TsThemeDefault.Name = StringTable.GetString(9802)
        Me.TsThemeDefault.Size = New System.Drawing.Size(148, 22)
        Me.TsThemeDefault.Text = StringTable.GetString(9834)
        '
        'TsThemeBlack
        '
        Me.TsThemeBlack.AutoToolTip = True
        Me.TsThemeBlack.CheckOnClick = True
        Me.TsThemeBlack.Name = StringTable.GetString(9852)
        Me.TsThemeBlack.Size = New System.Drawing.Size(148, 22)
        Me.TsThemeBlack.Text = StringTable.GetString(9880)
        '
        'TsThemeSilver
        '
        Me.TsThemeSilver.AutoToolTip = True
        Me.TsThemeSilver.CheckOnClick = True
        Me.TsThemeSilver.Name = StringTable.GetString(9894)
        Me.TsThemeSilver.Size = New System.Drawing.Size(148, 22)
        Me.TsThemeSilver.Text = "Silver"
        '
        'TsThemeBlue
        '
        Me.TsThemeBlue.AutoToolTip = True
        Me.TsThemeBlue.CheckOnClick = True
        Me.TsThemeBlue.Name = "TsThemeBlue"
        Me.TsThemeBlue.Size = New System.Drawing.Size(148, 22)
        Me.TsThemeBlue.Text = "Blue"
        '
        'TsThemeCustom
        '
        Me.TsThemeCustom.AutoToolTip = True
        Me.TsThemeCustom.Name = StringTable.GetString(9978)
        Me.TsThemeCustom.Size = New System.Drawing.Size(148, 22)
        Me.TsThemeCustom.Text = StringTable.GetString(10008)
        '
        'ViewSeparator4
        '
        Me.ViewSeparator4.Name = "ViewSeparator4"
        Me.ViewSeparator4.Size = New System.Drawing.Size(223, 6)
        '
        'TsLanguage
        '
        Me.TsLanguage.AutoToolTip = True
        Me.TsLanguage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishMenuItem})
        Me.TsLanguage.Image = CType(resources.GetObject("TsLanguage.Image"), System.Drawing.Image)
        Me.TsLanguage.Name = "TsLanguage"
        Me.TsLanguage.Size = New System.Drawing.Size(226, 22)
        Me.TsLanguage.Text = StringTable.GetString(10128)
        '
        'EnglishMenuItem
        '
        Me.EnglishMenuItem.AutoToolTip = True
        Me.EnglishMenuItem.Checked = True
        Me.EnglishMenuItem.CheckOnClick = True
        Me.EnglishMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnglishMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.EnglishMenuItem.Name = "TsEN"
        Me.EnglishMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.EnglishMenuItem.Tag = ""
        Me.EnglishMenuItem.Text = "English"
        '
        'ViewSeparator5
        '
        Me.ViewSeparator5.Name = StringTable.GetString(10160)
        Me.ViewSeparator5.Size = New System.Drawing.Size(223, 6)
        '
        'TsAlwaysOnTop
        '
        Me.TsAlwaysOnTop.AutoToolTip = True
        Me.TsAlwaysOnTop.CheckOnClick = True
        Me.TsAlwaysOnTop.Image = CType(resources.GetObject("TsAlwaysOnTop.Image"), System.Drawing.Image)
        Me.TsAlwaysOnTop.Name = StringTable.GetString(10234)
        Me.TsAlwaysOnTop.Size = New System.Drawing.Size(226, 22)
        Me.TsAlwaysOnTop.Text = StringTable.GetString(10264)
        '
        'TsFavorites
        '
        Me.TsFavorites.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsFavorites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsEditFavorites})
        Me.TsFavorites.Image = CType(resources.GetObject("TsFavorites.Image"), System.Drawing.Image)
        Me.TsFavorites.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsFavorites.Name = "TsFavorites"
        Me.TsFavorites.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.TsFavorites.ShowDropDownArrow = False
        Me.TsFavorites.Size = New System.Drawing.Size(68, 22)
        Me.TsFavorites.Text = StringTable.GetString(10358)
        '
        'TsEditFavorites
        '
        Me.TsEditFavorites.AutoToolTip = True
        Me.TsEditFavorites.Image = CType(resources.GetObject(StringTable.GetString(10380)), System.Drawing.Image)
        Me.TsEditFavorites.Name = StringTable.GetString(10426)
        Me.TsEditFavorites.Size = New System.Drawing.Size(112, 22)
        Me.TsEditFavorites.Text = StringTable.GetString(10460)
        '
        'TsHelp
        '
        Me.TsHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsHomePage, Me.TsContact, Me.HelpSeparator1, Me.TsSupport, Me.HelpSeparator2, Me.TsAbout})
        Me.TsHelp.Image = CType(resources.GetObject("TsHelp.Image"), System.Drawing.Image)
        Me.TsHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsHelp.Name = StringTable.GetString(10510)
        Me.TsHelp.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.TsHelp.ShowDropDownArrow = False
        Me.TsHelp.Size = New System.Drawing.Size(46, 22)
        Me.TsHelp.Text = "Help && Ask Question"
        '
        'TsHomePage
        '
        Me.TsHomePage.AutoToolTip = True
        Me.TsHomePage.Image = CType(resources.GetObject("TsHomePage.Image"), System.Drawing.Image)
        Me.TsHomePage.Name = StringTable.GetString(10574)
        Me.TsHomePage.Size = New System.Drawing.Size(136, 22)
        Me.TsHomePage.Text = StringTable.GetString(10598)
        '
        'TsContact
        '
        Me.TsContact.AutoToolTip = True
        Me.TsContact.Image = CType(resources.GetObject("TsContact.Image"), System.Drawing.Image)
        Me.TsContact.Name = StringTable.GetString(10654)
        Me.TsContact.Size = New System.Drawing.Size(136, 22)
        Me.TsContact.Text = StringTable.GetString(1844)
        '
        'HelpSeparator1
        '
        Me.HelpSeparator1.Name = StringTable.GetString(10676)
        Me.HelpSeparator1.Size = New System.Drawing.Size(133, 6)
        '
        'TsSupport
        '
        Me.TsSupport.AutoToolTip = True
        Me.TsSupport.Image = CType(resources.GetObject(StringTable.GetString(10708)), System.Drawing.Image)
        Me.TsSupport.Name = StringTable.GetString(10742)
        Me.TsSupport.Size = New System.Drawing.Size(136, 22)
        Me.TsSupport.Text = "Support && Home Page"
        '
        'HelpSeparator2
        '
        Me.HelpSeparator2.Name = StringTable.GetString(10782)
        Me.HelpSeparator2.Size = New System.Drawing.Size(133, 6)
        '
        'TsAbout
        '
        Me.TsAbout.AutoToolTip = True
        Me.TsAbout.Image = CType(resources.GetObject(StringTable.GetString(10814)), System.Drawing.Image)
        Me.TsAbout.Name = "TsAbout"
        Me.TsAbout.Size = New System.Drawing.Size(136, 22)
        Me.TsAbout.Text = "About"
        '
        'LoadWorker
        '
        Me.BacUpdate.WorkerSupportsCancellation = True
        '
        'BackupWorker
        '
        Me.BgwXml.WorkerSupportsCancellation = True
        '
        'ContextHeading
        '
        Me.KryptonContextMenuHeading1.ExtraText = ""
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgLoad, Me.TSEmpty, Me.FacebookLabel, Me.LblTwitter, Me.GooglePlusLabel, Me.YouTubeLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 639)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 6
        '
        'ProgLoad
        '
        Me.ProgLoad.Margin = New System.Windows.Forms.Padding(1, 3, 100, 3)
        Me.ProgLoad.MarqueeAnimationSpeed = 35
        Me.ProgLoad.Name = "ProgLoad"
        Me.ProgLoad.Size = New System.Drawing.Size(100, 16)
        Me.ProgLoad.Step = 100
        Me.ProgLoad.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgLoad.ToolTipText = StringTable.GetString(10924)
        Me.ProgLoad.Visible = False
        '
        'TSEmpty
        '
        Me.TSEmpty.Name = StringTable.GetString(10948)
        Me.TSEmpty.Size = New System.Drawing.Size(893, 17)
        Me.TSEmpty.Spring = True
        Me.TSEmpty.Tag = ""
        '
        'FacebookLabel
        '
        Me.FacebookLabel.Image = CType(resources.GetObject(StringTable.GetString(10966)), System.Drawing.Image)
        Me.FacebookLabel.IsLink = True
        Me.FacebookLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.FacebookLabel.Name = StringTable.GetString(10992)
        Me.FacebookLabel.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.FacebookLabel.Size = New System.Drawing.Size(19, 17)
        '
        'LblTwitter
        '
        Me.LblTwitter.Image = CType(resources.GetObject(StringTable.GetString(11006)), System.Drawing.Image)
        Me.LblTwitter.IsLink = True
        Me.LblTwitter.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LblTwitter.Name = "LblTwitter"
        Me.LblTwitter.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.LblTwitter.Size = New System.Drawing.Size(19, 17)
        '
        'GooglePlusLabel
        '
        Me.GooglePlusLabel.Image = CType(resources.GetObject(StringTable.GetString(11066)), System.Drawing.Image)
        Me.GooglePlusLabel.IsLink = True
        Me.GooglePlusLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.GooglePlusLabel.Name = StringTable.GetString(11092)
        Me.GooglePlusLabel.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.GooglePlusLabel.Size = New System.Drawing.Size(19, 17)
        '
        'YouTubeLabel
        '
        Me.YouTubeLabel.Image = CType(resources.GetObject(StringTable.GetString(11106)), System.Drawing.Image)
        Me.YouTubeLabel.IsLink = True
        Me.YouTubeLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.YouTubeLabel.Name = "LblYT"
        Me.YouTubeLabel.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.YouTubeLabel.Size = New System.Drawing.Size(19, 17)
        '
        'TrayIcon
        '
        Me.SysTry.ContextMenuStrip = Me.ContextSysTry
        Me.SysTry.Icon = CType(resources.GetObject(StringTable.GetString(11146)), System.Drawing.Icon)
        Me.SysTry.Text = StringTable.GetString(2870)
        Me.SysTry.Visible = True
        '
        'ContextMenu
        '
        Me.ContextSysTry.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.ContextSysTry.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SysTryShow, Me.SysTryLanguage, Me.SysTryCheckUpdate, Me.SysTryLoadChannels, Me.SysTryLoadChat, Me.SysTryHelp, Me.SysTryWhenClose, Me.SysTryExit})
        Me.ContextSysTry.Name = "ContextChannels"
        Me.ContextSysTry.Size = New System.Drawing.Size(208, 180)
        '
        'SysTryShow
        '
        Me.SysTryShow.AutoToolTip = True
        Me.SysTryShow.Name = "SysTryShow"
        Me.SysTryShow.Size = New System.Drawing.Size(207, 22)
        Me.SysTryShow.Text = StringTable.GetString(11196)
        '
        'SysTryLanguage
        '
        Me.SysTryLanguage.AutoToolTip = True
        Me.SysTryLanguage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SysTryEnglish})
        Me.SysTryLanguage.Image = CType(resources.GetObject(StringTable.GetString(11214)), System.Drawing.Image)
        Me.SysTryLanguage.Name = "SysTryLanguage"
        Me.SysTryLanguage.Size = New System.Drawing.Size(207, 22)
        Me.SysTryLanguage.Text = StringTable.GetString(10128)
        '
        'SysTryEnglish
        '
        Me.SysTryEnglish.AutoToolTip = True
        Me.SysTryEnglish.Checked = True
        Me.SysTryEnglish.CheckOnClick = True
        Me.SysTryEnglish.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SysTryEnglish.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SysTryEnglish.Name = "SysTryEnglish"
        Me.SysTryEnglish.Size = New System.Drawing.Size(112, 22)
        Me.SysTryEnglish.Tag = ""
        Me.SysTryEnglish.Text = "English"
        '
        'SysTryCheckUpdate
        '
        Me.SysTryCheckUpdate.AutoToolTip = True
        Me.SysTryCheckUpdate.Image = CType(resources.GetObject(StringTable.GetString(11320)), System.Drawing.Image)
        Me.SysTryCheckUpdate.Name = StringTable.GetString(11370)
        Me.SysTryCheckUpdate.Size = New System.Drawing.Size(207, 22)
        Me.SysTryCheckUpdate.Text = StringTable.GetString(8740)
        '
        'SysTryLoadChannels
        '
        Me.SysTryLoadChannels.AutoToolTip = True
        Me.SysTryLoadChannels.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SysTryLoadChannelsTrue, Me.SysTryLoadChannelsFalse})
        Me.SysTryLoadChannels.Image = CType(resources.GetObject(StringTable.GetString(11408)), System.Drawing.Image)
        Me.SysTryLoadChannels.Name = StringTable.GetString(11460)
        Me.SysTryLoadChannels.Size = New System.Drawing.Size(207, 22)
        Me.SysTryLoadChannels.Text = "Load channels"
        '
        'SysTryLoadChannelsTrue
        '
        Me.SysTryLoadChannelsTrue.AutoToolTip = True
        Me.SysTryLoadChannelsTrue.Checked = True
        Me.SysTryLoadChannelsTrue.CheckOnClick = True
        Me.SysTryLoadChannelsTrue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SysTryLoadChannelsTrue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SysTryLoadChannelsTrue.Name = StringTable.GetString(11500)
        Me.SysTryLoadChannelsTrue.Size = New System.Drawing.Size(112, 22)
        Me.SysTryLoadChannelsTrue.Text = "True"
        '
        'SysTryLoadChannelsFalse
        '
        Me.SysTryLoadChannelsFalse.AutoToolTip = True
        Me.SysTryLoadChannelsFalse.CheckOnClick = True
        Me.SysTryLoadChannelsFalse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SysTryLoadChannelsFalse.Name = StringTable.GetString(11548)
        Me.SysTryLoadChannelsFalse.Size = New System.Drawing.Size(112, 22)
        Me.SysTryLoadChannelsFalse.Text = "False"
        '
        'SysTryLoadChat
        '
        Me.SysTryLoadChat.AutoToolTip = True
        Me.SysTryLoadChat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SysTryLoadChatTrue, Me.SysTryLoadChatFalse})
        Me.SysTryLoadChat.Image = CType(resources.GetObject(StringTable.GetString(11598)), System.Drawing.Image)
        Me.SysTryLoadChat.Name = "SysTryLoadChat"
        Me.SysTryLoadChat.Size = New System.Drawing.Size(207, 22)
        Me.SysTryLoadChat.Text = StringTable.GetString(8530)
        '
        'SysTryLoadChatTrue
        '
        Me.SysTryLoadChatTrue.AutoToolTip = True
        Me.SysTryLoadChatTrue.Checked = True
        Me.SysTryLoadChatTrue.CheckOnClick = True
        Me.SysTryLoadChatTrue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SysTryLoadChatTrue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SysTryLoadChatTrue.Name = "SysTryLoadChatTrue"
        Me.SysTryLoadChatTrue.Size = New System.Drawing.Size(112, 22)
        Me.SysTryLoadChatTrue.Text = "True"
        '
        'SysTryLoadChatFalse
        '
        Me.SysTryLoadChatFalse.AutoToolTip = True
        Me.SysTryLoadChatFalse.CheckOnClick = True
        Me.SysTryLoadChatFalse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SysTryLoadChatFalse.Name = "SysTryLoadChatFalse"
        Me.SysTryLoadChatFalse.Size = New System.Drawing.Size(112, 22)
        Me.SysTryLoadChatFalse.Text = "False"
        '
        'SysTryHelp
        '
        Me.SysTryHelp.AutoToolTip = True
        Me.SysTryHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SysTryHomePage, Me.SysTryContact, Me.SysTrySupport, Me.SysTryAbout})
        Me.SysTryHelp.Name = "SysTryHelp"
        Me.SysTryHelp.Size = New System.Drawing.Size(207, 22)
        Me.SysTryHelp.Text = "Help && Ask Question"
        '
        'SysTryHomePage
        '
        Me.SysTryHomePage.AutoToolTip = True
        Me.SysTryHomePage.Image = CType(resources.GetObject("SysTryHomePage.Image"), System.Drawing.Image)
        Me.SysTryHomePage.Name = StringTable.GetString(11824)
        Me.SysTryHomePage.Size = New System.Drawing.Size(136, 22)
        Me.SysTryHomePage.Text = StringTable.GetString(10598)
        '
        'SysTryContact
        '
        Me.SysTryContact.AutoToolTip = True
        Me.SysTryContact.Image = CType(resources.GetObject(StringTable.GetString(11856)), System.Drawing.Image)
        Me.SysTryContact.Name = StringTable.GetString(11898)
        Me.SysTryContact.Size = New System.Drawing.Size(136, 22)
        Me.SysTryContact.Text = StringTable.GetString(1844)
        '
        'SysTrySupport
        '
        Me.SysTrySupport.AutoToolTip = True
        Me.SysTrySupport.Image = CType(resources.GetObject(StringTable.GetString(11928)), System.Drawing.Image)
        Me.SysTrySupport.Name = StringTable.GetString(11970)
        Me.SysTrySupport.Size = New System.Drawing.Size(136, 22)
        Me.SysTrySupport.Text = "Support && Home Page"
        '
        'SysTryAbout
        '
        Me.SysTryAbout.AutoToolTip = True
        Me.SysTryAbout.Image = CType(resources.GetObject("SysTryAbout.Image"), System.Drawing.Image)
        Me.SysTryAbout.Name = "SysTryAbout"
        Me.SysTryAbout.Size = New System.Drawing.Size(136, 22)
        Me.SysTryAbout.Text = "About"
        '
        'SysTryWhenClose
        '
        Me.SysTryWhenClose.AutoToolTip = True
        Me.SysTryWhenClose.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SysTryToTry, Me.SysTryClose})
        Me.SysTryWhenClose.Image = CType(resources.GetObject(StringTable.GetString(12064)), System.Drawing.Image)
        Me.SysTryWhenClose.Name = StringTable.GetString(12110)
        Me.SysTryWhenClose.Size = New System.Drawing.Size(207, 22)
        Me.SysTryWhenClose.Text = StringTable.GetString(8874)
        '
        'SysTryToTry
        '
        Me.SysTryToTry.AutoToolTip = True
        Me.SysTryToTry.Checked = True
        Me.SysTryToTry.CheckOnClick = True
        Me.SysTryToTry.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SysTryToTry.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SysTryToTry.Name = StringTable.GetString(12144)
        Me.SysTryToTry.Size = New System.Drawing.Size(175, 22)
        Me.SysTryToTry.Text = StringTable.GetString(8916)
        '
        'SysTryClose
        '
        Me.SysTryClose.AutoToolTip = True
        Me.SysTryClose.CheckOnClick = True
        Me.SysTryClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SysTryClose.Name = StringTable.GetString(12170)
        Me.SysTryClose.Size = New System.Drawing.Size(175, 22)
        Me.SysTryClose.Text = StringTable.GetString(12196)
        '
        'SysTryExit
        '
        Me.SysTryExit.AutoToolTip = True
        Me.SysTryExit.Image = CType(resources.GetObject("SysTryExit.Image"), System.Drawing.Image)
        Me.SysTryExit.Name = StringTable.GetString(12246)
        Me.SysTryExit.Size = New System.Drawing.Size(207, 22)
        Me.SysTryExit.Text = StringTable.GetString(7966)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PrimaryWorker
        '
        Me.BgwList.WorkerSupportsCancellation = True
        '
        'SecondaryWorker
        '
        Me.BgwGetSettings.WorkerSupportsCancellation = True
        '
        'LiveWorker
        '
        Me.BgwLive.WorkerSupportsCancellation = True
        '
        'ImageList
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject(StringTable.GetString(12304)), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, StringTable.GetString(12352))
        Me.ImageList1.Images.SetKeyName(1, "WindowWhite_maximise_32x32.png")
        '
        'ImgControls
        '
        Me.ImgControls.ImageStream = CType(resources.GetObject(StringTable.GetString(12406)), System.Windows.Forms.ImageListStreamer)
        Me.ImgControls.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgControls.Images.SetKeyName(0, StringTable.GetString(12456))
        Me.ImgControls.Images.SetKeyName(1, StringTable.GetString(12476))
        Me.ImgControls.Images.SetKeyName(2, StringTable.GetString(12498))
        Me.ImgControls.Images.SetKeyName(3, StringTable.GetString(12518))
        Me.ImgControls.Images.SetKeyName(4, "option_black1.png")
        Me.ImgControls.Images.SetKeyName(5, "MuteColor.png")
        '
        'MainForm
        '
        Me.AllowButtonSpecToolTips = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.BtnPin})
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.kryptonSplitContainerHorizontal)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.CustomCaptionArea = New System.Drawing.Rectangle(300, 0, 343, 25)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 0)
        Me.MinimumSize = New System.Drawing.Size(750, 700)
        Me.Name = StringTable.GetString(12608)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringTable.GetString(2870)
        Me.TextExtra = ""
        CType(Me.kryptonSplitContainerHorizontal.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kryptonSplitContainerHorizontal.Panel1.ResumeLayout(False)
        CType(Me.kryptonSplitContainerHorizontal.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kryptonSplitContainerHorizontal.Panel2.ResumeLayout(False)
        CType(Me.kryptonSplitContainerHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kryptonSplitContainerHorizontal.ResumeLayout(False)
        CType(Me.KryptonSplitContainer1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonSplitContainer1.Panel1.ResumeLayout(False)
        CType(Me.KryptonSplitContainer1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonSplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.KryptonSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonSplitContainer1.ResumeLayout(False)
        CType(Me.kryptonHeaderGroupLeft.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kryptonHeaderGroupLeft.Panel.ResumeLayout(False)
        Me.kryptonHeaderGroupLeft.Panel.PerformLayout()
        CType(Me.kryptonHeaderGroupLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kryptonHeaderGroupLeft.ResumeLayout(False)
        Me.ContextChannels.ResumeLayout(False)
        CType(Me.ComboCategories, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonHeaderGroup1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonHeaderGroup1.Panel.ResumeLayout(False)
        CType(Me.KryptonHeaderGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonHeaderGroup1.ResumeLayout(False)
        Me.ContextLive.ResumeLayout(False)
        CType(Me.kryptonSplitContainerVertical.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kryptonSplitContainerVertical.Panel1.ResumeLayout(False)
        CType(Me.kryptonSplitContainerVertical.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kryptonSplitContainerVertical.Panel2.ResumeLayout(False)
        CType(Me.kryptonSplitContainerVertical, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kryptonSplitContainerVertical.ResumeLayout(False)
        CType(Me.kryptonHeaderGroupRightTop.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kryptonHeaderGroupRightTop.Panel.ResumeLayout(False)
        CType(Me.kryptonHeaderGroupRightTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kryptonHeaderGroupRightTop.ResumeLayout(False)
        Me.PanelControls.ResumeLayout(False)
        Me.PanelControls.PerformLayout()
        CType(Me.PicMute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFullScreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPlayPause, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.kryptonHeaderGroupRightBottom.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kryptonHeaderGroupRightBottom.Panel.ResumeLayout(False)
        CType(Me.kryptonHeaderGroupRightBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kryptonHeaderGroupRightBottom.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextSysTry.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
