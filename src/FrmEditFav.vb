Imports System.IO
Imports System.Xml

Friend Class FrmEditFav

    Private Sub TsDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsDelete.Click
        If Not LstChannels.SelectedItem = Nothing Then
            ' When the file is missing, nothing is removed, neither from the file nor from qi.
            If File.Exists(AppGlobals.Forms.MainForm.ChannelsUrl) Then
                ' Reload from disk so the removal applies to the file's current contents.
                AppGlobals.Forms.MainForm.ChannelsDocument.Load(AppGlobals.Forms.MainForm.ChannelsUrl)
                AppGlobals.Forms.MainForm._categoryNodes2 = AppGlobals.Forms.MainForm.ChannelsDocument.SelectNodes(StringTable.aqd(4860))

                For Each item As XmlElement In AppGlobals.Forms.MainForm._categoryNodes2
                    ' Every matching element is removed, not just the first.
                    If item(StringTable.aqd(4914)).InnerText = LstChannels.SelectedItem.ToString Then
                        item.ParentNode.RemoveChild(item)
                    End If
                Next item
                AppGlobals.Forms.MainForm.ChannelsDocument.Save(AppGlobals.Forms.MainForm.ChannelsUrl)

                AppGlobals.Forms.MainForm.ExcludedNames.Remove(LstChannels.SelectedItem.ToString)
                ' Refill from qi so this list matches the main window's list.
                LstChannels.Items.Clear()
                LstChannels.Items.AddRange(AppGlobals.Forms.MainForm.ExcludedNames.ToArray)
            End If
        End If
    End Sub
End Class
