Imports System.IO
Imports System.Xml

Friend Class FrmEditFav

    Private Sub TsDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsDelete.Click
        If Not LstChannels.SelectedItem = Nothing Then
            ' When the file is missing, nothing is removed, neither from the file nor from
            ' FavoriteNames.
            If File.Exists(AppGlobals.Forms.MainForm.FavoritesPath) Then
                ' Reload from disk so the removal applies to the file's current contents.
                AppGlobals.Forms.MainForm.FavoritesXml.Load(AppGlobals.Forms.MainForm.FavoritesPath)
                AppGlobals.Forms.MainForm.FavoriteNodes = AppGlobals.Forms.MainForm.FavoritesXml.SelectNodes(StringTable.aqd(4860))

                For Each item As XmlElement In AppGlobals.Forms.MainForm.FavoriteNodes
                    ' Every matching element is removed, not just the first.
                    If item(StringTable.aqd(4914)).InnerText = LstChannels.SelectedItem.ToString Then
                        item.ParentNode.RemoveChild(item)
                    End If
                Next item
                AppGlobals.Forms.MainForm.FavoritesXml.Save(AppGlobals.Forms.MainForm.FavoritesPath)

                AppGlobals.Forms.MainForm.FavoriteNames.Remove(LstChannels.SelectedItem.ToString)
                ' Refill from FavoriteNames so this list matches the main window's list.
                LstChannels.Items.Clear()
                LstChannels.Items.AddRange(AppGlobals.Forms.MainForm.FavoriteNames.ToArray)
            End If
        End If
    End Sub
End Class
