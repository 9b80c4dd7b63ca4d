' Stand-in for Vlc.DotNet.Core, which no registry here serves. It is no player: it keeps its
' media, state, mute and volume and shows them on the window whose handle it was given.
Namespace Vlc.DotNet.Core.Interops.Signatures
    Public Enum MediaStates
        NothingSpecial
        Opening
        Buffering
        Playing
        Paused
        Stopped
        Ended
        [Error]
    End Enum
End Namespace

Namespace Vlc.DotNet.Core

    Public Class AudioManagement
        Private ReadOnly _owner As VlcMediaPlayer
        Private _isMute As Boolean
        Private _volume As Integer = 100

        Friend Sub New(owner As VlcMediaPlayer)
            _owner = owner
        End Sub

        Public ReadOnly Property IsMute As Boolean
            Get
                Return _isMute
            End Get
        End Property

        Public Sub ToggleMute()
            _isMute = Not _isMute
            _owner.Show()
        End Sub

        Public Property Volume As Integer
            Get
                Return _volume
            End Get
            Set(value As Integer)
                _volume = value
                _owner.Show()
            End Set
        End Property
    End Class

    Public Class VlcMediaPlayer
        Implements IDisposable

        Public ReadOnly Property Audio As AudioManagement
        Public ReadOnly Property State As Interops.Signatures.MediaStates = Interops.Signatures.MediaStates.NothingSpecial
        Public ReadOnly Property Media As Uri
        Public Property VideoHostControlHandle As IntPtr
        Private _info As Label

        ''' <summary>The folder of the VLC libraries is taken and not used: nothing is loaded.</summary>
        Public Sub New(vlcLibDirectory As IO.DirectoryInfo)
            Audio = New AudioManagement(Me)
        End Sub

        Public Sub SetMedia(media As Uri)
            _Media = media
            _State = Interops.Signatures.MediaStates.Stopped
            Show()
        End Sub

        Public Sub Play()
            _State = Interops.Signatures.MediaStates.Playing
            Show()
        End Sub

        Public Sub Pause()
            _State = Interops.Signatures.MediaStates.Paused
            Show()
        End Sub

        ''' <summary>Writes the media, state, mute and volume on the host window.</summary>
        Friend Sub Show()
            Dim host As Control = Control.FromHandle(VideoHostControlHandle)
            If host Is Nothing Then Return
            If _info Is Nothing Then
                _info = New Label With {.ForeColor = Color.White, .Dock = DockStyle.Bottom, .Height = 20}
                host.Controls.Add(_info)
            End If
            _info.Text = String.Format("{0}  [{1}]  mute {2}  volume {3}", _Media, _State, Audio.IsMute, Audio.Volume)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _State = Interops.Signatures.MediaStates.Stopped
            If _info IsNot Nothing Then _info.Dispose()
        End Sub
    End Class

End Namespace
