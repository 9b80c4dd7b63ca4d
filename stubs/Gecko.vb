' Stand-in for GeckoFX (namespace Gecko), which no registry here serves. It is no browser: the
' control keeps and shows the address it was sent to, raises DOMContentLoaded once it has taken
' it, and keeps the local-storage items a page sets.
Namespace Gecko

    Public Class DomEventArgs
        Inherits EventArgs
    End Class

    Public Class nsAStringBase
        Protected _value As String

        Public Overrides Function ToString() As String
            Return _value
        End Function
    End Class

    Public Class nsAString
        Inherits nsAStringBase

        Public Sub New(value As String)
            _value = value
        End Sub
    End Class

    Public Class LocalStorage
        Public ReadOnly Items As New Dictionary(Of String, String)

        Public Sub SetItem(key As nsAStringBase, value As nsAStringBase)
            Items(key.ToString()) = value.ToString()
        End Sub
    End Class

    Public Class DomWindow
        Private ReadOnly _storage As New LocalStorage

        Public Function GetLocalStorageAttribute() As LocalStorage
            Return _storage
        End Function
    End Class

    Public Class GeckoWindow
        Public ReadOnly Property DomWindow As New DomWindow
    End Class

    Public Class GeckoWebBrowser
        Inherits Control

        Public Event DOMContentLoaded As EventHandler(Of DomEventArgs)

        Public Property Url As Uri
        Public Property NoDefaultContextMenu As Boolean
        Public Property UseHttpActivityObserver As Boolean
        Public ReadOnly Property Window As New GeckoWindow

        ''' <summary>Takes the address; DOMContentLoaded follows from the message loop, as a page's would.</summary>
        Public Sub Navigate(address As String)
            Url = If(address Is Nothing, Nothing, New Uri(address, UriKind.RelativeOrAbsolute))
            Invalidate()
            If Not IsHandleCreated Then CreateHandle()
            BeginInvoke(New Action(Sub() RaiseEvent DOMContentLoaded(Me, New DomEventArgs)))
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.Clear(Color.White)
            If Url IsNot Nothing Then
                TextRenderer.DrawText(e.Graphics, Url.OriginalString, Font, ClientRectangle, Color.Black, TextFormatFlags.WordBreak)
            End If
        End Sub
    End Class

End Namespace
