' Runs the main window's startup work once the form is first shown, and handles the command that
' restores the default theme. The startup path may first show the settings dialog, then decides
' from stored settings and a value in the loaded configuration document whether ads are enabled.
' It then starts the background workers that load the channel and live lists and either sets up
' the chat browser or collapses the chat pane. When a list or the chat is not loaded, its split
' container is locked with the lower panel shrunk to its header. The theme handler puts this form
' and seven shared forms on the system palette, writes one color into their state overrides,
' updates the theme menu checks and saves settings.
Imports ComponentFactory.Krypton.Toolkit

Partial Class MainForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    ''' <summary>
    ''' Because it handles Shown, this runs after the form is first displayed and its controls have
    ''' real sizes, which the panel-collapsing code below reads.
    ''' </summary>
    Private Sub RunStartupSequence(sender As Object, e As EventArgs) Handles MyBase.Shown
        If My.Settings.FirstStartUp Then
            ' The dialog is modal over the main form, so the rest of startup waits until it closes
            ' and any settings it saves are already in place when My.Settings is read below.
            AppGlobals.Forms.FrmSettings.ShowDialog(Me)
        End If

        ' The progress indicator stays visible while the ad decision is made and is hidden again
        ' once that decision is finished.
        ProgLoad.Visible = True

        ' VB "/" divides as Double and CInt rounds half to even, so Depth = 320 gives 10 and Depth = 336
        ' (10.5) also gives 10. Height is scaled the same way.
        Dim dayValue As Integer = CInt(My.Settings.Depth / 32)
        Dim hourValue As Integer = CInt(My.Settings.Height / 32)

        ' Example: Depth = 320 gives dayValue 10, so this branch is taken only when
        ' LastChecked.Day is 10.
        If dayValue = LastChecked.Day Then
            ' The node is found by an XPath taken from the string table, and its text is trimmed
            ' before parsing.
            Dim configText As String = _configDocument.SelectSingleNode(StringTable.aqd(19018)).InnerText.Trim()
            ' Val reads only a leading number and returns 0 when the text has none, so the offset
            ' is then 0. CInt rounds any fraction half to even.
            _adHourOffset = CInt(Val(configText))
            ' Example: with Height = 256, hourValue is 8; with an offset of 3, ads stay off while
            ' LastChecked.Hour is below 11. At hour 11 or later the ad configuration is loaded and
            ' ads are enabled.
            If LastChecked.Hour < hourValue + _adHourOffset Then
                AdsEnabled = False
            Else
                LoadAdConfiguration()
                AdsEnabled = True
            End If
        Else
            ' On a day other than the stored one, the ad configuration is reloaded but AdsEnabled
            ' keeps whatever value it already had.
            LoadAdConfiguration()
        End If

        ProgLoad.Visible = False

        ' And evaluates both operands, unlike AndAlso, so network availability is queried even
        ' when LoadChannels is False. The lists load only when both conditions are true.
        If LoadChannels And AppGlobals.Computer.Network.IsAvailable Then
            ProgLoad.Visible = True
            ' RunWorkerAsync throws InvalidOperationException if the worker is already running, so
            ' it is started only when idle.
            If Not BgwXml.IsBusy Then
                BgwXml.RunWorkerAsync()
            End If

            If _liveListEnabled Then
                ' Image index 1 marks the live list as enabled and index 0 as disabled. Refresh
                ' repaints the header immediately instead of waiting for the next paint.
                KryptonHeaderGroup1.ValuesPrimary.Image = ImageList1.Images(1)
                Me.KryptonHeaderGroup1.Refresh()
                ProgLoad.Visible = True
                If Not BgwLive.IsBusy Then
                    BgwLive.RunWorkerAsync()
                End If
            Else
                KryptonHeaderGroup1.ValuesPrimary.Image = ImageList1.Images(0)
                Me.KryptonHeaderGroup1.Refresh()
                ' Layout is suspended so the several split-container changes are applied together
                ' when ResumeLayout runs.
                KryptonSplitContainer1.SuspendLayout()
                KryptonSplitContainer1.FixedPanel = FixedPanel.Panel2
                KryptonSplitContainer1.IsSplitterFixed = True
                ' _headerHeight keeps the header's height from before the collapse. The chat
                ' branch below writes the same field, so when both panes collapse the chat
                ' header's value is the one left.
                _headerHeight = KryptonHeaderGroup1.Height
                Dim headerSize As Size = KryptonHeaderGroup1.PreferredSize
                ' Example: a preferred header height of 40 gives a minimum of 30 for the lower
                ' panel.
                Dim panelMinSize As Integer = headerSize.Height - 10
                KryptonSplitContainer1.Panel2MinSize = panelMinSize
                ' Asking for a splitter distance equal to the full height pushes the splitter
                ' toward the bottom, leaving the lower panel near its minimum, so mostly the
                ' header strip shows.
                Me.KryptonSplitContainer1.SplitterDistance = Me.KryptonSplitContainer1.Height
                ' The arrow on this button is switched to point up to match the collapsed state.
                KryptonHeaderGroup1.ButtonSpecs(1).Type = PaletteButtonSpecStyle.ArrowUp
                KryptonSplitContainer1.ResumeLayout()
            End If
        End If

        If LoadChat And AppGlobals.Computer.Network.IsAvailable Then
            ' The chat browser is set up with a string from the string table. The collapsed path
            ' below calls the same method with Nothing instead.
            SetupChatBrowser(StringTable.aqd(12714))
        Else
            ' The toolbar and tray menu pairs are kept in step so both show chat as not loaded.
            TsLoadChatTrue.Checked = False
            TsLoadChatFalse.Checked = True
            SysTryLoadChatTrue.Checked = False
            SysTryLoadChatFalse.Checked = True
            kryptonSplitContainerVertical.SuspendLayout()
            kryptonSplitContainerVertical.FixedPanel = FixedPanel.Panel2
            kryptonSplitContainerVertical.IsSplitterFixed = True
            _headerHeight = kryptonHeaderGroupRightBottom.Height
            Dim headerSize As Size = kryptonHeaderGroupRightBottom.PreferredSize
            Dim verticalMinSize As Integer = headerSize.Height - 10
            kryptonSplitContainerVertical.Panel2MinSize = verticalMinSize
            kryptonSplitContainerVertical.SplitterDistance = kryptonSplitContainerVertical.Height
            kryptonHeaderGroupRightBottom.ButtonSpecs(0).Type = PaletteButtonSpecStyle.ArrowUp
            TsHChat.Checked = True
            SetupChatBrowser(Nothing)
            kryptonSplitContainerVertical.ResumeLayout()
        End If

        ' ApplyViewState runs last with Nothing for its arguments, so it sees the final state of
        ' both split containers.
        ApplyViewState(Nothing, Nothing, Nothing)
    End Sub

    Private Sub ApplyDefaultTheme(sender As Object, e As EventArgs) Handles TsThemeDefault.Click
        ' themeColor is never assigned, so it holds Color.Empty, the default of the Color
        ' structure. Every assignment below therefore writes Color.Empty into the state overrides.
        Dim themeColor As Color

        ' The main form and the seven shared forms are all switched to the same system palette
        ' before their override colors are set.
        Me.PaletteMode = PaletteMode.ProfessionalSystem
        AppGlobals.Forms.FrmNewWindows.PaletteMode = PaletteMode.ProfessionalSystem
        AppGlobals.Forms.FrmChat.PaletteMode = PaletteMode.ProfessionalSystem
        AppGlobals.Forms.FrmEditFav.PaletteMode = PaletteMode.ProfessionalSystem
        AppGlobals.Forms.FrmAbout.PaletteMode = PaletteMode.ProfessionalSystem
        AppGlobals.Forms.FrmUrl.PaletteMode = PaletteMode.ProfessionalSystem
        AppGlobals.Forms.FrmLstPass.PaletteMode = PaletteMode.ProfessionalSystem
        AppGlobals.Forms.FrmNewLst.PaletteMode = PaletteMode.ProfessionalSystem

        ' Each form gets the same pattern: back, border, header back, header border and header
        ' text colors, with Color1 and Color2 both set.
        AppGlobals.Forms.FrmNewLst.StateCommon.Back.Color1 = themeColor
        AppGlobals.Forms.FrmNewLst.StateCommon.Back.Color2 = themeColor
        AppGlobals.Forms.FrmNewLst.StateCommon.Border.Color1 = themeColor
        AppGlobals.Forms.FrmNewLst.StateCommon.Border.Color2 = themeColor
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Back.Color1 = themeColor
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Back.Color2 = themeColor
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Border.Color1 = themeColor
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Border.Color2 = themeColor
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Content.ShortText.Color1 = themeColor
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Content.ShortText.Color2 = themeColor
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Content.LongText.Color1 = themeColor
        AppGlobals.Forms.FrmNewLst.StateCommon.Header.Content.LongText.Color2 = themeColor

        AppGlobals.Forms.FrmLstPass.StateCommon.Back.Color1 = themeColor
        AppGlobals.Forms.FrmLstPass.StateCommon.Back.Color2 = themeColor
        AppGlobals.Forms.FrmLstPass.StateCommon.Border.Color1 = themeColor
        AppGlobals.Forms.FrmLstPass.StateCommon.Border.Color2 = themeColor
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Back.Color1 = themeColor
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Back.Color2 = themeColor
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Border.Color1 = themeColor
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Border.Color2 = themeColor
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Content.ShortText.Color1 = themeColor
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Content.ShortText.Color2 = themeColor
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Content.LongText.Color1 = themeColor
        AppGlobals.Forms.FrmLstPass.StateCommon.Header.Content.LongText.Color2 = themeColor

        AppGlobals.Forms.FrmUrl.StateCommon.Back.Color1 = themeColor
        AppGlobals.Forms.FrmUrl.StateCommon.Back.Color2 = themeColor
        AppGlobals.Forms.FrmUrl.StateCommon.Border.Color1 = themeColor
        AppGlobals.Forms.FrmUrl.StateCommon.Border.Color2 = themeColor
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Back.Color1 = themeColor
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Back.Color2 = themeColor
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Border.Color1 = themeColor
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Border.Color2 = themeColor
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Content.ShortText.Color1 = themeColor
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Content.ShortText.Color2 = themeColor
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Content.LongText.Color1 = themeColor
        AppGlobals.Forms.FrmUrl.StateCommon.Header.Content.LongText.Color2 = themeColor

        AppGlobals.Forms.FrmNewWindows.StateCommon.Back.Color1 = themeColor
        AppGlobals.Forms.FrmNewWindows.StateCommon.Back.Color2 = themeColor
        AppGlobals.Forms.FrmNewWindows.StateCommon.Border.Color1 = themeColor
        AppGlobals.Forms.FrmNewWindows.StateCommon.Border.Color2 = themeColor
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Back.Color1 = themeColor
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Back.Color2 = themeColor
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Border.Color1 = themeColor
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Border.Color2 = themeColor
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Content.ShortText.Color1 = themeColor
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Content.ShortText.Color2 = themeColor
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Content.LongText.Color1 = themeColor
        AppGlobals.Forms.FrmNewWindows.StateCommon.Header.Content.LongText.Color2 = themeColor

        AppGlobals.Forms.FrmChat.StateCommon.Back.Color1 = themeColor
        AppGlobals.Forms.FrmChat.StateCommon.Back.Color2 = themeColor
        AppGlobals.Forms.FrmChat.StateCommon.Border.Color1 = themeColor
        AppGlobals.Forms.FrmChat.StateCommon.Border.Color2 = themeColor
        AppGlobals.Forms.FrmChat.StateCommon.Header.Back.Color1 = themeColor
        AppGlobals.Forms.FrmChat.StateCommon.Header.Back.Color2 = themeColor
        AppGlobals.Forms.FrmChat.StateCommon.Header.Border.Color1 = themeColor
        AppGlobals.Forms.FrmChat.StateCommon.Header.Border.Color2 = themeColor
        AppGlobals.Forms.FrmChat.StateCommon.Header.Content.ShortText.Color1 = themeColor
        AppGlobals.Forms.FrmChat.StateCommon.Header.Content.ShortText.Color2 = themeColor

        AppGlobals.Forms.FrmEditFav.StateCommon.Back.Color1 = themeColor
        AppGlobals.Forms.FrmEditFav.StateCommon.Back.Color2 = themeColor
        AppGlobals.Forms.FrmEditFav.StateCommon.Border.Color1 = themeColor
        AppGlobals.Forms.FrmEditFav.StateCommon.Border.Color2 = themeColor
        AppGlobals.Forms.FrmEditFav.StateCommon.Header.Back.Color1 = themeColor
        AppGlobals.Forms.FrmEditFav.StateCommon.Header.Back.Color2 = themeColor
        AppGlobals.Forms.FrmEditFav.StateCommon.Header.Border.Color1 = themeColor
        AppGlobals.Forms.FrmEditFav.StateCommon.Header.Border.Color2 = themeColor
        AppGlobals.Forms.FrmEditFav.StateCommon.Header.Content.ShortText.Color1 = themeColor
        AppGlobals.Forms.FrmEditFav.StateCommon.Header.Content.ShortText.Color2 = themeColor
        ' Besides its form states, the favorites editor's channel list gets its item tracking
        ' colors set here.
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Back.Color1 = themeColor
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Back.Color2 = themeColor
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Border.Color1 = themeColor
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Border.Color2 = themeColor
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Content.ShortText.Color1 = themeColor
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Content.ShortText.Color2 = themeColor

        AppGlobals.Forms.FrmAbout.StateCommon.Back.Color1 = themeColor
        AppGlobals.Forms.FrmAbout.StateCommon.Back.Color2 = themeColor
        AppGlobals.Forms.FrmAbout.StateCommon.Border.Color1 = themeColor
        AppGlobals.Forms.FrmAbout.StateCommon.Border.Color2 = themeColor
        AppGlobals.Forms.FrmAbout.StateCommon.Header.Back.Color1 = themeColor
        AppGlobals.Forms.FrmAbout.StateCommon.Header.Back.Color2 = themeColor
        AppGlobals.Forms.FrmAbout.StateCommon.Header.Border.Color1 = themeColor
        AppGlobals.Forms.FrmAbout.StateCommon.Header.Border.Color2 = themeColor
        AppGlobals.Forms.FrmAbout.StateCommon.Header.Content.ShortText.Color1 = themeColor
        AppGlobals.Forms.FrmAbout.StateCommon.Header.Content.ShortText.Color2 = themeColor

        ' The main form's own state colors are written the same way as the shared forms'.
        StateCommon.Back.Color1 = themeColor
        StateCommon.Back.Color2 = themeColor
        StateCommon.Border.Color1 = themeColor
        StateCommon.Border.Color2 = themeColor
        StateCommon.Header.Back.Color1 = themeColor
        StateCommon.Header.Back.Color2 = themeColor
        StateCommon.Header.Border.Color1 = themeColor
        StateCommon.Header.Border.Color2 = themeColor
        StateCommon.Header.Content.ShortText.Color1 = themeColor
        StateCommon.Header.Content.ShortText.Color2 = themeColor

        ' The tracking colors of the main form's lists and category combo are handled separately
        ' from the form's state colors.
        LstChannels.StateTracking.Item.Back.Color1 = themeColor
        LstChannels.StateTracking.Item.Back.Color2 = themeColor
        LstChannels.StateTracking.Item.Border.Color1 = themeColor
        LstChannels.StateTracking.Item.Border.Color2 = themeColor
        LstChannels.StateTracking.Item.Content.ShortText.Color1 = themeColor
        LstChannels.StateTracking.Item.Content.ShortText.Color2 = themeColor

        LstLive.StateTracking.Item.Back.Color1 = themeColor
        LstLive.StateTracking.Item.Back.Color2 = themeColor
        LstLive.StateTracking.Item.Border.Color1 = themeColor
        LstLive.StateTracking.Item.Border.Color2 = themeColor
        LstLive.StateTracking.Item.Content.ShortText.Color1 = themeColor
        LstLive.StateTracking.Item.Content.ShortText.Color2 = themeColor

        ComboCategories.StateTracking.Item.Back.Color1 = themeColor
        ComboCategories.StateTracking.Item.Back.Color2 = themeColor
        ComboCategories.StateTracking.Item.Border.Color1 = themeColor
        ComboCategories.StateTracking.Item.Border.Color2 = themeColor
        ComboCategories.StateTracking.Item.Content.ShortText.Color1 = themeColor
        ComboCategories.StateTracking.Item.Content.ShortText.Color2 = themeColor

        ' Only the Default item is left checked, so the theme menu behaves like a single choice.
        TsThemeSilver.Checked = False
        TsThemeBlue.Checked = False
        TsThemeDefault.Checked = True
        TsThemeBlack.Checked = False
        TsThemeCustom.Checked = False

        ' ArgbText gets a fixed value from the string table, and SaveSettings then persists it
        ' along with the rest.
        ArgbText = StringTable.aqd(9834)
        SaveSettings()
        ' Only this form is refreshed here. The shared forms pick up their new palette when they
        ' next paint.
        Me.Refresh()
    End Sub

End Class
