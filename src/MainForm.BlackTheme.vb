' Switches the main window and its dialogs to Krypton's built-in black palette in response to a
' single menu click. The handler works in a fixed sequence: it sets the palette on each form, then
' clears the per-state colour overrides on each form and on selected lists, then updates the theme
' menu ticks, and finally persists the settings and repaints. Every colour reset uses the same
' local value, so changing that one variable changes what every override below is set to. The
' menu, ArgbText and SaveSettings steps come last, after every form has been restyled.
Imports ComponentFactory.Krypton.Toolkit

Partial Class MainForm
    Inherits KryptonForm
    ''' <summary>
    ''' Menu handler for the black theme. It sets the main window and every dialog in
    ''' AppGlobals.Forms to the Office 2007 Black palette and wipes their per-control colour
    ''' overrides. Then it ticks only the black menu entry, records the theme and saves. Each
    ''' AppGlobals.Forms entry used below is made on its first access if it does not exist yet.
    ''' </summary>
    Private Sub ApplyBlackTheme(sender As Object, e As EventArgs) Handles TsThemeBlack.Click
        ' Nothing assigned to a Color structure yields its default value, Color.Empty, which
        ' Krypton treats as "no colour set". Each Color1 or Color2 written with this value drops a
        ' custom colour, so the black palette's own colour is drawn in its place.
        Dim themeColor As Color = Nothing
        ' PaletteMode selects one of Krypton's built-in palettes for this form. Any state that has
        ' no colour override of its own draws from that palette.
        Me.PaletteMode = PaletteMode.Office2007Black
        ' Each dialog gets the same palette as the main window, so the dialogs match it. All the
        ' palettes are assigned before any override is cleared.
        AppGlobals.Forms.FrmNewWindows.PaletteMode = PaletteMode.Office2007Black
        AppGlobals.Forms.FrmChat.PaletteMode = PaletteMode.Office2007Black
        AppGlobals.Forms.FrmEditFav.PaletteMode = PaletteMode.Office2007Black
        AppGlobals.Forms.FrmAbout.PaletteMode = PaletteMode.Office2007Black
        AppGlobals.Forms.FrmUrl.PaletteMode = PaletteMode.Office2007Black
        AppGlobals.Forms.FrmLstPass.PaletteMode = PaletteMode.Office2007Black
        AppGlobals.Forms.FrmNewLst.PaletteMode = PaletteMode.Office2007Black
        ' Each element has a Color1 and Color2 pair, and both are cleared so that neither end
        ' keeps a custom colour. For this dialog and the next two, the reset covers back, border,
        ' header back, header border, and both the ShortText and LongText header colours.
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
        ' This dialog gets the same full set of resets as the previous three, LongText header
        ' colours included.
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
        ' For the chat, favourites-edit and about dialogs, and for the main window, only the
        ' header's ShortText colours are reset. LongText keeps whatever value it had before this
        ' handler ran.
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
        ' Besides its form-level states, the favourites-edit dialog has a LstChannels list whose
        ' StateTracking item colours are cleared here. StateTracking is the style Krypton uses for
        ' the item under the mouse. Only back, border and ShortText are covered.
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Back.Color1 = themeColor
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Back.Color2 = themeColor
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Border.Color1 = themeColor
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Border.Color2 = themeColor
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Content.ShortText.Color1 = themeColor
        AppGlobals.Forms.FrmEditFav.LstChannels.StateTracking.Item.Content.ShortText.Color2 = themeColor
        ' The about dialog gets the same form-level reset as the chat dialog, with no list of its
        ' own to clear.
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
        ' The unqualified StateCommon here, and the lists and combo that follow, belong to this
        ' main window rather than to any dialog.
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
        ' The main window's channel list receives the same tracking-item reset as the favourites
        ' dialog's list: back, border and ShortText, each with both colours.
        LstChannels.StateTracking.Item.Back.Color1 = themeColor
        LstChannels.StateTracking.Item.Back.Color2 = themeColor
        LstChannels.StateTracking.Item.Border.Color1 = themeColor
        LstChannels.StateTracking.Item.Border.Color2 = themeColor
        LstChannels.StateTracking.Item.Content.ShortText.Color1 = themeColor
        LstChannels.StateTracking.Item.Content.ShortText.Color2 = themeColor
        ' LstLive gets the same three-part tracking reset, so hovering over it shows palette
        ' colours instead of a custom highlight.
        LstLive.StateTracking.Item.Back.Color1 = themeColor
        LstLive.StateTracking.Item.Back.Color2 = themeColor
        LstLive.StateTracking.Item.Border.Color1 = themeColor
        LstLive.StateTracking.Item.Border.Color2 = themeColor
        LstLive.StateTracking.Item.Content.ShortText.Color1 = themeColor
        LstLive.StateTracking.Item.Content.ShortText.Color2 = themeColor
        ' The category combo's drop-down items are reset in the same way, which completes the
        ' override clearing before the menu state is touched.
        ComboCategories.StateTracking.Item.Back.Color1 = themeColor
        ComboCategories.StateTracking.Item.Back.Color2 = themeColor
        ComboCategories.StateTracking.Item.Border.Color1 = themeColor
        ComboCategories.StateTracking.Item.Border.Color2 = themeColor
        ComboCategories.StateTracking.Item.Content.ShortText.Color1 = themeColor
        ComboCategories.StateTracking.Item.Content.ShortText.Color2 = themeColor
        ' After these five assignments, exactly one theme entry is checked, the black one. This
        ' holds whichever theme was checked before, so the menu behaves like a radio group.
        TsThemeSilver.Checked = False
        TsThemeBlue.Checked = False
        TsThemeDefault.Checked = False
        TsThemeBlack.Checked = True
        TsThemeCustom.Checked = False
        ' ArgbText takes a fixed entry from StringTable.aqd for this theme. It is assigned before
        ' SaveSettings is called, so that call sees the new value.
        ArgbText = StringTable.aqd(9880)
        ' SaveSettings runs only after every form, list and menu entry has been updated.
        SaveSettings()
        ' Refresh repaints only the main window at once; the dialogs are not refreshed here.
        Me.Refresh()
    End Sub
End Class
