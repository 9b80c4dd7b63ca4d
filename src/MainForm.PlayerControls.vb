' Connects the form's play/pause, mute and volume controls to the VLC player held in _mediaPlayer,
' and swaps button images from ImgControls to match its state. Each player handler returns early
' while no player exists. A DOM event handler copies _storageValue into the embedded Gecko
' browser's local storage on matching pages. The replay button reopens the current channel through
' LaunchWindow.
Imports ComponentFactory.Krypton.Toolkit
Imports Vlc.DotNet.Core
Imports Gecko

Partial Friend Class MainForm
    Inherits KryptonForm

#Region "Media Player Events"

#Region "MediaPlayer Private Helper Methods"

    Private Sub PlayPauseClick(sender As Object, e As EventArgs) Handles PicPlayPause.Click
        If _mediaPlayer Is Nothing Then
            Return
        End If

        ' Any state other than Playing, such as paused or stopped, starts playback. Image 1 is
        ' shown while playing and image 2 while paused.
        If _mediaPlayer.State <> Interops.Signatures.MediaStates.Playing Then
            _mediaPlayer.Play()
            PicPlayPause.Image = ImgControls.Images(1)
            PicPlayPause.Refresh()
        Else
            _mediaPlayer.Pause()
            PicPlayPause.Image = ImgControls.Images(2)
            PicPlayPause.Refresh()
        End If
    End Sub

    Private Sub MuteClick(sender As Object, e As EventArgs) Handles PicMute.Click
        If _mediaPlayer Is Nothing Then
            Return
        End If

        ' The image is picked from the mute state before toggling, so a muted player gets image 3
        ' as it becomes audible.
        If _mediaPlayer.Audio.IsMute Then
            PicMute.Image = ImgControls.Images(3)
        Else
            PicMute.Image = ImgControls.Images(0)
        End If

        _mediaPlayer.Audio.ToggleMute()
    End Sub

    Private Sub VolumeChanged(sender As Object, e As EventArgs) Handles SoundTrack.ValueChanged
        If _mediaPlayer Is Nothing Then
            Return
        End If

        _mediaPlayer.Audio.Volume = SoundTrack.Value
    End Sub

#End Region

#End Region


#Region " Video Views DOM Helper, Var && Method "


    Private Sub SaveStorageOnPageEvent(sender As Object, e As DomEventArgs)
        Dim storageKey, storageItem As nsAStringBase
        ' Every exception is caught and ignored, so a missing URL or window never raises an error
        ' out of the page event.
        Try
            If _geckoPlayer.Url.AbsoluteUri.Contains("anime-plus") Then
                If _storageValue <> Nothing Then
                    storageKey = New nsAString("WebApp.Toplot")
                    storageItem = New nsAString(_storageValue)
                    _geckoPlayer.Window.DomWindow.GetLocalStorageAttribute().SetItem(storageKey, storageItem)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


#End Region



#Region "Window Control Event Helper"
    Private Sub ReplayChannel(sender As Object, e As EventArgs) Handles BtnReplay.Click
        If kryptonHeaderGroupRightTop.Text = "FENTANEX.NET V" Then
            Return
        End If

        ' The header description records the engine: WebKit reopens with True, and anything else
        ' with False.
        If kryptonHeaderGroupRightTop.ValuesPrimary.Description = "WebKit" Then
            LaunchWindow(kryptonHeaderGroupRightTop.Text, True)
        Else
            LaunchWindow(kryptonHeaderGroupRightTop.Text, False)
        End If
    End Sub

#End Region

    Friend Structure LastInputInfo
        Public CbSize As Integer
        Public DwTime As Integer
    End Structure

End Class
