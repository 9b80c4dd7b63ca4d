' Applies the saved interface settings once, when the main form loads. Small screens get a
' maximized window, and the inner list boxes get double-click handlers. When the network is up,
' the handler waits for a settings worker to finish, then fills the language menus from files in
' _languageFolder. If the settings file exists, its XML drives the captions, the palette or custom
' colours, the startup flags and a reduced layout when offline; otherwise SaveSettings runs
' instead. The fields SelectedLanguage, SelectedLanguageFile, ArgbText, LoadChannels, LoadChat and
' CloseToTray are set early and read by later steps, so the steps must stay in this order.
Imports System.IO
Imports System.Xml
Imports ComponentFactory.Krypton.Toolkit

Partial Class MainForm
    Inherits KryptonForm

    ''' <summary>
    ''' Everything runs in one pass on Load, and the order matters. The language menus are filled
    ''' before the loops that check the saved language by caption. The settings fields are assigned
    ''' before the blocks further down read them. The final CloseToTray check and the WebAnalytics
    ''' navigation run whether or not the settings file exists.
    ''' </summary>
    Private Sub ApplyUiSettings(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' WorkingArea is the primary screen without the taskbar. At a width of 800 or less the
        ' window is maximized, so an 800-pixel screen maximizes and a 1024-pixel screen keeps the
        ' designer size.
        Dim workingArea As Rectangle = My.Computer.Screen.WorkingArea
        If workingArea.Width <= 800 Then
            Me.WindowState = FormWindowState.Maximized
        End If

        ' The handlers go on the ListBox inside each Krypton list, so a double-click on an item
        ' reaches OnChannelDoubleClick or OnLiveItemClick.
        AddHandler LstChannels.ListBox.DoubleClick, AddressOf OnChannelDoubleClick
        AddHandler LstLive.ListBox.DoubleClick, AddressOf OnLiveItemClick

        ' When the network is unavailable, BgwGetSettings never starts and the progress bar is not
        ' shown at this point.
        If My.Computer.Network.IsAvailable Then
            If Not BgwGetSettings.IsBusy Then
                ProgLoad.Visible = True
                BgwGetSettings.RunWorkerAsync()
            End If
            ' This loop holds Load until the worker stops being busy. DoEvents keeps pumping
            ' messages so the form stays responsive and the worker's UI-thread events can still
            ' run meanwhile. Code below this point only runs after the worker has finished.
            While BgwGetSettings.IsBusy
                Application.DoEvents()
            End While
        End If

        ' _languageFolder is used as a folder. If the folder is missing it is created and no
        ' language entries are added on this run.
        If Not Directory.Exists(_languageFolder) Then
            ' When the folder has just been created, the Else branch is skipped, so on this run
            ' the language menus hold only the items they had before.
            Directory.CreateDirectory(_languageFolder)
        Else
            ' The search pattern comes from StringTable.aqd(12912). Only files directly in the
            ' folder are matched, not files in subfolders.
            Dim languageFiles As String() = Directory.GetFiles(_languageFolder, StringTable.aqd(12912), SearchOption.TopDirectoryOnly)
            For Each languageFile As String In languageFiles
                ' The caption is the file name with its extension text removed, so "name.ext"
                ' shows as "name"; Replace removes every occurrence of that text, not only the
                ' trailing one. Tag keeps the full path for OnLanguageMenuClick. The caption is
                ' what gets compared with SelectedLanguage below, so a saved language only gets
                ' checked if it equals a file name stripped this way.
                TsLanguage.DropDownItems.Add(Path.GetFileName(languageFile).Replace(Path.GetExtension(languageFile), String.Empty), Nothing, AddressOf OnLanguageMenuClick).Tag = languageFile
                ' The tray menu receives the same caption, Tag and handler, so choosing a language
                ' from either menu selects the same file.
                SysTryLanguage.DropDownItems.Add(Path.GetFileName(languageFile).Replace(Path.GetExtension(languageFile), String.Empty), Nothing, AddressOf OnLanguageMenuClick).Tag = languageFile
            Next
        End If

        If File.Exists(_settingsFilePath) Then
            Dim headerSize As Size
            Dim settingsDoc As New XmlDocument()
            ' With no resolver, external resources referenced from the settings XML are not
            ' fetched while it loads.
            settingsDoc.XmlResolver = Nothing
            ' Malformed XML makes Load throw. Nothing here catches it, so the exception leaves the
            ' Load handler.
            settingsDoc.Load(_settingsFilePath)

            ' Each SelectSingleNode path comes from StringTable. If the node is missing,
            ' SelectSingleNode returns Nothing and reading InnerText throws a
            ' NullReferenceException; the same holds for the later lookups at 53, 156 and 360 to
            ' 362.
            SelectedLanguage = settingsDoc.SelectSingleNode(StringTable.aqd(12926)).InnerText.Trim()
            ' StringTable.aqd(0) is the language value that means English. It is the same value
            ' written back at 149 when a language file cannot be found.
            If SelectedLanguage = StringTable.aqd(0) Then
                EnglishMenuItem.Checked = True
                SysTryEnglish.Checked = True
            Else
                SysTryEnglish.Checked = False
                EnglishMenuItem.Checked = False
                ' The file path is read only for a non-English language, and it is checked on disk
                ' before any caption is read from it.
                SelectedLanguageFile = settingsDoc.SelectSingleNode(StringTable.aqd(12978)).InnerText.Trim()
                If File.Exists(SelectedLanguageFile) Then
                    ' Each drop-down item must be a ToolStripMenuItem, because the loop variable
                    ' is typed that way. Every item whose caption differs from SelectedLanguage is
                    ' unchecked, so at most the items with that exact caption stay checked.
                    For Each languageItem As ToolStripMenuItem In TsLanguage.DropDownItems
                        If languageItem.Text = SelectedLanguage Then
                            languageItem.Checked = True
                        Else
                            languageItem.Checked = False
                        End If
                    Next
                    ' The tray language menu is kept in step with the toolbar menu using the same
                    ' caption test.
                    For Each trayLanguageItem As ToolStripMenuItem In SysTryLanguage.DropDownItems
                        If trayLanguageItem.Text = SelectedLanguage Then
                            trayLanguageItem.Checked = True
                        Else
                            trayLanguageItem.Checked = False
                        End If
                    Next

                    ' The language file's value under key aqd(110) is compared with 524288. The
                    ' same value is cast to MessageBoxOptions for the localized offline message at
                    ' 411. On a match, five containers switch RightToLeft to Yes; on any other
                    ' value they keep their designer setting.
                    If ReadXmlValue(StringTable.aqd(110)) = 524288 Then
                        kryptonHeaderGroupLeft.RightToLeft = RightToLeft.Yes
                        kryptonHeaderGroupRightBottom.RightToLeft = RightToLeft.Yes
                        kryptonHeaderGroupRightTop.RightToLeft = RightToLeft.Yes
                        ToolStrip1.RightToLeft = RightToLeft.Yes
                        ContextSysTry.RightToLeft = RightToLeft.Yes
                    End If

                    ' From here to 145, each caption is read with ReadXmlValue under a StringTable
                    ' key and converted with CStr. Toolbar items and their tray or context
                    ' counterparts share one key, so both always show the same text.
                    TsTasks.Text = CStr(ReadXmlValue(StringTable.aqd(13128)))
                    TsPlay.Text = CStr(ReadXmlValue(StringTable.aqd(13174)))
                    TsFav.Text = CStr(ReadXmlValue(StringTable.aqd(13220)))
                    TsmPlay.Text = CStr(ReadXmlValue(StringTable.aqd(13174)))
                    TsmFav.Text = CStr(ReadXmlValue(StringTable.aqd(13220)))
                    TsExit.Text = CStr(ReadXmlValue(StringTable.aqd(13266)))
                    SysTryExit.Text = CStr(ReadXmlValue(StringTable.aqd(13266)))
                    TsOption.Text = CStr(ReadXmlValue(StringTable.aqd(13312)))
                    TsLoadChannels.Text = CStr(ReadXmlValue(StringTable.aqd(13358)))
                    SysTryLoadChannels.Text = CStr(ReadXmlValue(StringTable.aqd(13358)))
                    TsLoadChat.Text = CStr(ReadXmlValue(StringTable.aqd(13404)))
                    SysTryLoadChat.Text = CStr(ReadXmlValue(StringTable.aqd(13404)))
                    TsCheckUpdates.Text = CStr(ReadXmlValue(StringTable.aqd(13450)))
                    SysTryCheckUpdate.Text = CStr(ReadXmlValue(StringTable.aqd(13450)))
                    TsWhenClose.Text = CStr(ReadXmlValue(StringTable.aqd(13496)))
                    SysTryWhenClose.Text = CStr(ReadXmlValue(StringTable.aqd(13496)))
                    ' The "true" and "false" entries of both the channel and chat submenus reuse
                    ' keys 13542 and 13588, so both pairs get identical captions.
                    TsLoadChannelsTrue.Text = CStr(ReadXmlValue(StringTable.aqd(13542)))
                    SysTryLoadChannelsTrue.Text = CStr(ReadXmlValue(StringTable.aqd(13542)))
                    TsLoadChannelsFalse.Text = CStr(ReadXmlValue(StringTable.aqd(13588)))
                    SysTryLoadChannelsFalse.Text = CStr(ReadXmlValue(StringTable.aqd(13588)))
                    TsLoadChatTrue.Text = CStr(ReadXmlValue(StringTable.aqd(13542)))
                    SysTryLoadChatTrue.Text = CStr(ReadXmlValue(StringTable.aqd(13542)))
                    TsLoadChatFalse.Text = CStr(ReadXmlValue(StringTable.aqd(13588)))
                    SysTryLoadChatFalse.Text = CStr(ReadXmlValue(StringTable.aqd(13588)))
                    TsTry.Text = CStr(ReadXmlValue(StringTable.aqd(13634)))
                    SysTryToTry.Text = CStr(ReadXmlValue(StringTable.aqd(13634)))
                    TsClose.Text = CStr(ReadXmlValue(StringTable.aqd(13680)))
                    SysTryClose.Text = CStr(ReadXmlValue(StringTable.aqd(13680)))
                    TsView.Text = CStr(ReadXmlValue(StringTable.aqd(13726)))
                    TsPlayerNewWindows.Text = CStr(ReadXmlValue(StringTable.aqd(13772)))
                    TsChatNewWindows.Text = CStr(ReadXmlValue(StringTable.aqd(13818)))
                    TsHChannels.Text = CStr(ReadXmlValue(StringTable.aqd(13864)))
                    TsHChat.Text = CStr(ReadXmlValue(StringTable.aqd(13910)))
                    TsSortChannels.Text = CStr(ReadXmlValue(StringTable.aqd(13956)))
                    TsSortByName.Text = CStr(ReadXmlValue(StringTable.aqd(14002)))
                    TsSortByNameAZ.Text = CStr(ReadXmlValue(StringTable.aqd(14048)))
                    TsSortByNameZA.Text = CStr(ReadXmlValue(StringTable.aqd(14094)))
                    TsSearch.Text = CStr(ReadXmlValue(StringTable.aqd(14140)))
                    TsThemes.Text = CStr(ReadXmlValue(StringTable.aqd(14186)))
                    TsThemeSilver.Text = CStr(ReadXmlValue(StringTable.aqd(14232)))
                    TsThemeBlue.Text = CStr(ReadXmlValue(StringTable.aqd(14278)))
                    TsThemeDefault.Text = CStr(ReadXmlValue(StringTable.aqd(14324)))
                    TsThemeBlack.Text = CStr(ReadXmlValue(StringTable.aqd(14370)))
                    TsThemeCustom.Text = CStr(ReadXmlValue(StringTable.aqd(14416)))
                    TsLanguage.Text = CStr(ReadXmlValue(StringTable.aqd(14462)))
                    SysTryLanguage.Text = CStr(ReadXmlValue(StringTable.aqd(14462)))
                    TsAlwaysOnTop.Text = CStr(ReadXmlValue(StringTable.aqd(14508)))
                    TsFavorites.Text = CStr(ReadXmlValue(StringTable.aqd(14554)))
                    TsEditFavorites.Text = CStr(ReadXmlValue(StringTable.aqd(14600)))
                    TsHelp.Text = CStr(ReadXmlValue(StringTable.aqd(14646)))
                    SysTryHelp.Text = CStr(ReadXmlValue(StringTable.aqd(14646)))
                    TsHomePage.Text = CStr(ReadXmlValue(StringTable.aqd(14692)))
                    SysTryHomePage.Text = CStr(ReadXmlValue(StringTable.aqd(14692)))
                    TsContact.Text = CStr(ReadXmlValue(StringTable.aqd(14738)))
                    SysTryContact.Text = CStr(ReadXmlValue(StringTable.aqd(14738)))
                    TsSupport.Text = CStr(ReadXmlValue(StringTable.aqd(14784)))
                    SysTrySupport.Text = CStr(ReadXmlValue(StringTable.aqd(14784)))
                    TsAbout.Text = CStr(ReadXmlValue(StringTable.aqd(14830)))
                    SysTryAbout.Text = CStr(ReadXmlValue(StringTable.aqd(14830)))
                    ' The three header groups take their headings from ValuesPrimary.Heading
                    ' rather than Text.
                    kryptonHeaderGroupRightTop.ValuesPrimary.Heading = CStr(ReadXmlValue(StringTable.aqd(14876)))
                    kryptonHeaderGroupLeft.ValuesPrimary.Heading = CStr(ReadXmlValue(StringTable.aqd(14922)))
                    kryptonHeaderGroupRightBottom.ValuesPrimary.Heading = CStr(ReadXmlValue(StringTable.aqd(14968)))
                    SysTryShow.Text = CStr(ReadXmlValue(StringTable.aqd(15014)))
                    TsFile.Text = CStr(ReadXmlValue(StringTable.aqd(15060)))
                    TsOpen.Text = CStr(ReadXmlValue(StringTable.aqd(15106)))
                    TsOpenLocalFile.Text = CStr(ReadXmlValue(StringTable.aqd(15152)))
                    TsOpenURL.Text = CStr(ReadXmlValue(StringTable.aqd(15198)))
                    TsCreateList.Text = CStr(ReadXmlValue(StringTable.aqd(15244)))
                Else
                    ' This path runs when the saved language file no longer exists. A fixed
                    ' warning from StringTable is shown; no translated caption is loaded, and the
                    ' menus fall back to English.
                    MessageBox.Show(StringTable.aqd(13040), StringTable.aqd(13096), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    SelectedLanguageFile = String.Empty
                    SelectedLanguage = StringTable.aqd(0)
                    EnglishMenuItem.Checked = True
                    SysTryEnglish.Checked = True
                    ' SelectedLanguageFile and SelectedLanguage are already reset to the English
                    ' state when SaveSettings is called here.
                    SaveSettings()
                End If
            End If

            ' ArgbText is either one of the theme names compared below or a number. That number is
            ' treated as a 32-bit ARGB colour in the final branch.
            ArgbText = settingsDoc.SelectSingleNode(StringTable.aqd(15290)).InnerText.Trim()
            ' When the value equals StringTable.aqd(9834), this whole block is skipped. The forms
            ' keep their designer palette, and no theme menu check changes here.
            If ArgbText <> StringTable.aqd(9834) Then
                If ArgbText = StringTable.aqd(9966) Then
                    ' Reading My.Forms creates each form's default instance if none exists yet, so
                    ' these dialogs are constructed during this load just to set their palette.
                    Me.PaletteMode = PaletteMode.Office2010Blue
                    My.Forms.FrmNewWindows.PaletteMode = PaletteMode.Office2010Blue
                    My.Forms.FrmChat.PaletteMode = PaletteMode.Office2010Blue
                    My.Forms.FrmEditFav.PaletteMode = PaletteMode.Office2010Blue
                    My.Forms.FrmAbout.PaletteMode = PaletteMode.Office2010Blue
                    My.Forms.FrmNewLst.PaletteMode = PaletteMode.Office2010Blue
                    My.Forms.FrmLstPass.PaletteMode = PaletteMode.Office2010Blue
                    My.Forms.FrmUrl.PaletteMode = PaletteMode.Office2010Blue
                    ' Exactly one theme item ends up checked in each branch that changes the
                    ' theme, here the blue one.
                    TsThemeSilver.Checked = False
                    TsThemeBlue.Checked = True
                    TsThemeDefault.Checked = False
                    TsThemeBlack.Checked = False
                    TsThemeCustom.Checked = False
                ElseIf ArgbText = StringTable.aqd(9924) Then
                    ' Same fan-out as the blue branch, with the silver palette and the silver item
                    ' checked.
                    Me.PaletteMode = PaletteMode.Office2007Silver
                    My.Forms.FrmNewWindows.PaletteMode = PaletteMode.Office2007Silver
                    My.Forms.FrmChat.PaletteMode = PaletteMode.Office2007Silver
                    My.Forms.FrmEditFav.PaletteMode = PaletteMode.Office2007Silver
                    My.Forms.FrmAbout.PaletteMode = PaletteMode.Office2007Silver
                    My.Forms.FrmNewLst.PaletteMode = PaletteMode.Office2007Silver
                    My.Forms.FrmLstPass.PaletteMode = PaletteMode.Office2007Silver
                    My.Forms.FrmUrl.PaletteMode = PaletteMode.Office2007Silver
                    TsThemeBlue.Checked = False
                    TsThemeSilver.Checked = True
                    TsThemeDefault.Checked = False
                    TsThemeBlack.Checked = False
                    TsThemeCustom.Checked = False
                ElseIf ArgbText = StringTable.aqd(9880) Then
                    ' Same fan-out again, with the black palette and the black item checked.
                    Me.PaletteMode = PaletteMode.Office2007Black
                    My.Forms.FrmNewWindows.PaletteMode = PaletteMode.Office2007Black
                    My.Forms.FrmChat.PaletteMode = PaletteMode.Office2007Black
                    My.Forms.FrmEditFav.PaletteMode = PaletteMode.Office2007Black
                    My.Forms.FrmAbout.PaletteMode = PaletteMode.Office2007Black
                    My.Forms.FrmNewLst.PaletteMode = PaletteMode.Office2007Black
                    My.Forms.FrmLstPass.PaletteMode = PaletteMode.Office2007Black
                    My.Forms.FrmUrl.PaletteMode = PaletteMode.Office2007Black
                    TsThemeSilver.Checked = False
                    TsThemeBlue.Checked = False
                    TsThemeDefault.Checked = False
                    TsThemeBlack.Checked = True
                    TsThemeCustom.Checked = False
                Else
                    ' Any unrecognised text is treated as a custom colour. The forms start from
                    ' the same Office2010Blue palette as the blue branch, and the explicit colours
                    ' below override parts of it.
                    Me.PaletteMode = PaletteMode.Office2010Blue
                    My.Forms.FrmNewWindows.PaletteMode = PaletteMode.Office2010Blue
                    My.Forms.FrmChat.PaletteMode = PaletteMode.Office2010Blue
                    My.Forms.FrmEditFav.PaletteMode = PaletteMode.Office2010Blue
                    My.Forms.FrmAbout.PaletteMode = PaletteMode.Office2010Blue
                    My.Forms.FrmNewLst.PaletteMode = PaletteMode.Office2010Blue
                    My.Forms.FrmLstPass.PaletteMode = PaletteMode.Office2010Blue
                    My.Forms.FrmUrl.PaletteMode = PaletteMode.Office2010Blue

                    ' The value grows with darkness: 0 is white and 1 is black. White
                    ' (255,255,255) gives 1 - 255/255 = 0. Grey (128,128,128) gives 1 - 128/255,
                    ' about 0.498. Grey (127,127,127) gives about 0.502. A non-numeric ArgbText
                    ' makes CInt throw an InvalidCastException here.
                    Dim luminance As Double = 1 - (0.299 * Color.FromArgb(CInt(ArgbText)).R + 0.587 * Color.FromArgb(CInt(ArgbText)).G + 0.114 * Color.FromArgb(CInt(ArgbText)).B) / 255
                    ' Below 0.5 the background is light and text turns black; at 0.5 or above it
                    ' turns white. With the examples above, 128 grey gets black text and 127 grey
                    ' gets white text.
                    If luminance < 0.5 Then
                        My.Forms.FrmNewWindows.StateCommon.Header.Content.ShortText.Color1 = Color.Black
                        My.Forms.FrmNewWindows.StateCommon.Header.Content.ShortText.Color2 = Color.Black
                        My.Forms.FrmNewWindows.StateCommon.Header.Content.LongText.Color1 = Color.Black
                        My.Forms.FrmNewWindows.StateCommon.Header.Content.LongText.Color2 = Color.Black
                        My.Forms.FrmChat.StateCommon.Header.Content.ShortText.Color1 = Color.Black
                        My.Forms.FrmChat.StateCommon.Header.Content.ShortText.Color2 = Color.Black
                        My.Forms.FrmEditFav.StateCommon.Header.Content.ShortText.Color1 = Color.Black
                        My.Forms.FrmEditFav.StateCommon.Header.Content.ShortText.Color2 = Color.Black
                        My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Content.ShortText.Color1 = Color.Black
                        My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Content.ShortText.Color2 = Color.Black
                        My.Forms.FrmAbout.StateCommon.Header.Content.ShortText.Color1 = Color.Black
                        My.Forms.FrmAbout.StateCommon.Header.Content.ShortText.Color2 = Color.Black
                        My.Forms.FrmNewLst.StateCommon.Header.Content.ShortText.Color1 = Color.Black
                        My.Forms.FrmNewLst.StateCommon.Header.Content.ShortText.Color2 = Color.Black
                        My.Forms.FrmLstPass.StateCommon.Header.Content.ShortText.Color1 = Color.Black
                        My.Forms.FrmLstPass.StateCommon.Header.Content.ShortText.Color2 = Color.Black
                        My.Forms.FrmUrl.StateCommon.Header.Content.ShortText.Color1 = Color.Black
                        My.Forms.FrmUrl.StateCommon.Header.Content.ShortText.Color2 = Color.Black
                        StateCommon.Header.Content.ShortText.Color1 = Color.Black
                        StateCommon.Header.Content.ShortText.Color2 = Color.Black
                        ' Only LstChannels and ComboCategories get a text colour in the main form.
                        ' LstLive receives the back and border colours further down but no text
                        ' colour here.
                        LstChannels.StateTracking.Item.Content.ShortText.Color1 = Color.Black
                        LstChannels.StateTracking.Item.Content.ShortText.Color2 = Color.Black
                        ComboCategories.StateTracking.Item.Content.ShortText.Color1 = Color.Black
                        ComboCategories.StateTracking.Item.Content.ShortText.Color2 = Color.Black
                    Else
                        ' FrmNewWindows is the only form whose LongText colours are also set, in
                        ' both this branch and the one above.
                        My.Forms.FrmNewWindows.StateCommon.Header.Content.ShortText.Color1 = Color.White
                        My.Forms.FrmNewWindows.StateCommon.Header.Content.ShortText.Color2 = Color.White
                        My.Forms.FrmNewWindows.StateCommon.Header.Content.LongText.Color1 = Color.White
                        My.Forms.FrmNewWindows.StateCommon.Header.Content.LongText.Color2 = Color.White
                        My.Forms.FrmChat.StateCommon.Header.Content.ShortText.Color1 = Color.White
                        My.Forms.FrmChat.StateCommon.Header.Content.ShortText.Color2 = Color.White
                        My.Forms.FrmEditFav.StateCommon.Header.Content.ShortText.Color1 = Color.White
                        My.Forms.FrmEditFav.StateCommon.Header.Content.ShortText.Color2 = Color.White
                        My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Content.ShortText.Color1 = Color.White
                        My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Content.ShortText.Color2 = Color.White
                        My.Forms.FrmAbout.StateCommon.Header.Content.ShortText.Color1 = Color.White
                        My.Forms.FrmAbout.StateCommon.Header.Content.ShortText.Color2 = Color.White
                        My.Forms.FrmNewLst.StateCommon.Header.Content.ShortText.Color1 = Color.White
                        My.Forms.FrmNewLst.StateCommon.Header.Content.ShortText.Color2 = Color.White
                        My.Forms.FrmLstPass.StateCommon.Header.Content.ShortText.Color1 = Color.White
                        My.Forms.FrmLstPass.StateCommon.Header.Content.ShortText.Color2 = Color.White
                        My.Forms.FrmUrl.StateCommon.Header.Content.ShortText.Color1 = Color.White
                        My.Forms.FrmUrl.StateCommon.Header.Content.ShortText.Color2 = Color.White
                        StateCommon.Header.Content.ShortText.Color1 = Color.White
                        StateCommon.Header.Content.ShortText.Color2 = Color.White
                        LstChannels.StateTracking.Item.Content.ShortText.Color1 = Color.White
                        LstChannels.StateTracking.Item.Content.ShortText.Color2 = Color.White
                        ComboCategories.StateTracking.Item.Content.ShortText.Color1 = Color.White
                        ComboCategories.StateTracking.Item.Content.ShortText.Color2 = Color.White
                    End If

                    ' Every form gets the same colour for its back, border, header back and header
                    ' border, with both Color1 and Color2 set. With equal gradient ends, each
                    ' surface is drawn as a single flat colour.
                    My.Forms.FrmNewWindows.StateCommon.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmNewWindows.StateCommon.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmNewWindows.StateCommon.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmNewWindows.StateCommon.Border.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmNewWindows.StateCommon.Header.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmNewWindows.StateCommon.Header.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmNewWindows.StateCommon.Header.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmNewWindows.StateCommon.Header.Border.Color2 = Color.FromArgb(CInt(ArgbText))

                    My.Forms.FrmChat.StateCommon.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmChat.StateCommon.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmChat.StateCommon.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmChat.StateCommon.Border.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmChat.StateCommon.Header.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmChat.StateCommon.Header.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmChat.StateCommon.Header.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmChat.StateCommon.Header.Border.Color2 = Color.FromArgb(CInt(ArgbText))

                    My.Forms.FrmEditFav.StateCommon.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmEditFav.StateCommon.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmEditFav.StateCommon.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmEditFav.StateCommon.Border.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmEditFav.StateCommon.Header.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmEditFav.StateCommon.Header.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmEditFav.StateCommon.Header.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmEditFav.StateCommon.Header.Border.Color2 = Color.FromArgb(CInt(ArgbText))
                    ' In FrmEditFav, the tracked channel list items also get the custom colour,
                    ' matching the main form's LstChannels.
                    My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Border.Color2 = Color.FromArgb(CInt(ArgbText))

                    My.Forms.FrmAbout.StateCommon.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmAbout.StateCommon.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmAbout.StateCommon.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmAbout.StateCommon.Border.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmAbout.StateCommon.Header.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmAbout.StateCommon.Header.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmAbout.StateCommon.Header.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmAbout.StateCommon.Header.Border.Color2 = Color.FromArgb(CInt(ArgbText))

                    My.Forms.FrmNewLst.StateCommon.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmNewLst.StateCommon.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmNewLst.StateCommon.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmNewLst.StateCommon.Border.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmNewLst.StateCommon.Header.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmNewLst.StateCommon.Header.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmNewLst.StateCommon.Header.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmNewLst.StateCommon.Header.Border.Color2 = Color.FromArgb(CInt(ArgbText))

                    My.Forms.FrmLstPass.StateCommon.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmLstPass.StateCommon.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmLstPass.StateCommon.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmLstPass.StateCommon.Border.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmLstPass.StateCommon.Header.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmLstPass.StateCommon.Header.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmLstPass.StateCommon.Header.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmLstPass.StateCommon.Header.Border.Color2 = Color.FromArgb(CInt(ArgbText))

                    My.Forms.FrmUrl.StateCommon.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmUrl.StateCommon.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmUrl.StateCommon.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmUrl.StateCommon.Border.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmUrl.StateCommon.Header.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmUrl.StateCommon.Header.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmUrl.StateCommon.Header.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    My.Forms.FrmUrl.StateCommon.Header.Border.Color2 = Color.FromArgb(CInt(ArgbText))

                    ' The main form itself gets the same back, border and header colours as the
                    ' other forms.
                    StateCommon.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    StateCommon.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    StateCommon.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    StateCommon.Border.Color2 = Color.FromArgb(CInt(ArgbText))
                    StateCommon.Header.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    StateCommon.Header.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    StateCommon.Header.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    StateCommon.Header.Border.Color2 = Color.FromArgb(CInt(ArgbText))

                    ' The hover-tracking item state of the three main-form lists uses the custom
                    ' colour for back and border.
                    LstChannels.StateTracking.Item.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    LstChannels.StateTracking.Item.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    LstChannels.StateTracking.Item.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    LstChannels.StateTracking.Item.Border.Color2 = Color.FromArgb(CInt(ArgbText))
                    LstLive.StateTracking.Item.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    LstLive.StateTracking.Item.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    LstLive.StateTracking.Item.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    LstLive.StateTracking.Item.Border.Color2 = Color.FromArgb(CInt(ArgbText))
                    ComboCategories.StateTracking.Item.Back.Color1 = Color.FromArgb(CInt(ArgbText))
                    ComboCategories.StateTracking.Item.Back.Color2 = Color.FromArgb(CInt(ArgbText))
                    ComboCategories.StateTracking.Item.Border.Color1 = Color.FromArgb(CInt(ArgbText))
                    ComboCategories.StateTracking.Item.Border.Color2 = Color.FromArgb(CInt(ArgbText))

                    ' Only the custom item is checked, even though the base palette matches the
                    ' blue theme.
                    TsThemeSilver.Checked = False
                    TsThemeBlue.Checked = False
                    TsThemeDefault.Checked = False
                    TsThemeBlack.Checked = False
                    TsThemeCustom.Checked = True
                End If
            End If

            ' CBool accepts text such as "True", "False" or a number, where 0 means False. Any
            ' other text throws an InvalidCastException.
            LoadChannels = CBool(settingsDoc.SelectSingleNode(StringTable.aqd(15336)).InnerText.Trim())
            LoadChat = CBool(settingsDoc.SelectSingleNode(StringTable.aqd(15404)).InnerText.Trim())
            CloseToTray = CBool(settingsDoc.SelectSingleNode(StringTable.aqd(15464)).InnerText.Trim())

            ' This block only runs when a settings file exists. It disables playback, favourites
            ' and the search or refresh buttons, collapses both panels and shows an error message.
            If Not My.Computer.Network.IsAvailable Then
                LstChannels.Enabled = False
                LstLive.Enabled = False
                TsmPlay.Enabled = False
                TsmFav.Enabled = False
                TsFav.Enabled = False
                TSMIPlay.Enabled = False
                TsPlay.Enabled = False
                ' Krypton buttons take the ButtonEnabled enum rather than a Boolean.
                BtnSearch.Enabled = ButtonEnabled.[False]
                BtnRefresh.Enabled = ButtonEnabled.[False]
                BtnRefreshLive.Enabled = ButtonEnabled.[False]

                ' SuspendLayout and the matching ResumeLayout at 393 batch these splitter and
                ' header changes, so layout is recalculated once afterwards.
                kryptonSplitContainerHorizontal.SuspendLayout()
                KryptonHeaderGroup1.Visible = False
                KryptonSplitContainer1.Panel2Collapsed = True
                kryptonSplitContainerHorizontal.IsSplitterFixed = True
                kryptonSplitContainerHorizontal.FixedPanel = FixedPanel.Panel1
                kryptonSplitContainerHorizontal.IsSplitterFixed = True
                ' The header's width is recorded here, before the panel is shrunk.
                _leftHeaderWidth = kryptonHeaderGroupLeft.Width
                headerSize = kryptonHeaderGroupLeft.PreferredSize
                ' The collapsed size is the header's preferred height less 35. A preferred height
                ' of 300 gives 265 for both Panel1MinSize and SplitterDistance.
                Dim offlineLeftSize As Integer = headerSize.Height - 35
                kryptonSplitContainerHorizontal.Panel1MinSize = offlineLeftSize
                kryptonSplitContainerHorizontal.SplitterDistance = offlineLeftSize
                ' The header moves to the right edge. The first two button specs are hidden and
                ' the third becomes a right arrow on the near edge, so kryptonHeaderGroupLeft must
                ' hold at least three button specs.
                kryptonHeaderGroupLeft.HeaderPositionPrimary = VisualOrientation.Right
                kryptonHeaderGroupLeft.ButtonSpecs(0).Visible = False
                kryptonHeaderGroupLeft.ButtonSpecs(1).Visible = False
                kryptonHeaderGroupLeft.ButtonSpecs(2).Edge = PaletteRelativeEdgeAlign.Near
                kryptonHeaderGroupLeft.ButtonSpecs(2).Type = PaletteButtonSpecStyle.ArrowRight
                TsHChannels.Checked = True
                kryptonSplitContainerHorizontal.ResumeLayout()

                kryptonSplitContainerVertical.SuspendLayout()
                kryptonSplitContainerVertical.FixedPanel = FixedPanel.Panel2
                kryptonSplitContainerVertical.IsSplitterFixed = True
                ' The bottom header's height is recorded here, before the chat panel is pushed
                ' down.
                _headerHeight = kryptonHeaderGroupRightBottom.Height
                headerSize = kryptonHeaderGroupRightBottom.PreferredSize
                ' Panel 2 may shrink only to the bottom header's preferred height less 10. A
                ' preferred height of 60 gives 50.
                Dim bottomMinSize As Integer = headerSize.Height - 10
                kryptonSplitContainerVertical.Panel2MinSize = bottomMinSize
                ' Asking for the full container height moves the splitter as far down as the
                ' minimum sizes allow, leaving mostly the header strip of the chat panel.
                kryptonSplitContainerVertical.SplitterDistance = kryptonSplitContainerVertical.Height
                kryptonHeaderGroupRightBottom.ButtonSpecs(0).Type = PaletteButtonSpecStyle.ArrowUp
                TsHChat.Checked = True
                ' SetupChatBrowser is called with Nothing while the chat panel is collapsed.
                SetupChatBrowser(Nothing)
                kryptonSplitContainerVertical.ResumeLayout()

                ' For English, the message and title come straight from StringTable. Otherwise
                ' they are read from the language file, and the options value under aqd(110) is
                ' passed along, as in the layout check at 70.
                If SelectedLanguage = StringTable.aqd(0) Then
                    MessageBox.Show(StringTable.aqd(168), StringTable.aqd(230), MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
                Else
                    MessageBox.Show(CStr(ReadXmlValue(StringTable.aqd(18))), CStr(ReadXmlValue(StringTable.aqd(64))), MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1, CType(ReadXmlValue(StringTable.aqd(110)), MessageBoxOptions))
                End If
            End If

            ' ProgLoad is shown again whenever the network is available, even when BacUpdate is
            ' already busy and is not restarted.
            If My.Computer.Network.IsAvailable Then
                ProgLoad.Visible = True
                If Not BacUpdate.IsBusy Then
                    BacUpdate.RunWorkerAsync()
                End If
            End If

            ' This is the same collapse as the offline block. Because it requires the network to
            ' be available, it never repeats the collapse already done offline. When LoadChannels
            ' is True, these menu checks are left as the designer set them.
            If Not LoadChannels And My.Computer.Network.IsAvailable Then
                TsLoadChannelsTrue.Checked = False
                TsLoadChannelsFalse.Checked = True
                SysTryLoadChannelsTrue.Checked = False
                SysTryLoadChannelsFalse.Checked = True

                kryptonSplitContainerHorizontal.SuspendLayout()
                KryptonHeaderGroup1.Visible = False
                KryptonSplitContainer1.Panel2Collapsed = True
                kryptonSplitContainerHorizontal.IsSplitterFixed = True
                kryptonSplitContainerHorizontal.FixedPanel = FixedPanel.Panel1
                kryptonSplitContainerHorizontal.IsSplitterFixed = True
                _leftHeaderWidth = kryptonHeaderGroupLeft.Width
                headerSize = kryptonHeaderGroupLeft.PreferredSize
                Dim collapsedLeftSize As Integer = headerSize.Height - 35
                kryptonSplitContainerHorizontal.Panel1MinSize = collapsedLeftSize
                kryptonSplitContainerHorizontal.SplitterDistance = collapsedLeftSize
                kryptonHeaderGroupLeft.HeaderPositionPrimary = VisualOrientation.Right
                kryptonHeaderGroupLeft.ButtonSpecs(0).Visible = False
                kryptonHeaderGroupLeft.ButtonSpecs(1).Visible = False
                kryptonHeaderGroupLeft.ButtonSpecs(2).Edge = PaletteRelativeEdgeAlign.Near
                kryptonHeaderGroupLeft.ButtonSpecs(2).Type = PaletteButtonSpecStyle.ArrowRight
                TsHChannels.Checked = True
                kryptonSplitContainerHorizontal.ResumeLayout()
            End If
        Else
            ' Without a settings file, SaveSettings runs instead. The language, theme, startup
            ' flags and offline layout above are all skipped on that run, even when the network is
            ' down.
            SaveSettings()
        End If

        ' CloseToTray is read from the settings file only when that file exists. Otherwise
        ' its current value decides these menu checks.
        If Not CloseToTray Then
            ' When CloseToTray is True, nothing here changes, and the designer check state of
            ' these four items stays as it is.
            TsTry.Checked = False
            TsClose.Checked = True
            SysTryToTry.Checked = False
            SysTryClose.Checked = True
        End If

        ' This runs at the very end of every load, after the settings are applied, whatever the
        ' network or settings file state; the address comes from StringTable.
        WebAnalytics.Navigate(StringTable.aqd(15526))
    End Sub

End Class
