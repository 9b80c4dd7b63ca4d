Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Imports ComponentFactory.Krypton.Toolkit

Partial Friend Class MainForm
    Inherits KryptonForm
#Region "Global Variables"
#End Region

    ''' <summary>
    ''' Hashes the passphrase with MD5, spreads the 16-byte hash into a 32-byte buffer used as the
    ''' Rijndael key, then decrypts the Base64 text in ECB mode and decodes the resulting bytes as
    ''' UTF-8.
    ''' </summary>
    Public Function DecryptText(ByVal cipherText As String, ByVal passphrase As String) As String
        Dim cipherBytes() As Byte
        Dim result As String
        Dim decryptor As ICryptoTransform
        Dim keyBytes() As Byte
        Dim md5 As MD5CryptoServiceProvider
        Dim rijndael As RijndaelManaged
        Dim hash() As Byte

        rijndael = New RijndaelManaged
        md5 = New MD5CryptoServiceProvider
        result = ""
        ' Indices 0 to 31 make 32 bytes, so the key is 256 bits long.
        ReDim keyBytes(31)
        hash = md5.ComputeHash(Encoding.UTF8.GetBytes(passphrase))
        Array.Copy(hash, 0, keyBytes, 0, 16)
        Array.Copy(hash, 0, keyBytes, 15, 16)
        rijndael.Key = keyBytes
        rijndael.Mode = CipherMode.ECB
        decryptor = rijndael.CreateDecryptor()
        ' Text that is not valid Base64 throws a FormatException here, before any decryption
        ' happens.
        cipherBytes = Convert.FromBase64String(cipherText)
        result = Encoding.UTF8.GetString(decryptor.TransformFinalBlock(cipherBytes, 0, cipherBytes.Length))
        Return result
    End Function

    ''' <summary>
    ''' RunWorkerCompleted fires after the worker ends, whether it finished, failed or was
    ''' cancelled, so the progress bar is hidden in each case.
    ''' </summary>
    Private Sub HideLoadProgress(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BgwXml.RunWorkerCompleted
        ProgLoad.Visible = False
    End Sub

    Private Sub FillChannelList(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCategories.SelectedIndexChanged
        Dim allNode As XmlElement
        Dim categoryNode As XmlElement

        If ComboCategories.Text = String.Empty Then Exit Sub

        ' Both are cleared together so names from an earlier category do not carry over into the
        ' list that the sort handlers rebuild from.
        LstChannels.Items.Clear()
        _channelNames.Clear()

        If ComboCategories.Text.ToString = StringTable.aqd(17390) Then
            For Each allNode In _channelNodes
                LstChannels.Items.Add(allNode(StringTable.aqd(17400)).InnerText)
                _channelNames.Add(allNode(StringTable.aqd(17400)).InnerText)
            Next
        ElseIf ComboCategories.Text.ToString = StringTable.aqd(10358) Then
            LstChannels.Items.AddRange(FavoriteNames.ToArray)
        Else
            For Each categoryNode In _channelNodes
                ' A node without this child element makes the indexer return Nothing, and reading
                ' InnerText then throws.
                If categoryNode(StringTable.aqd(17414)).InnerText = ComboCategories.Text.ToString Then
                    LstChannels.Items.Add(categoryNode(StringTable.aqd(17400)).InnerText)
                    _channelNames.Add(categoryNode(StringTable.aqd(17400)).InnerText)
                End If
            Next
        End If

        ' Setting index 0 on an empty list would throw, so the first channel is preselected only
        ' when one exists.
        If LstChannels.Items.Count > 0 Then
            LstChannels.SelectedIndex = 0
        End If
    End Sub

    Private Sub OnChannelDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        kryptonHeaderGroupRightTop.ValuesPrimary.Description = Nothing

        LaunchWindow(LstChannels.SelectedItem.ToString, False)
        If Not AdsEnabled Then Exit Sub
        AppGlobals.Forms.FrmAds.ShowDialog(Me)
    End Sub

End Class
