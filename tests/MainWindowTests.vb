Imports ComponentFactory.Krypton.Toolkit

''' <summary>
''' Exercises the main window's channel list, search, sorting, themes, option menus, tray behaviour,
''' update check, favourites and status hints through its menu items and buttons. Private state is
''' set with SetField and GetField. Background workers are waited for by pumping messages while they
''' are busy. Saved options are read back from the settings file by position through Saved.
''' </summary>
<Collection("UI")>
Public Class MainWindowTests

    ''' <summary>
    ''' The file is reloaded on each call; as the tests use it, index 2 holds the theme or colour, 3
    ''' loading channels, 4 loading chat and 5 the close option.
    ''' </summary>
    Private Shared Function Saved(index As Integer) As String
        Dim settings As New XmlDocument
        settings.Load(SettingsFile)
        Return settings.DocumentElement.FirstChild.ChildNodes(index).InnerText
    End Function

    ''' <summary>Three channels in two categories, picked through the category combo.</summary>
    Private Shared Function WithChannels(main As App.MainForm, category As String) As App.MainForm
        ' ChannelNodes takes "Title/Category" pairs; selecting a combo entry is what fills
        ' LstChannels from these nodes.
        SetField(main, "_channelNodes", ChannelNodes("Nine/News", "Arte/Culture", "Euro/News"))
        ' The first two entries come from the string table; the tests show the aqd(17390) entry
        ' lists every channel and the aqd(10358) entry the favourites.
        main.ComboCategories.Items.AddRange({App.StringTable.aqd(17390), App.StringTable.aqd(10358), "News", "Culture"})
        main.ComboCategories.SelectedItem = category
        Return main
    End Function

    <Fact>
    Public Sub CategoryComboListsItsChannels()
        Dim main = WithChannels(StartMainForm(), "News")
        Assert.Equal({"Nine", "Euro"}, main.LstChannels.Items.Cast(Of String))
        ' Filling the list selects its first channel.
        Assert.Equal(0, main.LstChannels.SelectedIndex)
        main.ComboCategories.SelectedItem = App.StringTable.aqd(17390)
        Assert.Equal({"Nine", "Arte", "Euro"}, main.LstChannels.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub SearchOpensFromTheHeaderAndFiltersAsOneTypes()
        Dim main = WithChannels(StartMainForm(), App.StringTable.aqd(17390))
        main.BtnSearch.PerformClick()
        Assert.True(main.TxtSearch.Visible)
        Assert.True(main.TsSearch.Checked)
        main.TxtSearch.Text = "E"
        ' Matching ignores case: "E" keeps every name containing an e, here all three, while "eu"
        ' keeps only Euro.
        Assert.Equal({"Nine", "Arte", "Euro"}.Where(Function(n) n.ToLower().Contains("e")), main.LstChannels.Items.Cast(Of String))
        main.TxtSearch.Text = "eu"
        Assert.Equal({"Euro"}, main.LstChannels.Items.Cast(Of String))
        main.TsSearch.PerformClick()
        Assert.False(main.TxtSearch.Visible)
        Assert.Equal({"Nine", "Arte", "Euro"}, main.LstChannels.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub SortsTheListZToAAndAToZ()
        Dim main = WithChannels(StartMainForm(), App.StringTable.aqd(17390))
        main.TsSortByNameZA.PerformClick()
        Assert.Equal({"Nine", "Euro", "Arte"}, main.LstChannels.Items.Cast(Of String))
        ' The two sort items exclude each other: checking one unchecks the other.
        Assert.False(main.TsSortByNameAZ.Checked)
        main.TsSortByNameAZ.PerformClick()
        Assert.Equal({"Arte", "Euro", "Nine"}, main.LstChannels.Items.Cast(Of String))
        Assert.False(main.TsSortByNameZA.Checked)
    End Sub

    <Fact>
    Public Sub ReloadEmptiesTheListsAndEndsWithTheProgressBarHidden()
        Dim main = WithChannels(StartMainForm(), "News")
        ' Both lists are emptied at once, before BgwXml has finished; the loop pumps messages so
        ' its completion handler can hide the progress bar.
        main.BtnRefresh.PerformClick()
        Assert.Empty(main.LstChannels.Items)
        Assert.Empty(main.ComboCategories.Items)
        Do While main.BgwXml.IsBusy
            Pump(50)
        Loop
        Pump()
        Assert.False(main.ProgLoad.Visible)
    End Sub

    <Fact>
    Public Sub LiveRefreshShowsTheIdleImageWhenNoLiveListIsServed()
        Dim main = StartMainForm()
        main.LstLive.Items.Add("old")
        main.BtnRefreshLive.PerformClick()
        Dim live As KryptonHeaderGroup = GetField(main, "KryptonHeaderGroup1")
        ' ImageList.Images hands out a new bitmap on each read, so images are compared by type
        ' rather than by reference.
        Assert.Same(main.ImageList1.Images(0).GetType(), live.ValuesPrimary.Image.GetType())
        Assert.Empty(main.LstLive.Items)
    End Sub

    <Fact>
    Public Sub ThemeFromTheMenuIsAppliedToEveryWindowAndSaved()
        Dim main = StartMainForm()
        ' The palette reaches the other forms too, and the chosen theme is written at index 2.
        main.TsThemeBlack.PerformClick()
        Assert.Equal(PaletteMode.Office2007Black, main.PaletteMode)
        Assert.Equal(PaletteMode.Office2007Black, App.AppGlobals.Forms.FrmNewWindows.PaletteMode)
        Assert.Equal(PaletteMode.Office2007Black, App.AppGlobals.Forms.FrmUrl.PaletteMode)
        Assert.True(main.TsThemeBlack.Checked)
        Assert.False(main.TsThemeDefault.Checked)
        Assert.Equal(App.StringTable.aqd(9880), Saved(2))
        main.TsThemeDefault.PerformClick()
        Assert.Equal(PaletteMode.ProfessionalSystem, main.PaletteMode)
        Assert.Equal(App.StringTable.aqd(9834), Saved(2))
    End Sub

    <Fact>
    Public Sub CustomColourIsPaintedAndSaved()
        Dim main = StartMainForm()
        Answer(DialogResult.OK)
        main.ColorDialog1.Color = Color.Red
        main.TsThemeCustom.PerformClick()
        Assert.True(main.TsThemeCustom.Checked)
        ' Colours are compared as ARGB integers, since Color equality also compares names and a
        ' colour rebuilt from ARGB is not equal to Color.Red.
        Assert.Equal(main.ColorDialog1.Color.ToArgb().ToString(), Saved(2))
        Assert.Equal(main.ColorDialog1.Color.ToArgb(), main.StateCommon.Back.Color1.ToArgb())
        Assert.Equal(main.ColorDialog1.Color.ToArgb(), main.BackColor.ToArgb())
    End Sub

    <Fact>
    Public Sub OptionsInEitherMenuMoveBothMenusAndAreSaved()
        Dim main = StartMainForm()
        ' Each option sits in both the toolbar menu and the tray menu; clicking either checks the
        ' pair in both and saves True or False at its index.
        main.TsLoadChannelsFalse.PerformClick()
        Assert.True(main.SysTryLoadChannelsFalse.Checked)
        Assert.False(main.SysTryLoadChannelsTrue.Checked)
        Assert.Equal("False", Saved(3))
        main.SysTryLoadChatFalse.PerformClick()
        Assert.True(main.TsLoadChatFalse.Checked)
        Assert.Equal("False", Saved(4))
        main.SysTryLoadChannelsTrue.PerformClick()
        Assert.True(main.TsLoadChannelsTrue.Checked)
        Assert.Equal("True", Saved(3))
        main.SysTryClose.PerformClick()
        Assert.True(main.TsClose.Checked)
        Assert.Equal("False", Saved(5))
    End Sub

    <Fact>
    Public Sub ClosingHidesTheWindowToTheTrayAndTrayShowBringsItBack()
        Dim main = StartMainForm()
        ' Without the close option chosen, Close only hides the form and shows the tray icon with
        ' its balloon text.
        main.Close()
        Pump()
        Assert.False(main.Visible)
        Assert.False(main.IsDisposed)
        Assert.True(main.SysTry.Visible)
        Assert.Equal(App.StringTable.aqd(12860), main.SysTry.BalloonTipText)
        main.SysTryShow.PerformClick()
        Assert.True(main.Visible)
        main.Close()
        Pump()
        ' NotifyIcon has no call that simulates a double click, so its protected
        ' OnMouseDoubleClick is invoked by reflection.
        GetType(NotifyIcon).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.SysTry, {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
        Assert.True(main.Visible)
        Assert.True(main.ShowInTaskbar)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesFromTheTrayRunsItsWorkerToTheEnd()
        Dim main = StartMainForm()
        main.SysTryCheckUpdate.PerformClick()
        ' With no newer version found, the worker ends with the progress bar hidden and no message
        ' shown.
        Assert.True(main.BacUpdate.IsBusy)
        Do While main.BacUpdate.IsBusy
            Pump(50)
        Loop
        Pump()
        Assert.False(main.ProgLoad.Visible)
        Assert.Empty(Dialogs)
        ' A newer release and beta, by version and not by text: both are offered, and declining
        ' both leaves the program running.
        main.SelectedLanguage = App.StringTable.aqd(0)
        SetField(main, "_releaseVersion", "10.0.0.0")
        SetField(main, "_betaVersion", "10.0.0.0")
        ' Cancel declines each offer, and the two offers are expected in this caption order.
        Answer(DialogResult.Cancel)
        main.SysTryCheckUpdate.PerformClick()
        Do While main.BacUpdate.IsBusy
            Pump(50)
        Loop
        Pump()
        Assert.Equal({App.StringTable.aqd(16536), App.StringTable.aqd(16872)}, Captions())
    End Sub

    <Fact>
    Public Sub ClosingWithCloseChosenEndsTheWindow()
        Dim main = StartMainForm()
        ' With the close option chosen, Close disposes the window instead of hiding it.
        main.TsClose.PerformClick()
        main.Close()
        Pump()
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub FavouriteIsAddedFromTheListOnceAndShownInItsCategory()
        Dim main = WithChannels(StartMainForm(), "News")
        ' TsmFav adds the selected channel, Nine as the list's first entry, and writes it to the
        ' favourites file.
        main.TsmFav.PerformClick()
        Assert.Equal({"Nine"}, main.FavoriteNames)
        Assert.Contains("Nine", File.ReadAllText(FavoritesFile))
        Answer(DialogResult.OK)
        ' Adding it again keeps one entry and shows one message naming the channel.
        main.TsFav.PerformClick()
        Assert.Equal({"Nine"}, main.FavoriteNames)
        Assert.Single(Dialogs.Where(Function(d) d.Contains("Nine" & App.StringTable.aqd(18704))))
        main.ComboCategories.SelectedItem = App.StringTable.aqd(10358)
        Assert.Equal({"Nine"}, main.LstChannels.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub StarButtonAddsAndRemovesThePlayingChannel()
        Dim main = StartMainForm()
        Dim heading As KryptonHeaderGroup = GetField(main, "kryptonHeaderGroupRightTop")
        heading.ValuesPrimary.Heading = "Arte"
        ' The button's checked state picks the action: checked adds the heading's channel name,
        ' unchecked removes it.
        main.BtnFavAdd.Checked = ButtonCheckState.Checked
        main.BtnFavAdd.PerformClick()
        Assert.Equal({"Arte"}, main.FavoriteNames)
        Assert.True(File.Exists(FavoritesFile))
        main.BtnFavAdd.Checked = ButtonCheckState.Unchecked
        main.BtnFavAdd.PerformClick()
        Assert.Empty(main.FavoriteNames)
    End Sub

    <Fact>
    Public Sub EditingFavouritesDeletesTheChosenOne()
        Dim main = StartMainForm()
        main.FavoriteNames.AddRange({"Nine", "Arte"})
        File.WriteAllText(FavoritesFile, "<favorites />")
        Dim editor = App.AppGlobals.Forms.FrmEditFav
        ' The Forms timer ticks on the UI thread while the editor is open, so it can delete Nine
        ' and close the editor before the menu click returns; it does nothing until the editor is
        ' visible.
        Dim act As New Timer With {.Interval = 100}
        AddHandler act.Tick, Sub()
                                 If Not editor.Visible Then Return
                                 act.Stop()
                                 editor.LstChannels.SelectedItem = "Nine"
                                 editor.TsDelete.PerformClick()
                                 editor.Close()
                             End Sub
        act.Start()
        main.TsEditFavorites.PerformClick()
        Assert.Equal({"Arte"}, main.FavoriteNames)
        Assert.Equal({"Arte"}, editor.LstChannels.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub AboutOpensFromTheTrayAndClosesWithOk()
        Dim main = StartMainForm()
        Dim about = App.AppGlobals.Forms.FrmAbout
        ' The same timer approach clicks OK once the About box is visible.
        Dim act As New Timer With {.Interval = 100}
        AddHandler act.Tick, Sub()
                                 If Not about.Visible Then Return
                                 act.Stop()
                                 about.BtnOK.PerformClick()
                             End Sub
        act.Start()
        main.SysTryAbout.PerformClick()
        Assert.False(about.Visible)
    End Sub

    <Fact>
    Public Sub StatusLabelsShowTheirHintWhileHovered()
        Dim main = StartMainForm()
        ' OnMouseHover and OnMouseLeave are protected, so they are invoked by reflection to
        ' simulate the pointer.
        Dim hover = GetType(ToolStripItem).GetMethod("OnMouseHover", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim leave = GetType(ToolStripItem).GetMethod("OnMouseLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        hover.Invoke(main.YouTubeLabel, {EventArgs.Empty})
        Assert.Equal(App.StringTable.GetString(2612), main.YouTubeLabel.Text)
        leave.Invoke(main.YouTubeLabel, {EventArgs.Empty})
        Assert.Equal("", main.YouTubeLabel.Text)
    End Sub

End Class
