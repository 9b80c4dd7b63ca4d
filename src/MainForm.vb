' Designer half of the main window, a Krypton form that declares its toolbar, tray, menu, dialog
' and background-worker controls along with the state fields the rest of the class works from. The
' constructor must call InitializeComponent before it creates the Gecko and WinForms browsers, the
' panels, the timer, the XML documents, the name lists and the process object, and before it sets
' the file paths and default choices. The other methods of the class then share these fields
' instead of receiving them as arguments. Dispose releases the designer container first and then
' hands off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        ' Only an explicit Dispose call passes True. On the finalizer path, managed components are
        ' left alone and only the base form is called.
        If disposing Then
            ' The container may never have been assigned if the designer added no components to
            ' it, so it is checked before it is disposed.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' The base form is called on both paths so that it can release its own handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Makes what the routines dispose or fill before they first replace it, points the settings
    ''' and favourites files and the language folder into the program's folder, and starts with
    ''' the choices the designer checks: English, the default theme, load channels, load chat and
    ''' close to the tray.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' These objects are created after InitializeComponent returns, so the designer container
        ' cannot already hold them, and the Dispose override above does not release them through
        ' _components.
        _chatBrowser = New Gecko.GeckoWebBrowser
        _listChatBrowser = New Gecko.GeckoWebBrowser
        _geckoPlayer = New Gecko.GeckoWebBrowser
        _ieBrowser = New System.Windows.Forms.WebBrowser
        _videoPanel = New System.Windows.Forms.Panel
        _overlayPanel = New System.Windows.Forms.Panel
        _hideTimer = New System.Windows.Forms.Timer
        _channelXml = New System.Xml.XmlDocument
        _configDocument = New System.Xml.XmlDocument
        FavoritesXml = New System.Xml.XmlDocument
        _channelNames = New List(Of String)
        AllChannelNames = New List(Of String)
        FavoriteNames = New List(Of String)
        _launcherProcess = New System.Diagnostics.Process
        _settingsFilePath = System.IO.Path.Combine(Application.StartupPath, "settings.xml")
        FavoritesPath = System.IO.Path.Combine(Application.StartupPath, "favorites.xml")
        _languageFolder = System.IO.Path.Combine(Application.StartupPath, "lang")
        ' The language and colour text come from the program's string table by index, not from the
        ' settings file. This constructor does not read that file.
        SelectedLanguage = StringTable.aqd(0)
        ArgbText = StringTable.aqd(9834)
        LoadChannels = True
        LoadChat = True
        CloseToTray = True
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods elsewhere in the class attach to these controls with Handles
    ''' clauses. Every field here is declared but not assigned, so it stays Nothing until it is set.
    ''' </summary>
    Friend WithEvents KryptonManager As ComponentFactory.Krypton.Toolkit.KryptonManager
    Friend WithEvents BtnPin As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsTasks As System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' BackgroundWorker runs DoWork on a pool thread, so any handler that touches the form's
    ''' controls must use the ProgressChanged or RunWorkerCompleted events, which run on the UI
    ''' thread.
    ''' </summary>
    Friend WithEvents BacUpdate As System.ComponentModel.BackgroundWorker
    Friend WithEvents BgwXml As System.ComponentModel.BackgroundWorker
    Friend WithEvents KryptonContextMenuHeading1 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuHeading
    Friend WithEvents KryptonContextMenuColorColumns1 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuColorColumns
    Friend WithEvents ContextChannels As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TsmPlay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmFav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnFavAdd As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BtnClose As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ProgLoad As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TsPlay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsFav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsOption As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TsLoadChannels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsLoadChannelsTrue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsLoadChannelsFalse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsLoadChat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsLoadChatTrue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsLoadChatFalse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryHomePage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTrySupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryWhenClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryToTry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsThemeDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsThemeBlack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsThemeCustom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents TsFile As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TsOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsOpenLocalFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsOpenURL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TsCreateList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabGlobalChat As System.Windows.Forms.TabPage
    Friend WithEvents BgwList As System.ComponentModel.BackgroundWorker
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BgwGetSettings As System.ComponentModel.BackgroundWorker
    Friend WithEvents BtnFullScreen As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents KryptonSplitContainer1 As ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
    Friend WithEvents PicFullScreen As System.Windows.Forms.PictureBox
    Friend WithEvents SoundTrack As ComponentFactory.Krypton.Toolkit.KryptonTrackBar
    Friend WithEvents ImgControls As System.Windows.Forms.ImageList
    Friend WithEvents BtnReplay As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup

    Private _chatBrowser As Gecko.GeckoWebBrowser
    Private _defaultPageUrl As String
    ''' <summary>
    ''' Because this field is typed Object, calling its members needs a cast or late binding. Which
    ''' browser it holds is decided wherever it is assigned.
    ''' </summary>
    Private _activeBrowser As Object
    Private _listChatBrowser As Gecko.GeckoWebBrowser
    ''' <summary>
    ''' The media player is not created in the constructor, so it is Nothing until some other method
    ''' assigns it.
    ''' </summary>
    Private _mediaPlayer As Vlc.DotNet.Core.VlcMediaPlayer
    Private _videoPanel As System.Windows.Forms.Panel
    Private _overlayPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' These flags start False, so the window begins attached, not full screen, with the cursor
    ''' visible.
    ''' </summary>
    Private _isFullScreen As Boolean
    Private _isDetached As Boolean
    ''' <summary>
    ''' The constructor creates the timer but sets neither Interval nor Tick, and a WinForms Timer
    ''' does nothing until Enabled is set or Start is called.
    ''' </summary>
    Private _hideTimer As System.Windows.Forms.Timer
    Private _isCursorHidden As Boolean
    Private _isPointerOverVideo As Boolean
    Private _ieBrowser As System.Windows.Forms.WebBrowser
    Private _geckoPlayer As Gecko.GeckoWebBrowser
    Friend PlayerWindowShown As Boolean
    Private _releaseVersion As String
    Private _betaVersion As String
    Private _channelXmlText As String
    Private _launcherProcess As System.Diagnostics.Process
    Private _randomSuffix As String
    Private _channelXml As System.Xml.XmlDocument
    ''' <summary>
    ''' The node lists stay Nothing until the channel and favourites documents are queried, so code
    ''' that reads them first must check for Nothing.
    ''' </summary>
    Private _channelNodes As System.Xml.XmlNodeList
    Private _categoryNodes As System.Xml.XmlNodeList
    ''' <summary>
    ''' This list is made with the form and emptied and refilled as channels are listed.
    ''' </summary>
    Private _channelNames As List(Of String)
    ''' <summary>
    ''' These measurements start at zero and stay zero until something measures the headers.
    ''' </summary>
    Private _headerHeight As Integer
    Private _leftHeaderWidth As Integer
    Private _settingsFilePath As String
    Friend FavoritesPath As String
    Friend FavoritesXml As System.Xml.XmlDocument
    Friend FavoriteNodes As System.Xml.XmlNodeList
    ''' <summary>
    ''' AllChannelNames and FavoriteNames are Friend, so other types may read or replace them. Both
    ''' are made with the form.
    ''' </summary>
    Friend AllChannelNames As List(Of String)
    Friend FavoriteNames As List(Of String)
    Public SelectedLanguage As String
    Friend SelectedLanguageFile As String
    Friend ArgbText As String
    Friend LoadChannels As Boolean
    Friend LoadChat As Boolean
    Friend CloseToTray As Boolean
    Private _languageFolder As String
    Private _updateCheckRequested As Boolean
    Friend ListUrl As String
    Private _listChatUrl As String
    Friend PasswordAccepted As Boolean
    Private _favoritesFile As String
    Private _playlistName As String
    ''' <summary>
    ''' This document is Friend, so other types can read or replace the loaded configuration
    ''' directly.
    ''' </summary>
    Friend _configDocument As System.Xml.XmlDocument
    Private _adsBaseUrl As String
    Private _adPageUrl As String
    Private _liveListEnabled As Boolean
    ''' <summary>
    ''' A DateTime field that has not been assigned holds DateTime.MinValue, so any comparison made
    ''' before the first check treats it as very old.
    ''' </summary>
    Friend LastChecked As DateTime
    ''' <summary>
    ''' This starts at zero, and the ads page flag starts False.
    ''' </summary>
    Private _adHourOffset As Integer
    ''' <summary>
    ''' These flags start False, which means ads are off until something sets them.
    ''' </summary>
    Friend AdsEnabled As Boolean
    Private _adsPageLoaded As Boolean
    Private _storageValue As String

    ''' <summary>
    ''' User32 GetLastInputInfo fills the structure passed ByRef with the tick count of the last
    ''' keyboard or mouse input in the session. The structure's size field must be set before the
    ''' call, or the function returns False.
    ''' </summary>
    Private Declare Function GetLastInputInfo Lib "User32.dll" (ByRef info As LastInputInfo) As Boolean
End Class
