' Filters the channel list box by search text or by category, and switches this form and several
' other forms to the Krypton Office 2007 Silver palette. Filtering reads two shared fields:
' _channelNames, a list of display names, and _channelNodes, a set of XML elements. The category
' branch rebuilds _channelNames, so a later text search only narrows the names in the current
' category. The theme handler sets the palette mode, then resets colour overrides to Color.Empty
' so the palette's own colours show. It then updates the theme menu check marks, stores a value in
' ArgbText and calls SaveSettings.
Imports System.Xml
Imports ComponentFactory.Krypton.Toolkit

Partial Class MainForm
    Inherits KryptonForm


    ''' <summary>
    ''' Runs on every change to the search box. Search text wins over the category, and when both
    ''' are empty nothing happens and the list stays as it is.
    ''' </summary>
    Private Sub FilterChannels(ByVal sender As Object, ByVal e As EventArgs) Handles TxtSearch.TextChanged
        If TxtSearch.Text <> String.Empty Then
            ' Matches are collected first so the list box can be replaced with one AddRange call
            ' instead of being updated item by item.
            Dim AllLists = New List(Of String)()
            For Each Item As String In _channelNames
                ' Both sides are lower-cased, which makes this a case-insensitive substring test;
                ' for example, typing "News" matches "BBC NEWS HD" because "bbc news hd" contains
                ' "news".
                If Item.ToLower().Contains(TxtSearch.Text.ToLower()) Then
                    AllLists.Add(Item)
                End If
            Next
            ' Only the list box is replaced here and _channelNames is left untouched, so each
            ' keystroke filters the same full set of names rather than the previous result.
            LstChannels.Items.Clear()
            LstChannels.Items.AddRange(AllLists.ToArray())
            ' Leaving here skips the category branch, which would otherwise clear _channelNames
            ' and undo the search.
            Return

        ElseIf ComboCategories.Text <> String.Empty Then
            LstChannels.Items.Clear()
            ' _channelNames is cleared together with the list box so that it always mirrors what
            ' is shown, and later searches only see this category's names.
            _channelNames.Clear()

            ' When the category text equals the StringTable entry 17390, every node is listed and
            ' no category comparison is made.
            If ComboCategories.Text.ToString() = StringTable.aqd(17390) Then
                For Each links As XmlElement In _channelNodes
                    ' The XmlElement indexer returns the first child element whose name is the
                    ' StringTable entry 17400, and its InnerText is used as the display name. If a
                    ' node has no such child, the indexer returns Nothing and reading InnerText
                    ' raises a NullReferenceException.
                    LstChannels.Items.Add(links(StringTable.aqd(17400)).InnerText)
                    _channelNames.Add(links(StringTable.aqd(17400)).InnerText)
                Next
                Return
            End If

            ' Every other category keeps only the nodes whose child named by StringTable entry
            ' 17414 has text exactly equal to the category. This is an ordinal, case-sensitive
            ' comparison, unlike the text search above.
            For Each links As XmlElement In _channelNodes
                If links(StringTable.aqd(17414)).InnerText = ComboCategories.Text.ToString() Then
                    LstChannels.Items.Add(links(StringTable.aqd(17400)).InnerText)
                    _channelNames.Add(links(StringTable.aqd(17400)).InnerText)

                End If

            Next

        End If

    End Sub
#Region "Themes"

    ''' <summary>
    ''' Handles the Silver theme menu item. The order is palette first, then override resets, then
    ''' menu state, then persistence and repaint.
    ''' </summary>
    Private Sub ApplySilverTheme(ByVal sender As Object, ByVal e As EventArgs) Handles TsThemeSilver.Click
        ' Color.Empty used as a Krypton state colour means "no override", so the active palette
        ' supplies that colour instead.
        Dim ResetColor As Color = Color.Empty

        ' Each My.Forms reference uses the form's default instance, which Visual Basic creates on
        ' first access if it doesn't exist yet.
        Me.PaletteMode = PaletteMode.Office2007Silver
        My.Forms.FrmNewWindows.PaletteMode = PaletteMode.Office2007Silver
        My.Forms.FrmChat.PaletteMode = PaletteMode.Office2007Silver
        My.Forms.FrmEditFav.PaletteMode = PaletteMode.Office2007Silver
        My.Forms.FrmAbout.PaletteMode = PaletteMode.Office2007Silver
        My.Forms.FrmUrl.PaletteMode = PaletteMode.Office2007Silver
        My.Forms.FrmLstPass.PaletteMode = PaletteMode.Office2007Silver
        My.Forms.FrmNewLst.PaletteMode = PaletteMode.Office2007Silver

        ' The StateCommon colours override the palette, so any custom colours left from another
        ' theme would keep showing unless they are reset to Color.Empty. The same set of back,
        ' border and header colours is cleared on each form in turn.
        My.Forms.FrmNewLst.StateCommon.Back.Color1 = ResetColor
        My.Forms.FrmNewLst.StateCommon.Back.Color2 = ResetColor
        My.Forms.FrmNewLst.StateCommon.Border.Color1 = ResetColor
        My.Forms.FrmNewLst.StateCommon.Border.Color2 = ResetColor
        My.Forms.FrmNewLst.StateCommon.Header.Back.Color1 = ResetColor
        My.Forms.FrmNewLst.StateCommon.Header.Back.Color2 = ResetColor
        My.Forms.FrmNewLst.StateCommon.Header.Border.Color1 = ResetColor
        My.Forms.FrmNewLst.StateCommon.Header.Border.Color2 = ResetColor
        My.Forms.FrmNewLst.StateCommon.Header.Content.ShortText.Color1 = ResetColor
        My.Forms.FrmNewLst.StateCommon.Header.Content.ShortText.Color2 = ResetColor
        My.Forms.FrmNewLst.StateCommon.Header.Content.LongText.Color1 = ResetColor
        My.Forms.FrmNewLst.StateCommon.Header.Content.LongText.Color2 = ResetColor

        My.Forms.FrmLstPass.StateCommon.Back.Color1 = ResetColor
        My.Forms.FrmLstPass.StateCommon.Back.Color2 = ResetColor
        My.Forms.FrmLstPass.StateCommon.Border.Color1 = ResetColor
        My.Forms.FrmLstPass.StateCommon.Border.Color2 = ResetColor
        My.Forms.FrmLstPass.StateCommon.Header.Back.Color1 = ResetColor
        My.Forms.FrmLstPass.StateCommon.Header.Back.Color2 = ResetColor
        My.Forms.FrmLstPass.StateCommon.Header.Border.Color1 = ResetColor
        My.Forms.FrmLstPass.StateCommon.Header.Border.Color2 = ResetColor
        My.Forms.FrmLstPass.StateCommon.Header.Content.ShortText.Color1 = ResetColor
        My.Forms.FrmLstPass.StateCommon.Header.Content.ShortText.Color2 = ResetColor
        My.Forms.FrmLstPass.StateCommon.Header.Content.LongText.Color1 = ResetColor
        My.Forms.FrmLstPass.StateCommon.Header.Content.LongText.Color2 = ResetColor

        My.Forms.FrmUrl.StateCommon.Back.Color1 = ResetColor
        My.Forms.FrmUrl.StateCommon.Back.Color2 = ResetColor
        My.Forms.FrmUrl.StateCommon.Border.Color1 = ResetColor
        My.Forms.FrmUrl.StateCommon.Border.Color2 = ResetColor
        My.Forms.FrmUrl.StateCommon.Header.Back.Color1 = ResetColor
        My.Forms.FrmUrl.StateCommon.Header.Back.Color2 = ResetColor
        My.Forms.FrmUrl.StateCommon.Header.Border.Color1 = ResetColor
        My.Forms.FrmUrl.StateCommon.Header.Border.Color2 = ResetColor
        My.Forms.FrmUrl.StateCommon.Header.Content.ShortText.Color1 = ResetColor
        My.Forms.FrmUrl.StateCommon.Header.Content.ShortText.Color2 = ResetColor
        My.Forms.FrmUrl.StateCommon.Header.Content.LongText.Color1 = ResetColor
        My.Forms.FrmUrl.StateCommon.Header.Content.LongText.Color2 = ResetColor

        My.Forms.FrmNewWindows.StateCommon.Back.Color1 = ResetColor
        My.Forms.FrmNewWindows.StateCommon.Back.Color2 = ResetColor
        My.Forms.FrmNewWindows.StateCommon.Border.Color1 = ResetColor
        My.Forms.FrmNewWindows.StateCommon.Border.Color2 = ResetColor
        My.Forms.FrmNewWindows.StateCommon.Header.Back.Color1 = ResetColor
        My.Forms.FrmNewWindows.StateCommon.Header.Back.Color2 = ResetColor
        My.Forms.FrmNewWindows.StateCommon.Header.Border.Color1 = ResetColor
        My.Forms.FrmNewWindows.StateCommon.Header.Border.Color2 = ResetColor
        My.Forms.FrmNewWindows.StateCommon.Header.Content.ShortText.Color1 = ResetColor
        My.Forms.FrmNewWindows.StateCommon.Header.Content.ShortText.Color2 = ResetColor
        My.Forms.FrmNewWindows.StateCommon.Header.Content.LongText.Color1 = ResetColor
        My.Forms.FrmNewWindows.StateCommon.Header.Content.LongText.Color2 = ResetColor

        My.Forms.FrmChat.StateCommon.Back.Color1 = ResetColor
        My.Forms.FrmChat.StateCommon.Back.Color2 = ResetColor
        My.Forms.FrmChat.StateCommon.Border.Color1 = ResetColor
        My.Forms.FrmChat.StateCommon.Border.Color2 = ResetColor
        My.Forms.FrmChat.StateCommon.Header.Back.Color1 = ResetColor
        My.Forms.FrmChat.StateCommon.Header.Back.Color2 = ResetColor
        My.Forms.FrmChat.StateCommon.Header.Border.Color1 = ResetColor
        My.Forms.FrmChat.StateCommon.Header.Border.Color2 = ResetColor
        My.Forms.FrmChat.StateCommon.Header.Content.ShortText.Color1 = ResetColor
        My.Forms.FrmChat.StateCommon.Header.Content.ShortText.Color2 = ResetColor

        My.Forms.FrmEditFav.StateCommon.Back.Color1 = ResetColor
        My.Forms.FrmEditFav.StateCommon.Back.Color2 = ResetColor
        My.Forms.FrmEditFav.StateCommon.Border.Color1 = ResetColor
        My.Forms.FrmEditFav.StateCommon.Border.Color2 = ResetColor
        My.Forms.FrmEditFav.StateCommon.Header.Back.Color1 = ResetColor
        My.Forms.FrmEditFav.StateCommon.Header.Back.Color2 = ResetColor
        My.Forms.FrmEditFav.StateCommon.Header.Border.Color1 = ResetColor
        My.Forms.FrmEditFav.StateCommon.Header.Border.Color2 = ResetColor
        My.Forms.FrmEditFav.StateCommon.Header.Content.ShortText.Color1 = ResetColor
        My.Forms.FrmEditFav.StateCommon.Header.Content.ShortText.Color2 = ResetColor
        ' The edit-favourites list has its tracking-state item colours cleared as well, so hovered
        ' items take the Silver palette colours.
        My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Back.Color1 = ResetColor
        My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Back.Color2 = ResetColor
        My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Border.Color1 = ResetColor
        My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Border.Color2 = ResetColor
        My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Content.ShortText.Color1 = ResetColor
        My.Forms.FrmEditFav.LstChannels.StateTracking.Item.Content.ShortText.Color2 = ResetColor

        My.Forms.FrmAbout.StateCommon.Back.Color1 = ResetColor
        My.Forms.FrmAbout.StateCommon.Back.Color2 = ResetColor
        My.Forms.FrmAbout.StateCommon.Border.Color1 = ResetColor
        My.Forms.FrmAbout.StateCommon.Border.Color2 = ResetColor
        My.Forms.FrmAbout.StateCommon.Header.Back.Color1 = ResetColor
        My.Forms.FrmAbout.StateCommon.Header.Back.Color2 = ResetColor
        My.Forms.FrmAbout.StateCommon.Header.Border.Color1 = ResetColor
        My.Forms.FrmAbout.StateCommon.Header.Border.Color2 = ResetColor
        My.Forms.FrmAbout.StateCommon.Header.Content.ShortText.Color1 = ResetColor
        My.Forms.FrmAbout.StateCommon.Header.Content.ShortText.Color2 = ResetColor

        ' The same resets are applied to this form's own StateCommon.
        StateCommon.Back.Color1 = ResetColor
        StateCommon.Back.Color2 = ResetColor
        StateCommon.Border.Color1 = ResetColor
        StateCommon.Border.Color2 = ResetColor
        StateCommon.Header.Back.Color1 = ResetColor
        StateCommon.Header.Back.Color2 = ResetColor
        StateCommon.Header.Border.Color1 = ResetColor
        StateCommon.Header.Border.Color2 = ResetColor
        StateCommon.Header.Content.ShortText.Color1 = ResetColor
        StateCommon.Header.Content.ShortText.Color2 = ResetColor

        ' The tracking-state item colours of both list boxes and the category combo are cleared,
        ' so highlighted items follow the palette.
        LstChannels.StateTracking.Item.Back.Color1 = ResetColor
        LstChannels.StateTracking.Item.Back.Color2 = ResetColor
        LstChannels.StateTracking.Item.Border.Color1 = ResetColor
        LstChannels.StateTracking.Item.Border.Color2 = ResetColor
        LstChannels.StateTracking.Item.Content.ShortText.Color1 = ResetColor
        LstChannels.StateTracking.Item.Content.ShortText.Color2 = ResetColor

        LstLive.StateTracking.Item.Back.Color1 = ResetColor
        LstLive.StateTracking.Item.Back.Color2 = ResetColor
        LstLive.StateTracking.Item.Border.Color1 = ResetColor
        LstLive.StateTracking.Item.Border.Color2 = ResetColor
        LstLive.StateTracking.Item.Content.ShortText.Color1 = ResetColor
        LstLive.StateTracking.Item.Content.ShortText.Color2 = ResetColor

        ComboCategories.StateTracking.Item.Back.Color1 = ResetColor
        ComboCategories.StateTracking.Item.Back.Color2 = ResetColor
        ComboCategories.StateTracking.Item.Border.Color1 = ResetColor
        ComboCategories.StateTracking.Item.Border.Color2 = ResetColor
        ComboCategories.StateTracking.Item.Content.ShortText.Color1 = ResetColor
        ComboCategories.StateTracking.Item.Content.ShortText.Color2 = ResetColor

        ' All five theme menu items are set explicitly, so that only Silver shows as checked
        ' whichever theme was active before.
        TsThemeBlue.Checked = False
        TsThemeSilver.Checked = True
        TsThemeDefault.Checked = False
        TsThemeBlack.Checked = False
        TsThemeCustom.Checked = False

        ' ArgbText is set from StringTable entry 9924 before SaveSettings is called. Refresh then
        ' repaints this form immediately with the new palette.
        ArgbText = StringTable.aqd(9924)
        SaveSettings()
        Me.Refresh()
    End Sub

#End Region

End Class
