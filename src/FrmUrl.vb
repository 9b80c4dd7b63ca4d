''' <summary>
''' Dialog that asks for a URL, accepts it only if its trimmed, lowercased text starts with one of
''' three prefixes, then stores it in MainForm.ListUrl and closes with OK; otherwise it warns and
''' stays open.
''' </summary>
Friend Class FrmUrl
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        If (Not TxtURL.Text.ToLower().Trim().StartsWith(StringTable.aqd(24050)) And Not TxtURL.Text.ToLower().Trim().StartsWith(StringTable.aqd(24068)) And Not TxtURL.Text.ToLower().Trim().StartsWith(StringTable.aqd(24088))) Then
            ' The warning comes from the string table for one language setting; otherwise both the
            ' text and the MessageBoxOptions are read through MainForm.ReadXmlValue.
            If (My.Forms.MainForm.SelectedLanguage = StringTable.aqd(0)) Then
                MessageBox.Show(StringTable.aqd(24100), Application.ProductName.ToString(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Else
                MessageBox.Show(CStr(My.Forms.MainForm.ReadXmlValue(StringTable.aqd(19516))), Application.ProductName.ToString(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, CType(CInt(My.Forms.MainForm.ReadXmlValue(StringTable.aqd(110))), MessageBoxOptions))
            End If
            TxtURL.Focus()
            Exit Sub
        End If
        ' Stores the text exactly as typed, untrimmed and in its original case, even though the
        ' check used a normalized copy.
        My.Forms.MainForm.ListUrl = TxtURL.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub BtnCollar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TxtURL.Text = String.Empty
    End Sub
End Class
