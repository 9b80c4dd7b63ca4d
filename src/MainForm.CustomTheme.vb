' Recolors the main form and seven other forms from a single color the user picks in ColorDialog1.
' Once a color is accepted, every form is first switched to the Office2010Blue palette. Back,
' border, header back and header border colors are then overridden with the chosen color, as are
' item back and border colors on some lists. Header text is set to black or white depending on how
' light the color is. Finally the theme menu check marks are updated, the color is stored in
' ArgbText as a number string, and SaveSettings is called.
Imports ComponentFactory.Krypton.Toolkit
Imports System.Net.Sockets

Partial Friend Class MainForm
    Inherits KryptonForm

    ''' <summary>
    ''' Runs when the custom theme menu item is clicked. Nothing changes until the dialog returns a
    ''' result other than Cancel.
    ''' </summary>
    Private Sub ApplyCustomTheme(ByVal sender As Object, ByVal e As EventArgs) Handles TsThemeCustom.Click
        ' Reset clears the dialog's earlier state before it is shown, so a previous choice is not
        ' preselected and the stored ArgbText is not used to seed it.
        ColorDialog1.Reset()
        ' Only the Cancel result is filtered out. OK, or any other result, falls through to Case
        ' Else and applies the color.
        Select Case ColorDialog1.ShowDialog(Me)
            ' This branch is deliberately empty: a cancelled dialog leaves palettes, check marks
            ' and saved settings exactly as they were.
            Case Windows.Forms.DialogResult.Cancel
            Case Else
                ' The palette mode is set on every form before any StateCommon override. The
                ' overrides are layered on top of this base palette, and anything not overridden
                ' below keeps the Office2010Blue look.
                Me.PaletteMode = PaletteMode.Office2010Blue
                My.Forms.FrmNewWindows.PaletteMode = PaletteMode.Office2010Blue
                My.Forms.FrmChat.PaletteMode = PaletteMode.Office2010Blue
                My.Forms.FrmEditFav.PaletteMode = PaletteMode.Office2010Blue
                My.Forms.FrmAbout.PaletteMode = PaletteMode.Office2010Blue
                My.Forms.FrmUrl.PaletteMode = PaletteMode.Office2010Blue
                My.Forms.FrmLstPass.PaletteMode = PaletteMode.Office2010Blue
                My.Forms.FrmNewLst.PaletteMode = PaletteMode.Office2010Blue

                ' Color1 and Color2 are each pair of gradient endpoints, and both get the same
                ' value, so backgrounds, borders and headers draw as a flat color rather than a
                ' gradient.
                My.Forms.FrmNewWindows.StateCommon.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmNewWindows.StateCommon.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmNewWindows.StateCommon.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmNewWindows.StateCommon.Border.Color2 = ColorDialog1.Color
                My.Forms.FrmNewWindows.StateCommon.Header.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmNewWindows.StateCommon.Header.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmNewWindows.StateCommon.Header.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmNewWindows.StateCommon.Header.Border.Color2 = ColorDialog1.Color

                ' Computes darkness, not brightness. The weighted sum 0.299R + 0.587G + 0.114B is
                ' divided by 255 and subtracted from 1, giving 0 for white and 1 for black. For
                ' example, white (255,255,255) gives 1 - 255/255 = 0. Mid-gray (128,128,128) gives
                ' 1 - 128/255 ≈ 0.498.
                Dim colorBrightness As Double = 1 - ((0.299 * ColorDialog1.Color.R) + (0.587 * ColorDialog1.Color.G) + (0.114 * ColorDialog1.Color.B)) / 255
                ' A value below 0.5 means a light color, so black text is used. White and mid-gray
                ' (0.498) both land here.
                If colorBrightness < 0.5 Then
                    ' FrmNewWindows is the only form whose header long text is set as well as its
                    ' short text. Every other form gets short text only.
                    My.Forms.FrmNewWindows.StateCommon.Header.Content.ShortText.Color1 = Color.Black
                    My.Forms.FrmNewWindows.StateCommon.Header.Content.ShortText.Color2 = Color.Black
                    My.Forms.FrmNewWindows.StateCommon.Header.Content.LongText.Color1 = Color.Black
                    My.Forms.FrmNewWindows.StateCommon.Header.Content.LongText.Color2 = Color.Black
                    My.Forms.FrmChat.StateCommon.Header.Content.ShortText.Color1 = Color.Black
                    My.Forms.FrmChat.StateCommon.Header.Content.ShortText.Color2 = Color.Black
                    My.Forms.FrmEditFav.StateCommon.Header.Content.ShortText.Color1 = Color.Black
                    My.Forms.FrmEditFav.StateCommon.Header.Content.ShortText.Color2 = Color.Black
                    ' FrmEditFav's LstChannels and the main form's LstChannels and ComboCategories
                    ' also get their tracking item text colored, so it stays readable over the
                    ' item back color set further down.
                    My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Content.ShortText.Color1 = Color.Black
                    My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Content.ShortText.Color2 = Color.Black
                    My.Forms.FrmAbout.StateCommon.Header.Content.ShortText.Color1 = Color.Black
                    My.Forms.FrmAbout.StateCommon.Header.Content.ShortText.Color2 = Color.Black
                    My.Forms.FrmLstPass.StateCommon.Header.Content.ShortText.Color1 = Color.Black
                    My.Forms.FrmLstPass.StateCommon.Header.Content.ShortText.Color2 = Color.Black
                    My.Forms.FrmUrl.StateCommon.Header.Content.ShortText.Color1 = Color.Black
                    My.Forms.FrmUrl.StateCommon.Header.Content.ShortText.Color2 = Color.Black
                    My.Forms.FrmNewLst.StateCommon.Header.Content.ShortText.Color1 = Color.Black
                    My.Forms.FrmNewLst.StateCommon.Header.Content.ShortText.Color2 = Color.Black
                    StateCommon.Header.Content.ShortText.Color1 = Color.Black
                    StateCommon.Header.Content.ShortText.Color2 = Color.Black
                    LstChannels.StateTracking.Item.Content.ShortText.Color1 = Color.Black
                    LstChannels.StateTracking.Item.Content.ShortText.Color2 = Color.Black
                    ComboCategories.StateTracking.Item.Content.ShortText.Color1 = Color.Black
                    ComboCategories.StateTracking.Item.Content.ShortText.Color2 = Color.Black
                Else
                    ' This list of targets mirrors the black branch entry for entry. When a form
                    ' or control is added to one branch, add it to the other, or its text will
                    ' keep its old color in one case.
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
                    My.Forms.FrmLstPass.StateCommon.Header.Content.ShortText.Color1 = Color.White
                    My.Forms.FrmLstPass.StateCommon.Header.Content.ShortText.Color2 = Color.White
                    My.Forms.FrmUrl.StateCommon.Header.Content.ShortText.Color1 = Color.White
                    My.Forms.FrmUrl.StateCommon.Header.Content.ShortText.Color2 = Color.White
                    My.Forms.FrmNewLst.StateCommon.Header.Content.ShortText.Color1 = Color.White
                    My.Forms.FrmNewLst.StateCommon.Header.Content.ShortText.Color2 = Color.White
                    StateCommon.Header.Content.ShortText.Color1 = Color.White
                    StateCommon.Header.Content.ShortText.Color2 = Color.White
                    LstChannels.StateTracking.Item.Content.ShortText.Color1 = Color.White
                    LstChannels.StateTracking.Item.Content.ShortText.Color2 = Color.White
                    ComboCategories.StateTracking.Item.Content.ShortText.Color1 = Color.White
                    ComboCategories.StateTracking.Item.Content.ShortText.Color2 = Color.White
                End If

                ' The remaining six forms get the same four back, border, header back and header
                ' border pairs already given to FrmNewWindows.
                My.Forms.FrmChat.StateCommon.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmChat.StateCommon.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmChat.StateCommon.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmChat.StateCommon.Border.Color2 = ColorDialog1.Color
                My.Forms.FrmChat.StateCommon.Header.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmChat.StateCommon.Header.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmChat.StateCommon.Header.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmChat.StateCommon.Header.Border.Color2 = ColorDialog1.Color
                My.Forms.FrmEditFav.StateCommon.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmEditFav.StateCommon.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmEditFav.StateCommon.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmEditFav.StateCommon.Border.Color2 = ColorDialog1.Color
                My.Forms.FrmEditFav.StateCommon.Header.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmEditFav.StateCommon.Header.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmEditFav.StateCommon.Header.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmEditFav.StateCommon.Header.Border.Color2 = ColorDialog1.Color
                ' StateTracking is the Krypton state used while an item is hot-tracked under the
                ' mouse. Its item back and border take the chosen color, and its text was set to
                ' black or white above.
                My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Border.Color2 = ColorDialog1.Color
                My.Forms.FrmAbout.StateCommon.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmAbout.StateCommon.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmAbout.StateCommon.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmAbout.StateCommon.Border.Color2 = ColorDialog1.Color
                My.Forms.FrmAbout.StateCommon.Header.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmAbout.StateCommon.Header.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmAbout.StateCommon.Header.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmAbout.StateCommon.Header.Border.Color2 = ColorDialog1.Color
                My.Forms.FrmNewLst.StateCommon.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmNewLst.StateCommon.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmNewLst.StateCommon.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmNewLst.StateCommon.Border.Color2 = ColorDialog1.Color
                My.Forms.FrmNewLst.StateCommon.Header.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmNewLst.StateCommon.Header.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmNewLst.StateCommon.Header.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmNewLst.StateCommon.Header.Border.Color2 = ColorDialog1.Color
                My.Forms.FrmLstPass.StateCommon.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmLstPass.StateCommon.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmLstPass.StateCommon.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmLstPass.StateCommon.Border.Color2 = ColorDialog1.Color
                My.Forms.FrmLstPass.StateCommon.Header.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmLstPass.StateCommon.Header.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmLstPass.StateCommon.Header.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmLstPass.StateCommon.Header.Border.Color2 = ColorDialog1.Color
                My.Forms.FrmUrl.StateCommon.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmUrl.StateCommon.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmUrl.StateCommon.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmUrl.StateCommon.Border.Color2 = ColorDialog1.Color
                My.Forms.FrmUrl.StateCommon.Header.Back.Color1 = ColorDialog1.Color
                My.Forms.FrmUrl.StateCommon.Header.Back.Color2 = ColorDialog1.Color
                My.Forms.FrmUrl.StateCommon.Header.Border.Color1 = ColorDialog1.Color
                My.Forms.FrmUrl.StateCommon.Header.Border.Color2 = ColorDialog1.Color

                ' The unqualified StateCommon here belongs to the main form itself, which gets the
                ' same four color pairs as the other forms.
                StateCommon.Back.Color1 = ColorDialog1.Color
                StateCommon.Back.Color2 = ColorDialog1.Color
                StateCommon.Border.Color1 = ColorDialog1.Color
                StateCommon.Border.Color2 = ColorDialog1.Color
                StateCommon.Header.Back.Color1 = ColorDialog1.Color
                StateCommon.Header.Back.Color2 = ColorDialog1.Color
                StateCommon.Header.Border.Color1 = ColorDialog1.Color
                StateCommon.Header.Border.Color2 = ColorDialog1.Color
                ' LstChannels, LstLive and ComboCategories on the main form get tracking item back
                ' and border colors. Only LstChannels and ComboCategories had their tracking text
                ' colored earlier.
                LstChannels.StateTracking.Item.Back.Color1 = ColorDialog1.Color
                LstChannels.StateTracking.Item.Back.Color2 = ColorDialog1.Color
                LstChannels.StateTracking.Item.Border.Color1 = ColorDialog1.Color
                LstChannels.StateTracking.Item.Border.Color2 = ColorDialog1.Color
                LstLive.StateTracking.Item.Back.Color1 = ColorDialog1.Color
                LstLive.StateTracking.Item.Back.Color2 = ColorDialog1.Color
                LstLive.StateTracking.Item.Border.Color1 = ColorDialog1.Color
                LstLive.StateTracking.Item.Border.Color2 = ColorDialog1.Color
                ComboCategories.StateTracking.Item.Back.Color1 = ColorDialog1.Color
                ComboCategories.StateTracking.Item.Back.Color2 = ColorDialog1.Color
                ComboCategories.StateTracking.Item.Border.Color1 = ColorDialog1.Color
                ComboCategories.StateTracking.Item.Border.Color2 = ColorDialog1.Color

                ' The four preset theme items are unchecked and the custom item is checked, so
                ' exactly one theme entry shows as selected in the menu.
                TsThemeSilver.Checked = False
                TsThemeBlue.Checked = False
                TsThemeDefault.Checked = False
                TsThemeBlack.Checked = False
                TsThemeCustom.Checked = True
                ' ToArgb packs alpha, red, green and blue into one signed 32-bit integer, which is
                ' then stored as text. Opaque white becomes "-1" and opaque black becomes
                ' "-16777216".
                ArgbText = ColorDialog1.Color.ToArgb().ToString()
                ' Called only after ArgbText has been assigned, so the save runs with the new
                ' value already in place.
                SaveSettings()
                ' Only the main form is explicitly repainted here; the other forms are not
                ' refreshed by this method.
                Me.Refresh()
        End Select

    End Sub
End Class
