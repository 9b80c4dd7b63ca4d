' Handles the about dialog's clicks: each link label and picture box passes its own fixed
' StringTable.aqd entry to Process.Start, and the OK button closes the dialog. The handlers share
' no state and may run in any order, so each click simply starts another process.
Imports ComponentFactory.Krypton.Toolkit

Friend Class FrmAbout

    Private Sub LlblComm_LinkClicked(sender As Object, e As EventArgs) Handles LlblComm.LinkClicked
        ' Any exception from Process.Start, such as a target that cannot be started, leaves this
        ' handler uncaught because nothing here handles it; the other handlers behave the same
        ' way.
        Process.Start(StringTable.aqd(3054))
    End Sub

    Private Sub LlblSmart_LinkClicked(sender As Object, e As EventArgs) Handles LlblSmart.LinkClicked
        Process.Start(StringTable.aqd(3222))
    End Sub

    Private Sub Llblefham_LinkClicked(sender As Object, e As EventArgs) Handles Llblefham.LinkClicked
        Process.Start(StringTable.aqd(3170))
    End Sub

    Private Sub LlbTicket_LinkClicked(sender As Object, e As EventArgs) Handles LlbTicket.LinkClicked
        Process.Start(StringTable.aqd(2966))
    End Sub

    Private Sub LlblContact_LinkClicked(sender As Object, e As EventArgs) Handles LlblContact.LinkClicked
        Process.Start(StringTable.aqd(3272))
    End Sub

    ''' <summary>
    ''' Picture boxes raise Click rather than LinkClicked but follow the same pattern, each with a
    ''' distinct table index.
    ''' </summary>
    Private Sub PicRenlanixFace_Click(sender As Object, e As EventArgs) Handles PicRenlanixFace.Click
        Process.Start(StringTable.aqd(3346))
    End Sub

    Private Sub PicRenlanixTwitter_Click(sender As Object, e As EventArgs) Handles PicRenlanixTwitter.Click
        Process.Start(StringTable.aqd(3418))
    End Sub

    Private Sub PicRenlanixGoogle_Click(sender As Object, e As EventArgs) Handles PicRenlanixGoogle.Click
        Process.Start(StringTable.aqd(3486))
    End Sub

    Private Sub PicRenlanixYT_Click(sender As Object, e As EventArgs) Handles PicRenlanixYT.Click
        Process.Start(StringTable.aqd(3564))
    End Sub

    Private Sub PicSmartFace_Click(sender As Object, e As EventArgs) Handles PicSmartFace.Click
        Process.Start(StringTable.aqd(3640))
    End Sub

    Private Sub PicSmartTwitter_Click(sender As Object, e As EventArgs) Handles PicSmartTwitter.Click
        Process.Start(StringTable.aqd(3706))
    End Sub

    Private Sub PicSmartGoogle_Click(sender As Object, e As EventArgs) Handles PicSmartGoogle.Click
        Process.Start(StringTable.aqd(3770))
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        ' When the form was shown with ShowDialog, Close hides it without disposing it, leaving
        ' disposal to the caller.
        Me.Close()
    End Sub
End Class
