''' <summary>
''' The ad window shown after a channel is played: WebAds holds the page that MainForm navigated
''' it to, scrolled to ScrollX, ScrollY. It stands AdPosition ("x,y" on the screen, else centred
''' on its owner) and closes itself after AdLength seconds.
''' </summary>
Friend Class FrmAds
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Friend WithEvents WebAds As WebBrowser
    Private WithEvents CloseTimer As Timer
    Friend AdLength As Integer
    Friend AdPosition As String
    Friend ScrollX As Integer
    Friend ScrollY As Integer

    Public Sub New()
        WebAds = New WebBrowser With {.Dock = DockStyle.Fill, .ScriptErrorsSuppressed = True, .ScrollBarsEnabled = False}
        CloseTimer = New Timer
        Controls.Add(WebAds)
        ClientSize = New Size(336, 280)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
    End Sub

    Private Sub FrmAds_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim place As Point
        Try
            place = CType(New PointConverter().ConvertFromInvariantString(AdPosition), Point)
            Location = place
        Catch ex As Exception
        End Try
        If AdLength > 0 Then
            CloseTimer.Interval = AdLength * 1000
            CloseTimer.Start()
        End If
    End Sub

    Private Sub WebAds_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebAds.DocumentCompleted
        WebAds.Document.Window.ScrollTo(ScrollX, ScrollY)
    End Sub

    Private Sub CloseTimer_Tick(sender As Object, e As EventArgs) Handles CloseTimer.Tick
        CloseTimer.Stop()
        Close()
    End Sub

End Class
