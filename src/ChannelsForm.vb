Imports System.IO
Imports System.Xml

Friend Class ChannelsForm

    Private Sub TsDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsDelete.Click
        If Not LstChannels.SelectedItem = Nothing Then
            ' When the file is missing, nothing is removed, neither from the file nor from qi.
            If File.Exists(AppGlobals.Forms.FrmMain.qe) Then
                ' Reload from disk so the removal applies to the file's current contents.
                AppGlobals.Forms.FrmMain.qf.Load(AppGlobals.Forms.FrmMain.qe)
                AppGlobals.Forms.FrmMain.qg = AppGlobals.Forms.FrmMain.qf.SelectNodes(StringTable.aqd(4860))

                For Each item As XmlElement In AppGlobals.Forms.FrmMain.qg
                    ' Every matching element is removed, not just the first.
                    If item(StringTable.aqd(4914)).InnerText = LstChannels.SelectedItem.ToString Then
                        item.ParentNode.RemoveChild(item)
                    End If
                Next item
                AppGlobals.Forms.FrmMain.qf.Save(AppGlobals.Forms.FrmMain.qe)

                AppGlobals.Forms.FrmMain.qi.Remove(LstChannels.SelectedItem.ToString)
                ' Refill from qi so this list matches the main window's list.
                LstChannels.Items.Clear()
                LstChannels.Items.AddRange(AppGlobals.Forms.FrmMain.qi.ToArray)
            End If
        End If
    End Sub
End Class
