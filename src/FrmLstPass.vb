Friend Class FrmLstPass

    ''' <summary>
    ''' Compared with the trimmed entry in BtnOK_Click; only the typed text is trimmed, not this
    ''' value.
    ''' </summary>
    Friend ExpectedPassword As String

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Handles three outcomes: an empty entry warns and keeps the form open, a match sets
    ''' MainForm.PasswordAccepted and closes it, and a mismatch shows an error and stays open.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        ' Tests the untrimmed text, so an all-space entry gets past this check and is judged by
        ' the comparison below.
        If TxtPassword.Text = String.Empty Then
            ' When the language equals the first table entry, the text comes from StringTable;
            ' otherwise text and MessageBoxOptions come from ReadXmlValue.
            If AppGlobals.Forms.MainForm.SelectedLanguage = StringTable.aqd(0) Then
                MessageBox.Show(StringTable.aqd(5274), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Else
                MessageBox.Show(CStr(AppGlobals.Forms.MainForm.ReadXmlValue(StringTable.aqd(5228))), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, CType(CInt(AppGlobals.Forms.MainForm.ReadXmlValue(StringTable.aqd(110))), MessageBoxOptions))
            End If
            TxtPassword.Focus()
            Exit Sub
        ElseIf TxtPassword.Text.Trim = ExpectedPassword Then
            AppGlobals.Forms.MainForm.PasswordAccepted = True
        Else
            If AppGlobals.Forms.MainForm.SelectedLanguage = StringTable.aqd(0) Then
                MessageBox.Show(StringTable.aqd(5426), StringTable.aqd(5526), MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
            Else
                MessageBox.Show(CStr(AppGlobals.Forms.MainForm.ReadXmlValue(StringTable.aqd(5334))), CStr(AppGlobals.Forms.MainForm.ReadXmlValue(StringTable.aqd(5380))), MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1, CType(CInt(AppGlobals.Forms.MainForm.ReadXmlValue(StringTable.aqd(110))), MessageBoxOptions))
            End If
            TxtPassword.Text = String.Empty
            TxtPassword.Focus()
            Exit Sub
        End If
        ' Reached only after a match, because both other branches exit first.
        Close()
    End Sub

    Private Sub BtnClear_Click(sender As Object, e As EventArgs)
        TxtPassword.Text = String.Empty
    End Sub
End Class
