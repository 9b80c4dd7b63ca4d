' Menu and toolbar handlers for the main form. The blue-theme handler sets the Office2010Blue
' palette on this form and on the shared dialogs held in AppGlobals.Forms, then clears their
' colour overrides so the palette's own colours show, and saves settings. Other handlers play the
' selected channel, rebuild the channel list from _channelNames in A–Z or Z–A order, dock the chat
' panel and open the chat window, and show a caption on the social link labels only while hovered.
' The theme and sort handlers keep their menu check marks exclusive by setting every item by hand.
Imports ComponentFactory.Krypton.Toolkit

Partial Class MainForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Private Sub ApplyBlueTheme(ByVal sender As Object, ByVal e As EventArgs) Handles TsThemeBlue.Click
        ' Each form is switched separately because the palette is set per form. Only the forms
        ' named below are changed.
        Me.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        AppGlobals.Forms.FrmNewWindows.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        AppGlobals.Forms.FrmChat.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        AppGlobals.Forms.FrmEditFav.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        AppGlobals.Forms.FrmAbout.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        AppGlobals.Forms.FrmUrl.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        AppGlobals.Forms.FrmLstPass.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        AppGlobals.Forms.FrmNewLst.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue

        ' In Krypton, Color.Empty on a state override means "not set". Clearing Color1 and Color2
        ' removes colours a custom theme left behind, so the blue palette's colours come back for
        ' the background, border and header parts.
        AppGlobals.Forms.FrmNewLst.StateCommon.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmNewLst.StateCommon.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmNewLst.StateCommon.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmNewLst.StateCommon.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Content.ShortText.Color1 = Color.Empty
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Content.ShortText.Color2 = Color.Empty
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Content.LongText.Color1 = Color.Empty
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Content.LongText.Color2 = Color.Empty

        AppGlobals.Forms.FrmLstPass.StateCommon.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmLstPass.StateCommon.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmLstPass.StateCommon.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmLstPass.StateCommon.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Content.ShortText.Color1 = Color.Empty
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Content.ShortText.Color2 = Color.Empty
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Content.LongText.Color1 = Color.Empty
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Content.LongText.Color2 = Color.Empty

        AppGlobals.Forms.FrmUrl.StateCommon.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmUrl.StateCommon.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmUrl.StateCommon.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmUrl.StateCommon.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Content.ShortText.Color1 = Color.Empty
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Content.ShortText.Color2 = Color.Empty
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Content.LongText.Color1 = Color.Empty
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Content.LongText.Color2 = Color.Empty

        ' The same reset is repeated for each dialog. LongText header colours are cleared only for
        ' FrmNewLst, FrmLstPass, FrmUrl and FrmNewWindows, so any long-text override on the later
        ' forms is kept.
        AppGlobals.Forms.FrmNewWindows.StateCommon.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmNewWindows.StateCommon.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmNewWindows.StateCommon.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmNewWindows.StateCommon.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Content.ShortText.Color1 = Color.Empty
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Content.ShortText.Color2 = Color.Empty
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Content.LongText.Color1 = Color.Empty
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Content.LongText.Color2 = Color.Empty

        AppGlobals.Forms.FrmChat.StateCommon.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmChat.StateCommon.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmChat.StateCommon.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmChat.StateCommon.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmChat.StateCommon.Header.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmChat.StateCommon.Header.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmChat.StateCommon.Header.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmChat.StateCommon.Header.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmChat.StateCommon.Header.Content.ShortText.Color1 = Color.Empty
        AppGlobals.Forms.FrmChat.StateCommon.Header.Content.ShortText.Color2 = Color.Empty

        AppGlobals.Forms.FrmEditFav.StateCommon.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmEditFav.StateCommon.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmEditFav.StateCommon.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmEditFav.StateCommon.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmEditFav.StateCommon.Header.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmEditFav.StateCommon.Header.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmEditFav.StateCommon.Header.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmEditFav.StateCommon.Header.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmEditFav.StateCommon.Header.Content.ShortText.Color1 = Color.Empty
        AppGlobals.Forms.FrmEditFav.StateCommon.Header.Content.ShortText.Color2 = Color.Empty
        ' StateTracking is the hot-tracked (hovered) item look of FrmEditFav's channel list. It is
        ' cleared here so list hover colours also follow the palette.
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Content.ShortText.Color1 = Color.Empty
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Content.ShortText.Color2 = Color.Empty

        AppGlobals.Forms.FrmAbout.StateCommon.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmAbout.StateCommon.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmAbout.StateCommon.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmAbout.StateCommon.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmAbout.StateCommon.Header.Back.Color1 = Color.Empty
        AppGlobals.Forms.FrmAbout.StateCommon.Header.Back.Color2 = Color.Empty
        AppGlobals.Forms.FrmAbout.StateCommon.Header.Border.Color1 = Color.Empty
        AppGlobals.Forms.FrmAbout.StateCommon.Header.Border.Color2 = Color.Empty
        AppGlobals.Forms.FrmAbout.StateCommon.Header.Content.ShortText.Color1 = Color.Empty
        AppGlobals.Forms.FrmAbout.StateCommon.Header.Content.ShortText.Color2 = Color.Empty

        ' Unqualified StateCommon and the list controls below belong to this main form itself.
        StateCommon.Back.Color1 = Color.Empty
        StateCommon.Back.Color2 = Color.Empty
        StateCommon.Border.Color1 = Color.Empty
        StateCommon.Border.Color2 = Color.Empty
        StateCommon.Header.Back.Color1 = Color.Empty
        StateCommon.Header.Back.Color2 = Color.Empty
        StateCommon.Header.Border.Color1 = Color.Empty
        StateCommon.Header.Border.Color2 = Color.Empty
        StateCommon.Header.Content.ShortText.Color1 = Color.Empty
        StateCommon.Header.Content.ShortText.Color2 = Color.Empty

        ' Hover colours for the three item controls on this form: LstChannels, LstLive and
        ' ComboCategories.
        LstChannels.StateTracking.Item.Back.Color1 = Color.Empty
        LstChannels.StateTracking.Item.Back.Color2 = Color.Empty
        LstChannels.StateTracking.Item.Border.Color1 = Color.Empty
        LstChannels.StateTracking.Item.Border.Color2 = Color.Empty
        LstChannels.StateTracking.Item.Content.ShortText.Color1 = Color.Empty
        LstChannels.StateTracking.Item.Content.ShortText.Color2 = Color.Empty

        LstLive.StateTracking.Item.Back.Color1 = Color.Empty
        LstLive.StateTracking.Item.Back.Color2 = Color.Empty
        LstLive.StateTracking.Item.Border.Color1 = Color.Empty
        LstLive.StateTracking.Item.Border.Color2 = Color.Empty
        LstLive.StateTracking.Item.Content.ShortText.Color1 = Color.Empty
        LstLive.StateTracking.Item.Content.ShortText.Color2 = Color.Empty

        ComboCategories.StateTracking.Item.Back.Color1 = Color.Empty
        ComboCategories.StateTracking.Item.Back.Color2 = Color.Empty
        ComboCategories.StateTracking.Item.Border.Color1 = Color.Empty
        ComboCategories.StateTracking.Item.Border.Color2 = Color.Empty
        ComboCategories.StateTracking.Item.Content.ShortText.Color1 = Color.Empty
        ComboCategories.StateTracking.Item.Content.ShortText.Color2 = Color.Empty

        ' The theme items are not grouped, so all five check marks are set explicitly to leave
        ' only Blue checked.
        TsThemeSilver.Checked = False
        TsThemeBlue.Checked = True
        TsThemeDefault.Checked = False
        TsThemeBlack.Checked = False
        TsThemeCustom.Checked = False
        ' ArgbText is assigned before SaveSettings runs, so the saved settings see the value
        ' chosen for the blue theme.
        ArgbText = StringTable.GetString(9966)
        SaveSettings()
        ' Repaints the main form so the new palette shows at once, not on the next invalidation.
        Refresh()
    End Sub

    ''' <summary>
    ''' Nothing plays unless a channel is selected. The ads dialog below is still shown when
    ''' AdsEnabled is set, even with no selection.
    ''' </summary>
    Private Sub PlaySelectedChannel(ByVal sender As Object, ByVal e As EventArgs) Handles TsmPlay.Click, TsPlay.Click
        ' Play works only with a selection. The right-top header description is cleared before
        ' LaunchWindow receives the selected item's text.
        If Not LstChannels.SelectedItem = Nothing Then
            kryptonHeaderGroupRightTop.ValuesPrimary.Description = Nothing
            LaunchWindow(LstChannels.SelectedItem.ToString(), False)
        End If
        If AdsEnabled Then
            ' ShowDialog is modal with this form as owner, so the handler does not return until
            ' the ads form is closed.
            AppGlobals.Forms.FrmAds.ShowDialog(Me)
        End If
    End Sub

    Private Sub SortByNameAscending(ByVal sender As Object, ByVal e As EventArgs) Handles TsSortByNameAZ.Click
        ' The list is rebuilt first and the check marks are set afterwards; only one sort
        ' direction is ever checked.
        PopulateChannelList(True)
        TsSortByNameAZ.Checked = True
        TsSortByNameZA.Checked = False
    End Sub

    Private Sub SortByNameDescending(ByVal sender As Object, ByVal e As EventArgs) Handles TsSortByNameZA.Click
        ' Mirror of the ascending handler: rebuild Z–A, then swap the check marks.
        PopulateChannelList(False)
        TsSortByNameAZ.Checked = False
        TsSortByNameZA.Checked = True
    End Sub

    ''' <summary>
    ''' Refills LstChannels from _channelNames and never reorders _channelNames itself. Ascending
    ''' lets the list box sort its own items. Descending sorts a private copy and reverses it; for
    ''' example, {"b","A","c"} sorts to A, b, c and reverses to c, b, A. An empty _channelNames just
    ''' leaves the list empty.
    ''' </summary>
    Private Sub PopulateChannelList(ByVal ascending As Boolean)
        Dim sortedNames As List(Of String)
        If ascending Then
            ' The list is cleared before Sorted is turned on, so only the freshly added names get
            ' sorted.
            LstChannels.Items.Clear()
            LstChannels.Sorted = True
            LstChannels.Items.AddRange(_channelNames.ToArray())
        Else
            ' A copy is sorted so the source collection keeps its order for later calls.
            sortedNames = New List(Of String)
            sortedNames.AddRange(_channelNames.ToArray())
            sortedNames.Sort()
            sortedNames.Reverse()
            LstChannels.Items.Clear()
            ' Sorted must be False before AddRange. Otherwise the list box would sort the reversed
            ' names back into ascending order.
            LstChannels.Sorted = False
            LstChannels.Items.AddRange(sortedNames.ToArray())
            ' Clearing empties only the local copy; the list box already holds its own items.
            sortedNames.Clear()
        End If
    End Sub

    Private Sub ToggleNewWindowsPlayer(ByVal sender As Object, ByVal e As EventArgs) Handles TsPlayerNewWindows.Click

        ' Each case assigns Checked the value it already has, so this handler leaves the item's
        ' check state as it found it.
        Select Case TsPlayerNewWindows.Checked
            Case True : TsPlayerNewWindows.Checked = True
            Case False : TsPlayerNewWindows.Checked = False
        End Select

    End Sub

    ''' <summary>
    ''' The first call, while FixedPanel is still None, docks the bottom chat header. It fixes
    ''' Panel2 and the splitter, stores the header's height in _headerHeight, and pushes the
    ''' splitter toward the bottom so Panel2 is left near its minimum. With a preferred height of
    ''' 60, the minimum becomes 50. Later calls only uncheck TsHChat. Both paths then load the chat
    ''' pages and show FrmChat.
    ''' </summary>
    Private Sub OpenChatWindow(ByVal sender As Object, ByVal e As EventArgs) Handles TsChatNewWindows.Click

        ' Layout is suspended so the splitter, minimum size and distance changes are applied in
        ' one layout pass at ResumeLayout.
        kryptonSplitContainerVertical.SuspendLayout()

        If kryptonSplitContainerVertical.FixedPanel = FixedPanel.None Then
            kryptonSplitContainerVertical.FixedPanel = FixedPanel.Panel2
            kryptonSplitContainerVertical.IsSplitterFixed = True
            _headerHeight = kryptonHeaderGroupRightBottom.Height
            kryptonSplitContainerVertical.Panel2MinSize = (kryptonHeaderGroupRightBottom.PreferredSize.Height) - 10
            kryptonSplitContainerVertical.SplitterDistance = (kryptonSplitContainerVertical.Height)
            ' The arrow-up button shows the panel is collapsed and can be expanded.
            kryptonHeaderGroupRightBottom.ButtonSpecs(0).Type = PaletteButtonSpecStyle.ArrowUp
            TsHChat.Checked = True
            ' The chat browser and the browser tab are set up only on this first docking, each
            ' with Nothing as its argument.
            SetupChatBrowser(Nothing)
            UpdateBrowserTab(Nothing)
        Else
            TsHChat.Checked = False
        End If

        kryptonSplitContainerVertical.ResumeLayout()
        Refresh()
        ' The main chat page is navigated on every call, whichever branch ran above.
        AppGlobals.Forms.FrmChat.WebChat.Navigate(StringTable.GetString(12714))

        ' In VB, an empty string also equals Nothing here. The list's chat tab is removed; when an
        ' earlier call has removed it already, nothing changes.
        If _listChatUrl = Nothing Then
            AppGlobals.Forms.FrmChat.TabControl1.TabPages.Remove(AppGlobals.Forms.FrmChat.TabListChat)
        Else
            ' With a list chat address present, the list chat browser loads it instead.
            AppGlobals.Forms.FrmChat.WebLstChat.Navigate(_listChatUrl)
        End If

        ' Show is non-modal and reuses the same shared instance, so repeated clicks bring back one
        ' window rather than opening new ones.
        AppGlobals.Forms.FrmChat.Show()

    End Sub

    ''' <summary>
    ''' Each social label has a hover and leave pair. Hover fills in a caption from the string
    ''' table, and leave blanks it, so text shows only while the pointer is over the label.
    ''' </summary>
    Private Sub ShowFacebookLabel(ByVal sender As Object, ByVal e As EventArgs) Handles FacebookLabel.MouseHover
        FacebookLabel.Text = StringTable.GetString(2338)
    End Sub

    Private Sub HideFacebookLabel(ByVal sender As Object, ByVal e As EventArgs) Handles FacebookLabel.MouseLeave
        FacebookLabel.Text = String.Empty
    End Sub

    Private Sub ShowTwitterLabel(ByVal sender As Object, ByVal e As EventArgs) Handles LblTwitter.MouseHover
        ' Same hover pattern as above, with its own string-table entry.
        LblTwitter.Text = StringTable.GetString(2438)
    End Sub

    Private Sub HideTwitterLabel(ByVal sender As Object, ByVal e As EventArgs) Handles LblTwitter.MouseLeave
        LblTwitter.Text = String.Empty
    End Sub

    Private Sub ShowGooglePlusLabel(ByVal sender As Object, ByVal e As EventArgs) Handles GooglePlusLabel.MouseHover
        ' Same hover pattern; the caption is cleared again by the MouseLeave handler below.
        GooglePlusLabel.Text = StringTable.GetString(18054)
    End Sub

    Private Sub HideGooglePlusLabel(ByVal sender As Object, ByVal e As EventArgs) Handles GooglePlusLabel.MouseLeave
        GooglePlusLabel.Text = String.Empty
    End Sub

End Class
