Imports ComponentFactory.Krypton.Toolkit
Imports Vlc.DotNet.Core
Imports Vlc.DotNet.Core.Interops.Signatures

''' <summary>
''' Plays streams in the main window's VLC, IE and Gecko views and in the separate player window.
''' Checks the playback controls, full screen and undocking, the helper port number and the ad
''' window. Players and views are held in private fields read through GetField, and picture boxes
''' are clicked through their protected OnClick.
''' </summary>
<Collection("UI")>
Public Class PlayerTests

    ''' <summary>The main view with a stream in the VLC panel; the idle timer is stopped, as User32 is not to be had.</summary>
    Private Shared Function Playing() As App.MainForm
        Dim main = StartMainForm()
        ' The mode chosen here is the one the tests find in VLC playback of the given address.
        main.ApplyViewState(App.StringTable.GetString(17516), "http://127.0.0.1/nine")
        CType(GetField(main, "_hideTimer"), Timer).Stop()
        Return main
    End Function

    <Fact>
    Public Sub MainViewShowsEachSourceMode()
        Dim main = Playing()
        Dim panel As KryptonHeaderGroup = GetField(main, "kryptonHeaderGroupRightTop")
        Dim player As VlcMediaPlayer = GetField(main, "_mediaPlayer")
        Dim video As Panel = GetField(main, "_videoPanel")
        Assert.Equal(MediaStates.Playing, player.State)
        Assert.Equal("http://127.0.0.1/nine", player.Media.OriginalString)
        ' The player draws into the video panel's window handle, with the overlay panel as that
        ' panel's first child.
        Assert.Equal(video.Handle, player.VideoHostControlHandle)
        Assert.Same(GetField(main, "_overlayPanel"), video.Controls(0))
        Assert.True(main.PanelControls.Visible)
        ' Switching mode disposes the previous view: the video panel goes, the playback controls
        ' are hidden and the IE browser sits in the header panel.
        main.ApplyViewState(App.StringTable.GetString(17550), "http://127.0.0.1/arte")
        Assert.True(video.IsDisposed)
        Assert.False(main.PanelControls.Visible)
        Assert.Contains(GetField(main, "_ieBrowser"), panel.Panel.Controls.Cast(Of Object))
        ' The optional third argument is kept in _storageValue while Gecko opens the address, and
        ' the IE browser is disposed.
        main.ApplyViewState(App.StringTable.GetString(17532), "http://127.0.0.1/euro", "extra")
        Dim gecko As Gecko.GeckoWebBrowser = GetField(main, "_geckoPlayer")
        Assert.Equal("http://127.0.0.1/euro", gecko.Url.OriginalString)
        Assert.Equal("extra", GetField(main, "_storageValue"))
        Assert.True(CType(GetField(main, "_ieBrowser"), Control).IsDisposed)
    End Sub

    <Fact>
    Public Sub PlayPauseMuteAndVolumeDriveThePlayer()
        Dim main = Playing()
        Dim player As VlcMediaPlayer = GetField(main, "_mediaPlayer")
        ' PictureBox has no PerformClick, so its protected OnClick is invoked by reflection, as
        ' the Click helper below does.
        main.PicPlayPause.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.PicPlayPause, {EventArgs.Empty})
        Assert.Equal(MediaStates.Paused, player.State)
        Assert.Same(main.ImgControls.Images(2).GetType(), main.PicPlayPause.Image.GetType())
        Click(main.PicPlayPause)
        Assert.Equal(MediaStates.Playing, player.State)
        Click(main.PicMute)
        Assert.True(player.Audio.IsMute)
        Click(main.PicMute)
        Assert.False(player.Audio.IsMute)
        main.SoundTrack.Value = 40
        Assert.Equal(40, player.Audio.Volume)
    End Sub

    Private Shared Sub Click(control As Control)
        control.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub FullScreenAndUndockingMoveTheVideoOntoTheWindowAndBack()
        Dim main = Playing()
        Dim video As Panel = GetField(main, "_videoPanel")
        Dim panel As KryptonHeaderGroup = GetField(main, "kryptonHeaderGroupRightTop")
        ' Full screen moves the video panel onto the form itself, drops the border, stays on top
        ' and hides the toolbar; a second click puts it back.
        Click(main.PicFullScreen)
        Assert.Same(main, video.Parent)
        Assert.Equal(FormBorderStyle.None, main.FormBorderStyle)
        Assert.True(main.TopMost)
        Assert.False(main.ToolStrip1.Visible)
        Click(main.PicFullScreen)
        Assert.Same(panel.Panel, video.Parent)
        Assert.Equal(FormBorderStyle.Sizable, main.FormBorderStyle)
        Assert.True(main.ToolStrip1.Visible)
        Dim overlay As Panel = GetField(main, "_overlayPanel")
        ' Clicking the overlay undocks the video onto the window and hides the status strip;
        ' clicking again docks it back.
        Click(overlay)
        Assert.Same(main, video.Parent)
        Assert.False(main.StatusStrip1.Visible)
        Click(overlay)
        Assert.Same(panel.Panel, video.Parent)
        Assert.True(main.StatusStrip1.Visible)
    End Sub

    <Fact>
    Public Sub HelperPortIsAFourDigitNumberKeptForTheStreamAddress()
        Dim main = StartMainForm()
        For i = 1 To 50
            ' Each of 50 draws falls in 1000 to 1999, and each draw is kept as text in
            ' _randomSuffix.
            Dim port = main.GetRandomSuffixNumber()
            Assert.InRange(port, 1000, 1999)
            Assert.Equal(CStr(port), GetField(main, "_randomSuffix"))
        Next
    End Sub

    <Fact>
    Public Sub PlayerWindowPlaysItsStartSourceAndItsControlsWork()
        Dim main = StartMainForm()
        ' Set beforehand so the end of the test can show that closing the window clears it.
        main.PlayerWindowShown = True
        Dim window = App.AppGlobals.Forms.FrmNewWindows
        window.SourceMode = "VLC"
        window.StreamUrl = "http://127.0.0.1/nine"
        window.Show()
        CType(GetField(window, "TimerPause"), Timer).Stop()
        Dim player As VlcMediaPlayer = GetField(window, "TVControle")
        Assert.Equal(MediaStates.Playing, player.State)
        Assert.True(window.PanelControls.Visible)
        Click(window.PicPlayPause)
        Assert.Equal(MediaStates.Paused, player.State)
        Click(window.PicMute)
        Assert.True(player.Audio.IsMute)
        window.SoundTrack.Value = 150
        ' A volume of 150, above 100, reaches the player unchanged.
        Assert.Equal(150, player.Audio.Volume)
        window.BtnPin.PerformClick()
        Assert.True(window.TopMost)
        Assert.Equal(PaletteButtonSpecStyle.PinVertical, window.BtnPin.Type)
        Click(window.PicFullScreen)
        Assert.Equal(FormBorderStyle.None, window.FormBorderStyle)
        Assert.Same(main.ImgControls.Images(4).GetType(), window.PicFullScreen.Image.GetType())
        Dim movie As Panel = GetField(window, "SplitPrincipal")
        ' Closing disposes the window's playback panel and resets PlayerWindowShown on the main
        ' form.
        window.Close()
        Assert.True(movie.IsDisposed)
        Assert.False(main.PlayerWindowShown)
    End Sub

    <Fact>
    Public Sub PlayerWindowTakesAPageWhileShownAndKeepsTheChannelNameForVodPages()
        StartMainForm()
        Dim window = App.AppGlobals.Forms.FrmNewWindows
        window.Show()
        ' A FirefoxPlayer page opens in Gecko with the channel name stored in its local storage
        ' under liAfichage.
        window.PlayStream("FirefoxPlayer", "http://127.0.0.1/vod/7", "Nine")
        Pump()
        Dim gecko As Gecko.GeckoWebBrowser = GetField(window, "GeckoPlayer")
        Assert.Equal("http://127.0.0.1/vod/7", gecko.Url.OriginalString)
        Assert.Equal("Nine", gecko.Window.DomWindow.GetLocalStorageAttribute().Items("liAfichage"))
        window.PlayStream("swf-plr-cfc", "http://127.0.0.1/flash")
        Assert.True(gecko.IsDisposed)
        Assert.Contains(GetField(window, "FlashPlayer"), window.Controls.Cast(Of Object))
        window.Close()
    End Sub

    <Fact>
    Public Sub LiveListPlayShowsTheAdWindowWhenAdsAreOnAndItClosesItself()
        Dim main = StartMainForm()
        main.AdsEnabled = True
        Dim ads = App.AppGlobals.Forms.FrmAds
        ads.AdLength = 1
        ' The "x, y" text becomes the window's location, recorded when the window is first shown.
        ads.AdPosition = "10, 20"
        Dim shown As Point
        AddHandler ads.Shown, Sub() shown = ads.Location
        Dim started = Date.Now
        ' With AdLength 1, the play click is expected to return only after about a second, once
        ' the ad window has closed itself.
        main.TSMIPlay.PerformClick()
        Assert.InRange((Date.Now - started).TotalSeconds, 0.9, 10)
        Assert.Equal(New Point(10, 20), shown)
        Assert.False(ads.Visible)
    End Sub

End Class
