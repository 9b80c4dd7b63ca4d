''' <summary>
''' Toggles whether the chat window stays above other windows and swaps the pin button's icon to
''' match.
''' </summary>
Class FrmChat

    Private Sub BtnPin_Click(sender As Object, e As EventArgs) Handles BtnPin.Click
        If (Me.TopMost = True) Then
            Me.TopMost = False
            BtnPin.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.PinHorizontal

        Else
            Me.TopMost = True
            BtnPin.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.PinVertical
        End If
    End Sub
End Class
