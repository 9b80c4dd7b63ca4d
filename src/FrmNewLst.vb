#Region "Namespace"
Imports System.IO
Imports System.Security.Cryptography
Imports System.Xml
#End Region

Partial Class FrmNewLst
#Region "Declarations"

    ' Variable contenant le path vers le fichier xml 
    Dim FileLoad As String = Application.StartupPath & "\Base\List.xml"

#End Region

    Dim MyP As New System.Diagnostics.Process
    Dim Counting As String


    'Action du bouton "Test"
    Private Sub BtnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTest.Click
        Try
            ' Si la textbox du lien est vide on affiche un message d'erreur
            If txtLink.Text = "" Then
                MessageBox.Show("Aucune adresse URL à tester.", "Erreur Lien", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtLink.Focus()
                'on sort de la fonction
                Exit Sub
            End If

            Counting = GenerateRandomId().ToString

            Dim VlcProcesses() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName("vlc")

            'on ferme la visualisation en cours
            For Each name_declare As System.Diagnostics.Process In VlcProcesses
                If FrmNewWindows.HelperIds.Contains(name_declare.Id) Then
                    name_declare.Kill()
                    name_declare.WaitForExit()
                End If
            Next

            If OptionFlash.Checked = True Then
                FrmNewWindows.SourceMode = ""
                FrmNewWindows.StreamUrl = "rtmps://vip4.ustream.tv:443/ClientApp/" & txtLink.Text & "/1/Recording_1"
                FrmNewWindows.Show()
                FrmNewWindows.Focus()
            ElseIf OptionWeb.Checked = True Then
                FrmNewWindows.SourceMode = ""
                FrmNewWindows.StreamUrl = txtLink.Text
                FrmNewWindows.Show()
                FrmNewWindows.Focus()
            ElseIf OptionDirect.Checked = True Then
                FrmNewWindows.SourceMode = ""
                FrmNewWindows.StreamUrl = txtLink.Text
                FrmNewWindows.Show()
                FrmNewWindows.Focus()
            Else
                Dim item As Constants.TextValues

                If TxtAdvanced.Text.Trim() = "" And TxtPlayPath.Text.Trim() = "" And TxtPageUrl.Text.Trim() = "" And TxtSwf.Text.Trim() = "" Then
                    item = New Constants.TextValues(txtTitle.Text, txtCategorie.Text, txtLink.Text)
                ElseIf TxtAdvanced.Text.Trim() = "" And Not TxtPageUrl.Text.Trim() = "" And Not TxtSwf.Text = "" And Not TxtPlayPath.Text.Trim() = "" Then
                    item = New Constants.TextValues(txtTitle.Text, txtCategorie.Text, txtLink.Text + "|:PageUrl=" + TxtPageUrl.Text + "|:Swf=" + TxtSwf.Text + "|:PlayPath=" + TxtPlayPath.Text)
                ElseIf TxtPlayPath.Text.Trim() = "" And Not TxtAdvanced.Text.Trim() = "" And Not TxtPageUrl.Text.Trim() = "" And Not TxtSwf.Text.Trim() = "" Then
                    item = New Constants.TextValues(txtTitle.Text, txtCategorie.Text, txtLink.Text + "|:PageUrl=" + TxtPageUrl.Text + "|:Swf=" + TxtSwf.Text + "|:" + TxtAdvanced.Text)
                ElseIf TxtPageUrl.Text.Trim() = "" And Not TxtAdvanced.Text.Trim() = "" And Not TxtSwf.Text.Trim() = "" And Not TxtPlayPath.Text.Trim() = "" Then
                    item = New Constants.TextValues(txtTitle.Text, txtCategorie.Text, txtLink.Text + "|:Swf=" + TxtSwf.Text + "|:PlayPath=" + TxtPlayPath.Text + "|:" + TxtAdvanced.Text)
                ElseIf TxtSwf.Text.Trim() = "" And Not TxtAdvanced.Text.Trim() = "" And Not TxtPageUrl.Text.Trim() = "" And Not TxtPlayPath.Text.Trim() = "" Then
                    item = New Constants.TextValues(txtTitle.Text, txtCategorie.Text, txtLink.Text + "|:PageUrl=" + TxtPageUrl.Text + "|:PlayPath=" + TxtPlayPath.Text + "|:" + TxtAdvanced.Text)
                Else
                    item = New Constants.TextValues(txtTitle.Text, txtCategorie.Text, txtLink.Text + "|:PageUrl=" + TxtPageUrl.Text + "|:Swf=" + TxtSwf.Text + "|:PlayPath=" + TxtPlayPath.Text + "|:" + TxtAdvanced.Text)
                End If

                MyP.StartInfo.UseShellExecute = False
                MyP.StartInfo.CreateNoWindow = True
                MyP.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden
                MyP.StartInfo.FileName = ""
                MyP.StartInfo.Arguments = "" + item.ThirdValue.ToString() + "" + Counting
                MyP.Start()
                FrmNewWindows.HelperIds.Add(MyP.Id)

                FrmNewWindows.SourceMode = ""
                FrmNewWindows.StreamUrl = "" + Counting
                FrmNewWindows.Show()
                FrmNewWindows.Focus()
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString, "Erreur Live Lien", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ' Random Value Generator
    Public Function GenerateRandomId() As Integer
        Randomize()
        Dim Num As New Random
        Counting = Num.Next(1000, 2000)
        Return Counting
    End Function



    Private Sub BtnAddChannel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddChannel.Click

        Try

            'If the folderBase folder doesn't exists yet we create it in the startup application folder
            If System.IO.Directory.Exists(Application.StartupPath & "\Base") = False Then
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\Base")
            End If

            'IF the Title field is empty, we show an error message and we return the focus on the field Title
            If txtTitle.Text.Trim() = "" Then
                MessageBox.Show("Le champ ""Titre"" n'est pas remplie." & vbCrLf & "Entrez un titre, puis essayez à nouveau.", "Champ vide", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtTitle.Focus()
                Exit Sub
            End If


            If txtCategorie.Text.Trim() = "" Then
                MessageBox.Show("Le champ ""Catégorie"" n'est pas remplie." & vbCrLf & "Entrez une catégorie, puis essayez à nouveau.", "Champ vide", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtCategorie.Focus()
                Exit Sub
            End If


            'IF the Link field is empty, we show an error message and we return the focus on the Link field
            If txtLink.Text.Trim() = "" Then
                MessageBox.Show("Le champ ""Lien"" n'est pas remplie." & vbCrLf & "Entrez un lien Url, puis essayez à nouveau.", "Champ vide", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtLink.Focus()
                Exit Sub
            End If


            Dim Url As String = ""

            Url = txtLink.Text
            If TxtPlayPath.Text <> "" Then
                Url = Url + "|:PlayPath=" + TxtPlayPath.Text
            End If


            If TxtPageUrl.Text <> "" Then
                Url = Url + "|:PageUrl=" + TxtPageUrl.Text
            End If

            If TxtSwf.Text <> "" Then
                Url = Url + "|:Swf=" + TxtSwf.Text
            End If

            If TxtAdvanced.Text <> "" Then
                Url = Url + "|:" + TxtAdvanced.Text
            End If

            Dim item As Constants.TextValues = New Constants.TextValues(txtTitle.Text, txtCategorie.Text, Url)

            'If the FileLoad variable contening the FileName is not an existing file...
            If System.IO.File.Exists(FileLoad) = False Then


                ' CREATE NEW FILE  --------------------------------------------------------------------------
                'Create the file with the TV Item data into the FileLoad file, using an XmlWriter
                Dim xmlwsettings As XmlWriterSettings = New XmlWriterSettings
                xmlwsettings.Indent = True


                Using xmlw As XmlWriter = XmlWriter.Create(FileLoad, xmlwsettings)
                    xmlw.WriteStartDocument()
                    xmlw.WriteStartElement("TvList")
                    xmlw.WriteStartElement("Channel")

                    If item.FirstValue.ToString() = "" Then
                        xmlw.WriteElementString("Titre", "null")
                    Else
                        xmlw.WriteStartElement("Titre")
                        xmlw.WriteCData(item.FirstValue.ToString)
                        xmlw.WriteEndElement()
                    End If

                    If item.SecondValue.ToString() = "" Then
                        xmlw.WriteElementString("Categorie", "null")
                    Else
                        xmlw.WriteStartElement("Categorie")
                        xmlw.WriteCData(item.SecondValue.ToString)
                        xmlw.WriteEndElement()
                    End If

                    If item.ThirdValue.ToString() = "" Then
                        xmlw.WriteElementString("Link", "null")
                    ElseIf OptionFlash.Checked = True Then
                        xmlw.WriteStartElement("Link")
                        xmlw.WriteCData("rtmps://vip4.ustream.tv:443/ClientApp/" & item.ThirdValue.ToString & "/1/Recording_1")
                        xmlw.WriteEndElement()
                    Else
                        xmlw.WriteStartElement("Link")
                        xmlw.WriteCData(item.ThirdValue.ToString)
                        xmlw.WriteEndElement()
                    End If

                    If OptionDirect.Checked Then
                        xmlw.WriteElementString("LinkType", "Direct")

                    ElseIf OptionFlash.Checked Then
                        xmlw.WriteElementString("LinkType", "FlashRtmp")
                    ElseIf OptionWeb.Checked Then
                        xmlw.WriteElementString("LinkType", "WebPage")

                    Else
                        xmlw.WriteElementString("LinkType", "Direct")

                    End If

                    xmlw.WriteEndElement()
                    xmlw.WriteEndDocument()
                    xmlw.Close()
                End Using
            Else

                ' -------------- EXISTED FILE HAS ALREADY BEEN LOADED ON THE DISK

                '-Verify if not already another item (or the same) has already been inserted in the file with the same name or not. 
                'We load the file in a local variable (xmldoc)
                Dim xmldoc2 As New XmlDocument
                xmldoc2.XmlResolver = Nothing
                Using xmlfstream As New FileStream(FileLoad, FileMode.Open, FileAccess.Read)
                    xmldoc2.Load(xmlfstream)
                    'we close the filestream
                End Using
                'we initialize an node list (xmllist) with all the title nodes from the xmldoc
                Dim xmllist As XmlNodeList
                xmllist = xmldoc2.GetElementsByTagName("Titre")
                'we verify all the nodes one by one and if a item has already the same name than the item to insert
                For i As Integer = 0 To xmllist.Count - 1
                    If xmllist(i).ChildNodes.Item(0).Value.Trim = txtTitle.Text Then
                        'If the node with the same name already exist, we stop the procédure with an error message
                        MessageBox.Show("La chaine figure déjà sur la liste." & vbCrLf & "Engregistrement annulé.", "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        txtTitle.Focus()
                        Exit Sub
                    End If
                Next


                'Dim an element in the XML file
                Dim xmldoc As New XmlDocument
                xmldoc.XmlResolver = Nothing
                xmldoc.Load(FileLoad)

                Dim xmlparentnode As XmlNode
                xmlparentnode = xmldoc.CreateElement("Channel")


                Dim xmltitlenode As XmlNode
                xmltitlenode = xmldoc.CreateElement("Titre")
                xmlparentnode.AppendChild(xmltitlenode)

                If item.FirstValue.ToString() = "" Then
                    xmltitlenode.AppendChild(xmldoc.CreateTextNode("null"))
                Else
                    xmltitlenode.AppendChild(xmldoc.CreateCDataSection(item.FirstValue.ToString))

                End If

                Dim xmlcatnode As XmlNode
                xmlcatnode = xmldoc.CreateElement("Categorie")
                xmlparentnode.AppendChild(xmlcatnode)

                If item.SecondValue.ToString() = "" Then
                    xmlcatnode.AppendChild(xmldoc.CreateTextNode("null"))
                Else
                    xmlcatnode.AppendChild(xmldoc.CreateCDataSection(item.SecondValue.ToString()))
                End If

                Dim xmlurlnode As XmlNode
                xmlurlnode = xmldoc.CreateElement("Link")
                xmlparentnode.AppendChild(xmlurlnode)
                If txtLink.Text.ToString() = "" Then
                    xmlurlnode.AppendChild(xmldoc.CreateTextNode("null"))
                ElseIf OptionFlash.Checked = True Then


                    xmlurlnode.AppendChild(xmldoc.CreateCDataSection("rtmps://vip4.ustream.tv:443/ClientApp/" & item.ThirdValue.ToString + "/1/Recording_1"))
                Else
                    xmlurlnode.AppendChild(xmldoc.CreateCDataSection(item.ThirdValue.ToString()))

                End If


                Dim xmlurlinfos As XmlNode
                xmlurlinfos = xmldoc.CreateElement("LinkType")
                xmlparentnode.AppendChild(xmlurlinfos)

                If OptionDirect.Checked = True Then
                    xmlurlinfos.AppendChild(xmldoc.CreateTextNode("Direct"))

                ElseIf OptionFlash.Checked = True Then
                    xmlurlinfos.AppendChild(xmldoc.CreateTextNode("FlashRtmp"))
                ElseIf OptionWeb.Checked = True Then
                    xmlurlinfos.AppendChild(xmldoc.CreateTextNode("WebPage"))

                Else
                    xmlurlinfos.AppendChild(xmldoc.CreateTextNode("Direct"))

                End If


                xmldoc.DocumentElement.AppendChild(xmlparentnode)

                'save the file on the disk
                xmldoc.Save(FileLoad)

            End If

            MessageBox.Show("Liste Enregistrée.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtTitle.Text = ""

            txtCategorie.Text = ""
            txtLink.Text = ""

            TxtPlayPath.Text = ""
            TxtPageUrl.Text = ""
            TxtSwf.Text = ""
            TxtAdvanced.Text = ""


        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Erreur Live Lien", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' button "load".
    Private Sub BtnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLoad.Click

        Try


            ' Load the tree of item from the file if it exists
            If File.Exists(FileLoad) Then


                ' CREATE DOCUMENT
                ' ON charge le document complet contenant les données.
                Dim xmldoc_bis As New XmlDocument
                xmldoc_bis.XmlResolver = Nothing
                xmldoc_bis.Load(FileLoad)

                TreeView1.Nodes.Clear()
                TreeView1.Nodes.Add(New TreeNode(xmldoc_bis.DocumentElement.Name))


                'we create a new TreeNode which we reportedly called tnode and initialize it with the first node of the tree
                Dim tnode_bis As New TreeNode : tnode_bis = TreeView1.Nodes(0)

                ' On fait jouer la recursivité pour ajouter les noeud existant.
                AddTreeNode(xmldoc_bis.DocumentElement, tnode_bis)

                'we read all the childnodes of the childnodes and we concatenate each child
                For i As Integer = 0 To TreeView1.Nodes(0).Nodes.Count - 1
                    If TreeView1.Nodes(0).Nodes(i).Nodes.Count > 0 Then
                        TreeView1.Nodes(0).Nodes(i).Text = TreeView1.Nodes(0).Nodes(i).Nodes(0).Nodes(0).Text + " = " + TreeView1.Nodes(0).Nodes(i).Nodes(1).Nodes(0).Text
                    End If

                Next

                'enabling save button in Save tab
                BtnSave.Enabled = True


                'enabling Delete button in Save tab
                BtnRemove.Enabled = True


            Else
                'si le fichier n'existe pas on affiche un message
                MessageBox.Show("Le fichier n'existe pas." & vbCrLf & "Vous devez d'abord créer un nouveau fichier.", "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If



        Catch ex2 As XmlException
            MessageBox.Show(ex2.Message.ToString, "Erreur Live Lien", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Erreur Live Lien", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ' Save button action 
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try

            'if the treeView doesn't contain any entry, then we stop the process with an error message
            If TreeView1.Nodes.Count <= 0 Then
                MessageBox.Show("Vous devez d'abord charger la liste pour pouvoir l'enregistrer.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'variables initialization
            Dim vname As String = ""
            Dim vcategory As String = ""
            Dim vcomplete As String = ""
            Dim vpush As String = ""
            Dim fields(TreeView1.Nodes(0).Nodes.Count - 1) As Constants.TextValues
            Dim linkTypes(TreeView1.Nodes(0).Nodes.Count - 1) As String


            'reading loop for each entry (grandchild of the main node tree)
            For i As Integer = 0 To TreeView1.Nodes(0).Nodes.Count - 1

                vname = TreeView1.Nodes(0).Nodes(i).Nodes(0).Nodes(0).Text
                vcategory = TreeView1.Nodes(0).Nodes(i).Nodes(1).Nodes(0).Text
                vcomplete = TreeView1.Nodes(0).Nodes(i).Nodes(2).Nodes(0).Text
                vpush = TreeView1.Nodes(0).Nodes(i).Nodes(3).Nodes(0).Text

                fields(i) = New Constants.TextValues(vname, vcategory, vcomplete)
                linkTypes(i) = vpush

            Next


            'boucle pour l'ecriture du fichier 
            For i As Integer = 0 To TreeView1.Nodes(0).Nodes.Count - 1
                'initialize the xmlwriter settings
                Dim xmlwsettings As XmlWriterSettings = New XmlWriterSettings

                'set the indent property
                xmlwsettings.Indent = True

                'set the writer
                Using xmlw As XmlWriter = XmlWriter.Create(FileLoad, xmlwsettings)

                    'document writing

                    xmlw.WriteStartDocument()
                    xmlw.WriteStartElement("TvList")

                    'RECORD THE FIELDS (Name, Category, Link, Link type)==================================================================================

                    For Each field As Constants.TextValues In fields

                        xmlw.WriteStartElement("Channel")

                        If field.FirstValue.ToString() = "" Then
                            xmlw.WriteElementString("Titre", "null")
                        Else
                            xmlw.WriteStartElement("Titre")
                            xmlw.WriteCData(field.FirstValue.ToString)
                            xmlw.WriteEndElement()
                        End If

                        If field.SecondValue.ToString() = "" Then
                            xmlw.WriteElementString("Categorie", "null")
                        Else
                            xmlw.WriteStartElement("Categorie")
                            xmlw.WriteCData(field.SecondValue.ToString)
                            xmlw.WriteEndElement()
                        End If

                        If field.ThirdValue.ToString() = "" Then
                            xmlw.WriteElementString("Link", "null")
                        Else
                            xmlw.WriteStartElement("Link")
                            xmlw.WriteCData(field.ThirdValue.ToString)
                            xmlw.WriteEndElement()
                        End If

                        ' Each channel keeps the link type it was loaded with.
                        xmlw.WriteElementString("LinkType", linkTypes(Array.IndexOf(fields, field)))

                        xmlw.WriteEndElement()

                    Next

                    xmlw.WriteEndElement()


                    xmlw.WriteEndDocument()
                    'close the writer
                    xmlw.Close()

                End Using

            Next

            'successful save 
            MessageBox.Show("Liste Enregistrée.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)


        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Erreur Live Lien", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ' Remove button action
    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemove.Click
        Try

            'If the selected node isn't an Item but another node, then we stop the procedure, else we remove the selected item
            If TreeView1.SelectedNode.Text.Contains(" = ") Then
                TreeView1.SelectedNode.Remove()
            Else
                MessageBox.Show("Vous ne pouvez pas supprimer cette entrée " & TreeView1.SelectedNode.Text, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Erreur Live Lien", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub AddTreeNode(ByRef xmlnod As XmlNode, ByRef tnod As TreeNode)
        'the function is for reading each node of the node set
        Dim xmlnl As XmlNodeList
        'if there is at least one child....
        Try
            If xmlnod.HasChildNodes Then
                'we initialize a node list by attribute the list of all childnodes
                xmlnl = xmlnod.ChildNodes
                'we read the list of childnodes
                For i As Integer = 0 To xmlnl.Count - 1
                    'create a new treenode and initialize it with the child node
                    Dim xmlnode As XmlNode : xmlnode = xmlnod.ChildNodes(i)
                    tnod.Nodes.Add(New TreeNode(xmlnode.Name))
                    'we take the treenode just added
                    Dim tnode As TreeNode : tnode = tnod.Nodes(i)
                    'then call the function in recursive
                    AddTreeNode(xmlnode, tnode)
                Next
            Else
                'valeur de la node xmlnod.Value 
                tnod.Text = (xmlnod.Value.Trim())
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Erreur Live Lien", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ' Create file
    Private Sub BtnCreateFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCreateFile.Click
        Dim PassCrypte As String

        Try
            If System.IO.File.Exists(FileLoad) Then

                'Si le Nom Liste est vide on bloque la sortie
                If TxtLstName.Text.Trim() = "" Then
                    MessageBox.Show("Vous devez rentrer un Nom de liste." & vbCrLf & "!", "Nom de liste incorrect", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    TxtLstName.Focus()
                    Exit Sub
                End If

                ' Si les 2 mots de passes rentrés ne correspondent pas
                If TxtListPassword.Text <> String.Empty Then
                    If TxtListPassword.Text <> TxtConfirmPass.Text Then
                        MessageBox.Show("Mot de passe non valide." & vbCrLf & "Les 2 mots de passes ne sont pas identique!", "Taper le mot de passe à nouveau.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        TxtListPassword.Text = String.Empty
                        TxtConfirmPass.Text = String.Empty
                        TxtListPassword.Focus()
                        Exit Sub
                    End If
                End If

                Dim xmldocument_bis As New XmlDocument
                xmldocument_bis.XmlResolver = Nothing
                Using xmlfstream As New FileStream(FileLoad, FileMode.Open, FileAccess.Read)
                    xmldocument_bis.Load(xmlfstream)
                End Using

                'we initialize the document. which we reportedly called xmldocu
                Dim xmldocu As New XmlDocument
                xmldocu.XmlResolver = Nothing

                'on charge le fichier
                xmldocu.Load(FileLoad)

                'we initialize the main node
                Dim Node As XmlNode

                If xmldocu.GetElementsByTagName("").Count > 0 Then
                    xmldocu.DocumentElement("").RemoveAll()
                    Node = xmldocu.GetElementsByTagName("").Item(0)
                Else
                    Node = xmldocu.CreateElement("")
                End If

                ' insertion du nom de la liste
                Dim listName As XmlNode
                listName = xmldocu.CreateElement("")
                'ajoute ce noeud au noeud principal
                Node.AppendChild(listName)

                'on va chercher les données entré en textbox et on prépare le noeud
                If TxtLstName.Text = String.Empty Then
                    listName.AppendChild(xmldocu.CreateTextNode("null"))
                Else
                    listName.AppendChild(xmldocu.CreateCDataSection(TxtLstName.Text.ToString))
                End If

                ' insertion du message
                Dim chatNode As XmlNode
                chatNode = xmldocu.CreateElement("")
                Node.AppendChild(chatNode)

                If TxtLstChat.Text = String.Empty Then
                    chatNode.AppendChild(xmldocu.CreateTextNode("null"))
                Else
                    chatNode.AppendChild(xmldocu.CreateCDataSection(TxtLstChat.Text.ToString))
                End If

                ' insertion du mot de passe
                Dim pass As XmlNode
                pass = xmldocu.CreateElement("")
                Node.AppendChild(pass)

                'on va chercher les données entré en textbox et on prépare le noeud
                If TxtConfirmPass.Text = String.Empty Then
                    pass.AppendChild(xmldocu.CreateTextNode("null"))
                Else
                    pass.AppendChild(xmldocu.CreateCDataSection(TxtConfirmPass.Text.ToString))
                End If

                xmldocu.DocumentElement.AppendChild(Node)

                xmldocu.Save(FileLoad)

                Dim streamr As New StreamReader(FileLoad, System.Text.Encoding.UTF8)

                'on crypte le contenu du fichier
                PassCrypte = EncryptText(streamr.ReadToEnd)

                'closing file stream
                streamr.Close()

                SaveFileDialog1.Filter = ""

                If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    Using objSW As New StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.UTF8)

                        'we write the crypted list into the file
                        objSW.Write(PassCrypte.ToString)

                    End Using

                    'successful save 
                    MessageBox.Show("Liste Enregistrée.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Else
                MessageBox.Show("Le fichier n'existe pas." & vbCrLf & "Vous devez d'abord créer un nouveau fichier.", "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString, "Erreur Live Lien", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub


    Private Function EncryptText(ByVal Value As String) As String
        'Certain variables are required for this function to work
        Dim deskey() As Byte 'Encrypting Key
        Dim Hash() As Byte 'Hash of the key text
        Dim MD5 As MD5CryptoServiceProvider 'service provider
        Dim DES As RijndaelManaged 'Encryption algorithm
        Dim Input() As Byte 'Input Byte Array
        Dim ICE As ICryptoTransform 'Transform interface
        Dim dotcrypted As String 'Temporary variable
        DES = New RijndaelManaged()
        MD5 = New MD5CryptoServiceProvider()
        dotcrypted = ""
        Try
            'Create the key
            ReDim deskey(31)
            Hash = MD5.ComputeHash(System.Text.Encoding.UTF8.GetBytes("YOUR_LIST_KEY"))
            Array.Copy(Hash, 0, deskey, 0, 16)
            Array.Copy(Hash, 0, deskey, 15, 16)
            'Set the key
            DES.Key = deskey
            'Set the mode to ECB
            DES.Mode = CipherMode.ECB
            'Create the ICE transform
            ICE = DES.CreateEncryptor()
            'Encrypt the data
            Input = System.Text.Encoding.UTF8.GetBytes(Value)
            dotcrypted = Convert.ToBase64String(ICE.TransformFinalBlock(Input, 0, Input.Length))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
        'Return the encrypted string
        Return dotcrypted
    End Function

    ' Url Type choice behavior function
    Private Sub ActiveTextboxes(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionDirect.CheckedChanged, OptionFlash.CheckedChanged, OptionWeb.CheckedChanged, OptionRTMP.CheckedChanged

        If OptionFlash.Checked = True Then
            'Disable the textboxes for the Flash URL category
            LblUrl.Text = "Complete Url"
            TxtPlayPath.Enabled = False
            TxtPageUrl.Enabled = False
            TxtSwf.Enabled = False
            TxtAdvanced.Enabled = False

        ElseIf OptionWeb.Checked = True Then
            'Disable the textboxes for the Web URL category
            LblUrl.Text = "Push Url"
            TxtPlayPath.Enabled = False
            TxtPageUrl.Enabled = False
            TxtSwf.Enabled = False
            TxtAdvanced.Enabled = False

        ElseIf OptionDirect.Checked = True Then
            'Disable the textboxes for the Direct Url category
            LblUrl.Text = "Url TV"
            TxtPlayPath.Enabled = False
            TxtPageUrl.Enabled = False
            TxtSwf.Enabled = False
            TxtAdvanced.Enabled = False

        ElseIf OptionRTMP.Checked = True Then
            'Enable the entire textboxes for the RTMP category
            LblUrl.Text = "Url TV"
            TxtPlayPath.Enabled = True
            TxtPageUrl.Enabled = True
            TxtSwf.Enabled = True
            TxtAdvanced.Enabled = True

        End If
        txtTitle.Focus()
    End Sub


End Class
