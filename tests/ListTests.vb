''' <summary>
''' Builds channel lists in the list editor, checking field validation, duplicate titles, RTMP link
''' joining and the tree view, along with removing, saving, list-file creation and link testing.
''' Editor opens the editor from the main form's menu with no list file on disk. Add fills the
''' title, category and link fields and clicks the add button, so most checks read the written XML
''' or the message captions.
''' </summary>
<Collection("UI")>
Public Class ListTests

    ''' <summary>
    ''' Editor deletes this file first, so tests can tell whether a click created it.
    ''' </summary>
    Private Shared ReadOnly ListFile As String = Path.Combine(Folder, "Base", "List.xml")

    Private Shared Function Editor() As App.FrmNewLst
        Dim main = StartMainForm()
        File.Delete(ListFile)
        main.TsCreateList.PerformClick()
        Return App.AppGlobals.Forms.FrmNewLst
    End Function

    Private Shared Sub Add(form As App.FrmNewLst, title As String, category As String, link As String)
        ' Field returns Object, so .Text is bound late on whatever control the private field
        ' holds.
        Field(form, "txtTitle").Text = title
        Field(form, "txtCategorie").Text = category
        Field(form, "txtLink").Text = link
        Click(form.BtnAddChannel)
    End Sub

    Private Shared Function Field(form As Object, name As String) As Object
        Return GetField(form, name)
    End Function

    ''' <summary>Brings the button's tab to the front, as a user would, and clicks it.</summary>
    Private Shared Sub Click(button As Button)
        Dim page = TryCast(button.Parent, TabPage)
        ' PerformClick raises Click only when the button can be selected, and a button on a tab
        ' page that isn't shown cannot be.
        If page IsNot Nothing Then CType(page.Parent, TabControl).SelectedTab = page
        button.PerformClick()
    End Sub

    <Fact>
    Public Sub ListIsEncryptedAndDecryptedWithOneKey()
        Dim main = StartMainForm()
        Dim form = App.AppGlobals.Forms.FrmNewLst
        ' EncryptText is private, so it is reached by reflection on the editor instance.
        Dim encrypt = GetType(App.FrmNewLst).GetMethod("EncryptText", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim cipher As String = encrypt.Invoke(form, {"<list>Arte & Nine</list>"})
        Assert.NotEqual("<list>Arte & Nine</list>", cipher)
        Assert.Equal("<list>Arte & Nine</list>", main.DecryptText(cipher, "YOUR_LIST_KEY"))
        ' Decrypting with a different key must fail with an exception rather than return text.
        Assert.ThrowsAny(Of Exception)(Function() main.DecryptText(cipher, "another key"))
    End Sub

    <Fact>
    Public Sub AddingAChannelChecksEachFieldAndRefusesATitleAlreadyInTheFile()
        Dim form = Editor()
        Dialogs.Clear()
        Answer(DialogResult.OK)
        ' Each of these three calls leaves one field empty; each is expected to raise a "Champ
        ' vide" message and write nothing.
        Add(form, "", "News", "http://127.0.0.1/a")
        Add(form, "Nine", "", "http://127.0.0.1/a")
        Add(form, "Nine", "News", "")
        Assert.False(File.Exists(ListFile))
        Add(form, "Nine", "News", "http://127.0.0.1/a")
        ' Same title with another category and link is refused with an "Erreur" message, so the
        ' file keeps one Titre; the product-name caption comes from the accepted add before it.
        Add(form, "Nine", "Sport", "http://127.0.0.1/b")
        Pump()
        Dim titles = XDocument.Load(ListFile).Descendants("Titre").Select(Function(t) t.Value)
        Assert.Equal({"Nine"}, titles)
        Assert.Equal({"Champ vide", "Champ vide", "Champ vide", Application.ProductName, "Erreur"}, Captions())
    End Sub

    <Fact>
    Public Sub RtmpFieldsAreJoinedIntoTheLink()
        Dim form = Editor()
        Answer(DialogResult.OK)
        form.OptionRTMP.Checked = True
        Field(form, "TxtPlayPath").Text = "live"
        Field(form, "TxtPageUrl").Text = "http://127.0.0.1/page"
        Field(form, "TxtSwf").Text = "player.swf"
        Field(form, "TxtAdvanced").Text = "live=1"
        Add(form, "Nine", "News", "rtmp://127.0.0.1/app")
        Dim link = XDocument.Load(ListFile).Descendants("Link").Single().Value
        ' The RTMP fields follow the link as "|:Name=value" pairs in the order PlayPath, PageUrl,
        ' Swf, then the advanced text as it stands.
        Assert.Equal("rtmp://127.0.0.1/app|:PlayPath=live|:PageUrl=http://127.0.0.1/page|:Swf=player.swf|:live=1", link)
        ' The RTMP fields are emptied once the channel is added.
        Assert.Equal("", Field(form, "TxtSwf").Text)
    End Sub

    <Fact>
    Public Sub LinkTypeOptionsEnableTheRtmpFieldsOnlyForRtmp()
        Dim form = Editor()
        form.OptionWeb.Checked = True
        Assert.False(Field(form, "TxtPlayPath").Enabled)
        Assert.Equal("Push Url", Field(form, "LblUrl").Text)
        form.OptionRTMP.Checked = True
        Assert.True(Field(form, "TxtPlayPath").Enabled)
        Assert.True(Field(form, "TxtAdvanced").Enabled)
    End Sub

    <Fact>
    Public Sub FileLoadsIntoTheTreeIsSavedAndAnEntryIsRemoved()
        Dim form = Editor()
        Answer(DialogResult.OK)
        Add(form, "Nine", "News", "http://127.0.0.1/a")
        Add(form, "Arte", "Culture", "http://127.0.0.1/b")
        ' Euro is added with the Web option, which is saved as LinkType WebPage; the others keep
        ' Direct.
        form.OptionWeb.Checked = True
        Add(form, "Euro", "News", "http://127.0.0.1/c")
        Click(form.BtnLoad)
        Dim root = form.TreeView1.Nodes(0)
        ' Each tree node reads "Title = Category" under one root node, in file order.
        Assert.Equal({"Nine = News", "Arte = Culture", "Euro = News"}, root.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Dialogs.Clear()
        ' With the root selected, Remove refuses with an "Erreur" message and keeps all three
        ' entries.
        form.TreeView1.SelectedNode = root
        Click(form.BtnRemove)
        Pump()
        Assert.Equal(3, root.Nodes.Count)
        Assert.Equal({"Erreur"}, Captions())
        form.TreeView1.SelectedNode = root.Nodes(0)
        Click(form.BtnRemove)
        Click(form.BtnSave)
        Pump()
        Dim saved = XDocument.Load(ListFile)
        Assert.Equal({"Arte", "Euro"}, saved.Descendants("Titre").Select(Function(t) t.Value))
        Assert.Equal({"Direct", "WebPage"}, saved.Descendants("LinkType").Select(Function(t) t.Value))
    End Sub

    <Fact>
    Public Sub CreatingTheListFileChecksTheNameAndThePasswordConfirmation()
        Dim form = Editor()
        Answer(DialogResult.OK)
        Add(form, "Nine", "News", "http://127.0.0.1/a")
        Dialogs.Clear()
        ' An empty list name is refused first; then two different passwords are refused and both
        ' password boxes are emptied.
        Click(form.BtnCreateFile)
        Field(form, "TxtLstName").Text = "Mine"
        Field(form, "TxtListPassword").Text = "one"
        Field(form, "TxtConfirmPass").Text = "two"
        Click(form.BtnCreateFile)
        Pump()
        Assert.Equal({"Nom de liste incorrect", "Taper le mot de passe à nouveau."}, Captions())
        Assert.Equal("", Field(form, "TxtListPassword").Text)
        Assert.Equal("", Field(form, "TxtConfirmPass").Text)
    End Sub

    <Fact>
    Public Sub TestingAWebLinkOpensThePlayerWindowWithIt()
        Dim form = Editor()
        Dim userPlayer = StartUserVlc()
        form.OptionWeb.Checked = True
        Field(form, "txtLink").Text = "http://127.0.0.1/page"
        ' Testing a Web link opens FrmNewWindows with the link as its StreamUrl.
        Click(form.BtnTest)
        Dim player = App.AppGlobals.Forms.FrmNewWindows
        Assert.True(player.Visible)
        Assert.Equal("http://127.0.0.1/page", player.StreamUrl)
        player.Close()
        ' A player that the user started is none of the program's helpers, and keeps running.
        Assert.False(userPlayer.HasExited)
        userPlayer.Kill()
    End Sub

End Class
