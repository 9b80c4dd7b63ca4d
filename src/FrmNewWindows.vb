' Plays a stream in its own window, choosing one of three hosts by a mode string: a VLC player
' drawn into a docked black panel, an embedded WebBrowser for "swf-plr-cfc", or a Gecko browser
' for "FirefoxPlayer". Load passes SourceMode and StreamUrl to PlayStream, which first disposes
' whatever hosts exist and then builds the new one, so it can be called again to switch streams.
' For VLC, a 100 ms timer polls the system's last-input time to hide the cursor and the control
' panel after three idle seconds and to show them again on input. Closing the form disposes every
' host and kills only the vlc processes whose ids are in HelperIds.
Imports ComponentFactory.Krypton.Toolkit
Imports System.Runtime.InteropServices
Imports System.IO
Imports Vlc.DotNet.Core
Imports Vlc.DotNet.Core.Interops.Signatures

Class FrmNewWindows

    ''' <summary>
    ''' Read on Load; only "VLC", "swf-plr-cfc" and "FirefoxPlayer" build a player, and any other
    ''' value leaves the form empty.
    ''' </summary>
    Friend SourceMode As String
    ''' <summary>
    ''' For VLC this must parse as an absolute Uri, or New Uri throws.
    ''' </summary>
    Friend StreamUrl As String

    ''' <summary>
    ''' Stays Nothing until a VLC stream is played, which is why the volume, mute and full-screen
    ''' handlers check it first.
    ''' </summary>
    Private TVControle As VlcMediaPlayer
    Private SplitPrincipal As New Panel
    Private SplitMovie As New Panel
    Private FullScreen As Boolean
    Private TimerPause As New Timer
    ''' <summary>
    ''' True while the timer has hidden the cursor, so Cursor.Hide and Cursor.Show run once per
    ''' change rather than on every tick.
    ''' </summary>
    Private AutoHide As Boolean
    ''' <summary>
    ''' Set by MouseHover and cleared by MouseLeave on the controls and the video panel; the timer
    ''' hides things only while it is True.
    ''' </summary>
    Private PointerOverControls As Boolean

    Private FlashPlayer As New WebBrowser
    Private GeckoPlayer As New Gecko.GeckoWebBrowser
    ''' <summary>
    ''' Kept by PlayStream so the DOMContentLoaded handler can write it into the page after it
    ''' loads.
    ''' </summary>
    Private channelName As String

    ''' <summary>The process ids of the stream helpers this program started for the player.</summary>
    Friend Shared HelperIds As New List(Of Integer)

    ''' <summary>
    ''' Win32 call that fills the structure with the tick count of the session's last keyboard or
    ''' mouse input.
    ''' </summary>
    Private Declare Function GetLastInputInfo Lib "User32.dll" (ByRef plii As LastInputInfo) As Boolean

    ''' <summary>
    ''' Layout follows the native LASTINPUTINFO: CbSize must hold the structure's size before the
    ''' call, and DwTime receives the tick count.
    ''' </summary>
    Friend Structure LastInputInfo
        Public CbSize As Integer
        Public DwTime As Integer
    End Structure


    Private Sub FormClose(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The other hosts are always disposed, since the fields hold an instance from their
        ' initialisers or from PlayStream.
        If TVControle Is Nothing = False Then TVControle.Dispose()

        SplitPrincipal.Dispose()

        SplitMovie.Dispose()

        TimerPause.Dispose()

        FlashPlayer.Dispose()

        GeckoPlayer.Dispose()

        MainForm.PlayerWindowShown = False

        ' Ends the processes named vlc that this program started, and no other program's.
        Dim my_vlc() As Process = Process.GetProcessesByName("vlc")

        ' Matching by name alone would catch any vlc process, so the id list limits the kill to
        ' the ones recorded in HelperIds.
        For Each o_process As Process In my_vlc
            If HelperIds.Contains(o_process.Id) Then o_process.Kill()
        Next

    End Sub

    Private Sub FrmNewWindows_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' No channel name is passed here, so the Gecko local-storage write is skipped for windows
        ' opened this way.
        PlayStream(SourceMode, StreamUrl, Nothing)
    End Sub

#Region " Load VLCPlayer "


    Friend Sub PlayStream(ByVal TypeChaine As String, Optional ByVal urlVideo As String = Nothing, Optional ByVal NameCanal As String = Nothing)

        If TVControle Is Nothing = False Then TVControle.Dispose()

        SplitPrincipal.Dispose()
        SplitMovie.Dispose()
        TimerPause.Dispose()
        FlashPlayer.Dispose()
        GeckoPlayer.Dispose()

        ' The controls stay hidden unless the VLC branch runs.
        PanelControls.Visible = False
        Me.Refresh()

        If TypeChaine = "VLC" Then
            SplitPrincipal = New Panel
            SplitMovie = New Panel
            TimerPause = New Timer

            Me.Controls.Add(SplitPrincipal)
            SplitPrincipal.Controls.Add(SplitMovie)

            SplitPrincipal.Dock = DockStyle.Fill
            SplitPrincipal.Visible = True
            SplitPrincipal.BackColor = Color.Black

            SplitMovie.Dock = DockStyle.Fill
            SplitMovie.Visible = True
            SplitMovie.BackColor = Color.Transparent

            SplitPrincipal.BringToFront()
            SplitMovie.BringToFront()

            AddHandler SplitMovie.DoubleClick, AddressOf chkFullScreen
            AddHandler TimerPause.Tick, AddressOf Timer1_Tick
            AddHandler SplitMovie.MouseLeave, AddressOf PictureControlsLeave
            AddHandler SplitMovie.MouseHover, AddressOf PictureControlsEnter

            ' VlcMediaPlayer is given the folder holding the VLC libraries, here the tmp folder
            ' beside the executable.
            Dim Dir As New DirectoryInfo(Application.StartupPath & "\tmp")
            TVControle = New VlcMediaPlayer(Dir)
            ' Video is drawn into SplitPrincipal's handle, while SplitMovie over it receives the
            ' double-click and hover events.
            TVControle.VideoHostControlHandle = SplitPrincipal.Handle
            TVControle.SetMedia(New Uri(urlVideo))

            ' At 100 ms the controls reappear within about a tenth of a second of input.
            TimerPause.Interval = 100
            TimerPause.Enabled = True

            PanelControls.Visible = True
            ' Image 3 means sound on and 0 muted, 1 is shown while playing and 2 while paused, 5
            ' windowed and 4 full screen.
            PicMute.Image = ImgControls.Images(3)
            PicFullScreen.Image = ImgControls.Images(5)
            PicPlayPause.Image = ImgControls.Images(1)
            ' Raises ValueChanged, which sets the VLC volume to 100 because TVControle already
            ' exists here.
            SoundTrack.Value = 100

            TVControle.Play()

            SplitPrincipal.Refresh()
            SplitMovie.Refresh()
            Me.Refresh()

        ElseIf TypeChaine = "swf-plr-cfc" Then
            FlashPlayer = New WebBrowser
            Me.Controls.Add(FlashPlayer)
            FlashPlayer.Dock = DockStyle.Fill
            FlashPlayer.AllowWebBrowserDrop = False
            FlashPlayer.Visible = True
            FlashPlayer.IsWebBrowserContextMenuEnabled = False
            FlashPlayer.ScriptErrorsSuppressed = True
            FlashPlayer.Navigate(urlVideo)
            FlashPlayer.Refresh()
            Me.Refresh()

        ElseIf TypeChaine = "FirefoxPlayer" Then
            GeckoPlayer = New Gecko.GeckoWebBrowser
            Me.Controls.Add(GeckoPlayer)
            AddHandler GeckoPlayer.DOMContentLoaded, AddressOf GeckoWebBrowser1_DOMContentLoaded
            With GeckoPlayer
                .Dock = DockStyle.Fill
                .AllowDrop = False
                .Visible = True
                .NoDefaultContextMenu = True
                .Navigate(urlVideo)
                ' Stored for GeckoWebBrowser1_DOMContentLoaded, which runs after Navigate finishes
                ' loading the page.
                channelName = NameCanal
                .Refresh()
            End With
            Me.Refresh()
        End If

    End Sub

#End Region

#Region " Pin Player "

    Private Sub PinPlayer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPin.Click

        ' The pin icon's orientation shows whether the window is kept on top.
        If Me.TopMost Then
            Me.TopMost = False
            Me.BtnPin.Type = PaletteButtonSpecStyle.PinHorizontal
        Else
            Me.TopMost = True
            Me.BtnPin.Type = PaletteButtonSpecStyle.PinVertical
        End If

    End Sub

#End Region

#Region " Volume VLC "

    Private Sub ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoundTrack.ValueChanged

        If TVControle Is Nothing = False Then
            ' The slider value is passed straight through as the VLC volume.
            TVControle.Audio.Volume = SoundTrack.Value
        End If

    End Sub

#End Region

#Region " Mute VLC "

    Private Sub VolumeMute(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMute.Click

        If TVControle Is Nothing = False Then

            ' The image is chosen from the state before the toggle: if muted now, the sound-on
            ' image is shown because the toggle will unmute.
            If TVControle.Audio.IsMute = True Then
                PicMute.Image = ImgControls.Images(3)

            Else
                PicMute.Image = ImgControls.Images(0)

            End If

            TVControle.Audio.ToggleMute()

        End If

    End Sub

#End Region

#Region " Play Pause VLC "

    Private Sub PausePlayer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicPlayPause.Click

        ' Pauses only in the Playing state; any other state, Paused or Stopped included, falls
        ' through to Play.
        If TVControle IsNot Nothing AndAlso TVControle.State = MediaStates.Playing Then

            TVControle.Pause()
            PicPlayPause.Image = ImgControls.Images(2)
            PicPlayPause.Refresh()

            Exit Sub

        End If

        TVControle.Play()
        PicPlayPause.Image = ImgControls.Images(1)
        PicPlayPause.Refresh()

    End Sub

#End Region


#Region "Verif Mouse Eneter & Leave "

    Private Sub PictureControlsEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PicPlayPause.MouseHover, PicMute.MouseHover, PicFullScreen.MouseHover, SoundTrack.MouseHover, PanelControls.MouseHover
        PointerOverControls = True
    End Sub

    Private Sub PictureControlsLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PicPlayPause.MouseLeave, PicMute.MouseLeave, PicFullScreen.MouseLeave, SoundTrack.MouseLeave, PanelControls.MouseLeave
        PointerOverControls = False
    End Sub

#End Region

#Region " Timer Pause (Mouse Move) "

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs)

        Dim LastInput As New LastInputInfo

        LastInput.CbSize = Marshal.SizeOf(LastInput)

        If GetLastInputInfo(LastInput) Then

            ' Example: last input at tick 10000 and now 13200 gives 3200 / 1000 = 3.2, so the
            ' pointer is idle; the / operator yields a Double, so 2999 ms gives 2.999 and still
            ' counts as active.
            If (Environment.TickCount - LastInput.DwTime) / 1000 >= 3 Then

                ' Idleness alone does not hide anything; the pointer must also still be over the
                ' controls or the video panel.
                If PointerOverControls Then
                    If Not AutoHide Then
                        Cursor.Hide()
                        AutoHide = True
                    End If
                    PanelControls.Visible = False
                End If

            Else

                If AutoHide Then
                    Cursor.Show()
                    AutoHide = False
                End If
                PanelControls.Visible = True

            End If

        End If

    End Sub

#End Region

#Region " Full Screen "

    Private Sub chkFullScreen(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicFullScreen.Click

        If TVControle Is Nothing Then Exit Sub

        ' Select Case True runs the first Case whose expression is True, so exactly one branch
        ' flips the mode.
        Select Case True
            Case FullScreen
                FormBorderStyle = FormBorderStyle.Sizable
                WindowState = FormWindowState.Normal
                TopMost = False
                SplitPrincipal.BringToFront()
                FullScreen = False
                Me.PicFullScreen.Image = ImgControls.Images(5)
            Case Not FullScreen
                ' A borderless, maximized, topmost window covers the whole screen, taskbar
                ' included.
                FormBorderStyle = FormBorderStyle.None
                WindowState = FormWindowState.Maximized
                TopMost = True
                SplitPrincipal.BringToFront()
                FullScreen = True
                Me.PicFullScreen.Image = ImgControls.Images(4)
        End Select

        SplitPrincipal.Refresh()
        SplitMovie.Refresh()
        Me.Refresh()

    End Sub

#End Region

    Private Sub GeckoWebBrowser1_DOMContentLoaded(ByVal sender As Object, ByVal e As Gecko.DomEventArgs)

        Try
            ' The channel name is stored under "liAfichage" only for URLs containing "vod" and
            ' only when a name was given; any exception is swallowed, so a failed write leaves the
            ' page as loaded.
            If GeckoPlayer.Url.AbsoluteUri.Contains("vod") Then
                Dim storageKey As Gecko.nsAStringBase = New Gecko.nsAString("liAfichage")
                If (channelName <> Nothing) Then


                    Dim storageItem As Gecko.nsAStringBase = New Gecko.nsAString(channelName)

                    GeckoPlayer.Window.DomWindow.GetLocalStorageAttribute().SetItem(storageKey, storageItem)
                End If
            End If
        Catch ex As Exception
            'Gestion des exceptions
        End Try
    End Sub

End Class
