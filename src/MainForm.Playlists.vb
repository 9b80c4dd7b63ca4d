Imports System.IO
Imports System.Xml
Imports ComponentFactory.Krypton.Toolkit

Partial Friend Class MainForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm



    ''' <summary>
    ''' Loads an encrypted channel playlist, either from a local file picked in OpenFileDialog1 or
    ''' from a URL, decrypts it with DecryptText and parses it into the shared _channelXml document.
    ''' The URL path is split: ShowUrlDialog starts BgwList, DownloadPlaylistWork downloads and
    ''' parses off the UI thread, and OnLoadCompleted then runs on the UI thread with the same steps
    ''' as the local-file path. Those steps are an optional password check through FrmLstPass, the
    ''' playlist name, the chat URL, rebuilding the category combo and channel names, and filtering
    ''' favourites to channels in the new list. FetchRemoteDocument fills the configuration fields
    ''' read at startup, and OpenInPlayerWindow hands the current channel to a separate player
    ''' window.
    ''' </summary>
    Private Sub OnOpenFileClick(sender As Object, e As EventArgs) Handles TsOpenLocalFile.Click

        ' Clearing the name first means the check below cannot pass with the path of a previously
        ' opened file.
        OpenFileDialog1.FileName = Nothing

        OpenFileDialog1.Filter = StringTable.GetString(19052)

        OpenFileDialog1.Title = StringTable.GetString(19102)

        If OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then
            Return
        End If

        ' In VB a String compared with Nothing is also equal when it is empty, so both cases
        ' return here.
        If OpenFileDialog1.FileName = Nothing Then
            Return
        End If

        Try

            ' The reader is closed before decryption and parsing, so the file is not held open
            ' during the XML work.
            Dim listFile As New StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.UTF8)
            Dim listText As String = listFile.ReadToEnd()
            listFile.Close()

            ' The whole file is ciphertext, and DecryptText with the string-table key must produce
            ' XML. Otherwise LoadXml throws and the Catch shows the load error.
            Dim listXml As String = DecryptText(listText, StringTable.GetString(19154))


            ' With no resolver, LoadXml does not fetch external DTDs or entities named in the
            ' playlist.
            _channelXml.XmlResolver = Nothing
            _channelXml.LoadXml(listXml)



            ' SelectSingleNode returns Nothing for a missing node, and reading InnerText then
            ' throws into the Catch, so every playlist must contain this node. Both empty text and
            ' the literal "Null" mean the list has no password.
            If _channelXml.SelectSingleNode("//reference/password/p1").InnerText.Trim <> String.Empty And _channelXml.SelectSingleNode("//reference/password/p1").InnerText.Trim <> "Null" Then

                ' The expected password goes to the password form. The outcome comes back through
                ' PasswordAccepted after the modal dialog closes.
                AppGlobals.Forms.FrmLstPass.ExpectedPassword = _channelXml.SelectSingleNode("//reference/password/p1").InnerText.Trim


                ' For any language other than "en", the dialog texts come from the language file
                ' and the label is mirrored. English keeps the designer texts.
                If SelectedLanguage <> "en" Then

                    AppGlobals.Forms.FrmLstPass.Label1.RightToLeft = RightToLeft.Yes

                    AppGlobals.Forms.FrmLstPass.Label1.Text = CStr(ReadXmlValue(StringTable.GetString(19280)))

                    AppGlobals.Forms.FrmLstPass.BtnOK.Text = CStr(ReadXmlValue(StringTable.GetString(19326)))

                    AppGlobals.Forms.FrmLstPass.BtnCancel.Text = CStr(ReadXmlValue(StringTable.GetString(13588)))

                Else

                    AppGlobals.Forms.FrmLstPass.Label1.RightToLeft = RightToLeft.Inherit

                End If

                AppGlobals.Forms.FrmLstPass.ShowDialog(Me)


                ' A refused password returns before the lists are rebuilt, so the combo, channel
                ' list and chat URL stay as they were, though _channelXml already holds the new
                ' document.
                If PasswordAccepted = False Then
                    Return
                End If

            End If

            ' The name is replaced only when p2 has a value. Otherwise _playlistName keeps the
            ' previous list's name.
            If _channelXml.SelectSingleNode("//type/p2").InnerText.Trim <> String.Empty And _channelXml.SelectSingleNode("//type/p2").InnerText.Trim <> "Null" Then

                _playlistName = _channelXml.SelectSingleNode("//type/p2").InnerText.Trim

            End If

            ' A chat URL is loaded into the browser tab, and tab 1 is selected only while the
            ' vertical splitter has no fixed panel. The collapsed-chat layout sets that panel to
            ' Panel2.
            If _channelXml.SelectSingleNode("//reference/ref/r1").InnerText.Trim <> String.Empty And _channelXml.SelectSingleNode("//reference/ref/r1").InnerText.Trim <> "Null" Then
                _listChatUrl = _channelXml.SelectSingleNode("//reference/ref/r1").InnerText.Trim

                UpdateBrowserTab(_listChatUrl)

                If kryptonSplitContainerVertical.FixedPanel = FixedPanel.None Then
                    TabControl1.SelectTab(1)
                End If

            Else

                ' Clearing the tab and _listChatUrl keeps a previous list's chat from staying
                ' visible.
                UpdateBrowserTab(Nothing)

                _listChatUrl = Nothing

            End If


            ' The list holds every channel element at any depth, in document order.
            _channelNodes = _channelXml.GetElementsByTagName("channel")
            ComboCategories.Items.Clear()
            LstChannels.Items.Clear()

            _channelNames.Clear()
            AllChannelNames.Clear()


            ' The two fixed entries sit at indices 0 and 1, and a category whose text equals
            ' either one is not added again.
            ComboCategories.Items.Add(StringTable.GetString(17390))
            ComboCategories.Items.Add(StringTable.GetString(10358))

            Dim itemNode0 As XmlElement
            Dim countinside0, numbCheck0 As Integer

            ' Each channel needs description and name child elements. A missing one gives Nothing,
            ' and InnerText then throws into the Catch. Every description is added, duplicates
            ' included.
            For Each itemNode0 In _channelNodes

                AllChannelNames.Add(itemNode0("description").InnerText)

                numbCheck0 = 0
                ' A linear scan counts matching items. For names News, Sport, News the combo gets
                ' News and Sport, and the second News finds one match and is skipped.
                For countinside0 = 0 To ComboCategories.Items.Count - 1
                    If ComboCategories.Items(countinside0).ToString = itemNode0("name").InnerText Then
                        numbCheck0 += 1
                    End If
                Next


                If numbCheck0 = 0 Then
                    ComboCategories.Items.Add(itemNode0("name").InnerText)

                    ' After Items.Clear the selection is -1. It becomes 0 only once some category
                    ' is added, so a list with no channels leaves nothing selected.
                    ComboCategories.SelectedIndex = 0
                End If

            Next



            ' Favourites load only when the file exists, and otherwise FavoriteNames keeps its old
            ' contents. An entry is kept only when its m0 text equals a description in the new
            ' list.
            If File.Exists(FavoritesPath) = True Then

                FavoritesXml.Load(FavoritesPath)

                FavoriteNodes = FavoritesXml.GetElementsByTagName("favorite")

                FavoriteNames.Clear()

                Dim itemNode1 As XmlElement
                For Each itemNode1 In FavoriteNodes

                    If AllChannelNames.Contains(itemNode1("m0").InnerText) Then

                        FavoriteNames.Add(itemNode1("m0").InnerText)

                    End If

                Next

            End If

        Catch exc As Exception


            ' Any failure in the Try ends here with one message, whether in reading, decryption,
            ' parsing, a missing node or the favourites file. Non-English text and
            ' MessageBoxOptions come from the language file.
            If SelectedLanguage <> "en" Then


                MessageBox.Show(CStr(ReadXmlValue(StringTable.GetString(19516))), Application.ProductName.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(ReadXmlValue(StringTable.GetString(110)), MessageBoxOptions))
            Else

                MessageBox.Show(StringTable.GetString(19562), Application.ProductName.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)


            End If
        End Try

    End Sub


    Private Sub ShowUrlDialog(sender As Object, e As EventArgs) Handles TsOpenURL.Click

        ' Cleared so the download does nothing unless the URL form sets a new value.
        ListUrl = Nothing

        If SelectedLanguage <> "en" Then

            AppGlobals.Forms.FrmUrl.Label1.RightToLeft = RightToLeft.Yes

            AppGlobals.Forms.FrmUrl.Label1.Text = CStr(ReadXmlValue(StringTable.GetString(19616)))
            AppGlobals.Forms.FrmUrl.BtnOK.Text = CStr(ReadXmlValue(StringTable.GetString(19326)))
            AppGlobals.Forms.FrmUrl.BtnCancel.Text = CStr(ReadXmlValue(StringTable.GetString(13588)))

        Else
            AppGlobals.Forms.FrmUrl.Label1.RightToLeft = RightToLeft.Inherit


        End If

        AppGlobals.Forms.FrmUrl.ShowDialog(Me)
        ' The progress bar shown here is hidden in the Finally of OnLoadCompleted.
        If AppGlobals.Forms.FrmUrl.DialogResult = DialogResult.OK Then
            ProgLoad.Visible = True
            ' BackgroundWorker throws InvalidOperationException if BgwList is still running an
            ' earlier download.
            BgwList.RunWorkerAsync()
        End If

    End Sub

    Private Sub ShowNewListForm(sender As Object, e As EventArgs) Handles TsCreateList.Click
        ' The form is shown without blocking, so this handler returns at once.
        AppGlobals.Forms.FrmNewLst.Show()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread and touches no controls. An empty ListUrl skips the download, and
    ''' the completion handler then processes whatever _channelXml already holds.
    ''' </summary>
    Private Sub DownloadPlaylistWork(ByVal sender As System.Object,
        ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BgwList.DoWork

        If ListUrl <> Nothing Then
            Dim urlText As String = ListUrl.Trim
            Dim request As System.Net.HttpWebRequest
            request = DirectCast(System.Net.WebRequest.Create(urlText), System.Net.HttpWebRequest)
            ' Exceptions from the request, decryption or parsing are not caught here.
            ' BackgroundWorker passes them to OnLoadCompleted as e.Error.
            Dim listReader = New IO.StreamReader(request.GetResponse().GetResponseStream)
            Dim strSource As String = listReader.ReadToEnd
            listReader.Close()
            _channelXmlText = DecryptText(strSource, StringTable.GetString(19154))

            _channelXml.XmlResolver = Nothing
            _channelXml.LoadXml(_channelXmlText)

        End If

    End Sub


    ''' <summary>
    ''' Runs on BgwGetSettings, which ApplyUiSettings waits on at startup. It fills _configDocument,
    ''' _defaultPageUrl and _liveListEnabled, and exceptions travel to the worker's completion
    ''' arguments.
    ''' </summary>
    Private Sub FetchRemoteDocument(ByVal sender As System.Object,
        ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BgwGetSettings.DoWork

        Dim CheckRequest As System.Net.HttpWebRequest
        Dim configXml As String

        CheckRequest = DirectCast(System.Net.WebRequest.Create("https://updates.example/links.xml"), System.Net.HttpWebRequest)
        Dim CheckStreamReader = New IO.StreamReader(CheckRequest.GetResponse().GetResponseStream)
        configXml = CheckStreamReader.ReadToEnd

        _configDocument.XmlResolver = Nothing
        _configDocument.LoadXml(configXml)

        _defaultPageUrl = _configDocument.SelectSingleNode(StringTable.GetString(19746)).InnerText.Trim

        ' The comparison is case-sensitive, so any text other than exactly "True", such as "true",
        ' gives False.
        If _configDocument.SelectSingleNode("//statue/s1").InnerText.Trim = "True" Then
            _liveListEnabled = True
        Else
            _liveListEnabled = False
        End If

        CheckStreamReader.Dispose()

    End Sub


    Private Sub OnLoadCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwList.RunWorkerCompleted

        Try
            ' Rethrowing sends download and parse failures into the same Catch and message as
            ' every other failure below.
            If e.Error IsNot Nothing Then Throw e.Error
            If _channelXml.SelectSingleNode("//reference/password/p1").InnerText.Trim <> String.Empty And _channelXml.SelectSingleNode("//reference/password/p1").InnerText.Trim <> "Null" Then

                AppGlobals.Forms.FrmLstPass.ExpectedPassword = _channelXml.SelectSingleNode("//reference/password/p1").InnerText.Trim


                If SelectedLanguage <> "en" Then

                    AppGlobals.Forms.FrmLstPass.Label1.RightToLeft = RightToLeft.Yes

                    AppGlobals.Forms.FrmLstPass.Label1.Text = CStr(ReadXmlValue(StringTable.GetString(19280)))

                    AppGlobals.Forms.FrmLstPass.BtnOK.Text = CStr(ReadXmlValue(StringTable.GetString(19326)))

                    AppGlobals.Forms.FrmLstPass.BtnCancel.Text = CStr(ReadXmlValue(StringTable.GetString(13588)))

                Else

                    AppGlobals.Forms.FrmLstPass.Label1.RightToLeft = RightToLeft.Inherit

                End If

                AppGlobals.Forms.FrmLstPass.ShowDialog(Me)


                ' Returning inside the Try still runs the Finally, so the progress bar is hidden.
                If PasswordAccepted = False Then
                    Return
                End If

            End If

            If _channelXml.SelectSingleNode("//type/p2").InnerText.Trim <> String.Empty And _channelXml.SelectSingleNode("//type/p2").InnerText.Trim <> "Null" Then

                _playlistName = _channelXml.SelectSingleNode("//type/p2").InnerText.Trim

            End If


            If _channelXml.SelectSingleNode("//reference/ref/r1").InnerText.Trim <> String.Empty And _channelXml.SelectSingleNode("//reference/ref/r1").InnerText.Trim <> "Null" Then

                _listChatUrl = _channelXml.SelectSingleNode("//reference/ref/r1").InnerText.Trim

                UpdateBrowserTab(_listChatUrl)

                If kryptonSplitContainerVertical.FixedPanel = FixedPanel.None Then
                    TabControl1.SelectTab(1)
                End If

            Else

                UpdateBrowserTab(Nothing)
                _listChatUrl = Nothing

            End If


            _channelNodes = _channelXml.GetElementsByTagName("channel")

            ComboCategories.Items.Clear()

            LstChannels.Items.Clear()

            _channelNames.Clear()
            AllChannelNames.Clear()


            ComboCategories.Items.Add(StringTable.GetString(17390))
            ComboCategories.Items.Add(StringTable.GetString(10358))

            Dim itemNode0 As XmlElement
            Dim countinside0, numbCheck0 As Integer

            For Each itemNode0 In _channelNodes

                AllChannelNames.Add(itemNode0("description").InnerText)

                numbCheck0 = 0
                For countinside0 = 0 To ComboCategories.Items.Count - 1
                    If ComboCategories.Items(countinside0).ToString = itemNode0("name").InnerText Then
                        numbCheck0 += 1
                    End If
                Next


                If numbCheck0 = 0 Then
                    ComboCategories.Items.Add(itemNode0("name").InnerText)

                    ComboCategories.SelectedIndex = 0
                End If

            Next



            If File.Exists(FavoritesPath) = True Then

                FavoritesXml.Load(FavoritesPath)

                FavoriteNodes = FavoritesXml.GetElementsByTagName("favorite")

                FavoriteNames.Clear()

                Dim itemNode1 As XmlElement

                For Each itemNode1 In FavoriteNodes

                    If AllChannelNames.Contains(itemNode1("m0").InnerText) Then

                        FavoriteNames.Add(itemNode1("m0").InnerText)

                    End If

                Next

            End If

        Catch exc As Exception


            If SelectedLanguage <> "en" Then


                MessageBox.Show(CStr(ReadXmlValue(StringTable.GetString(19516))), Application.ProductName.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(ReadXmlValue(StringTable.GetString(110)), MessageBoxOptions))
            Else

                MessageBox.Show(StringTable.GetString(19562), Application.ProductName.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)


            End If

        Finally
            ' Reached on success, error or refused password, so the bar never stays visible.
            ProgLoad.Visible = False
        End Try


    End Sub


    ''' <summary>
    ''' The second LaunchWindow argument is True when the header has a description. An empty
    ''' description counts as Nothing in VB.
    ''' </summary>
    Private Sub OpenInPlayerWindow(sender As Object, e As EventArgs) Handles BtnFullScreen.Click

        Dim heading As String = kryptonHeaderGroupRightTop.ValuesPrimary.Heading

        If TsPlayerNewWindows.Checked = True Then

            If kryptonHeaderGroupRightTop.ValuesPrimary.Description <> Nothing Then
                LaunchWindow(heading, True)
            Else
                LaunchWindow(heading, False)
            End If

        Else

            ' With the option off, it is switched on only for the LaunchWindow call and restored
            ' afterwards, so LaunchWindow sees it checked either way.
            TsPlayerNewWindows.Checked = True

            If kryptonHeaderGroupRightTop.ValuesPrimary.Description <> Nothing Then
                LaunchWindow(heading, True)
            Else
                LaunchWindow(heading, False)
            End If

            TsPlayerNewWindows.Checked = False

        End If

        ' Afterwards the header shows its default caption and its first four buttons are disabled.
        ' ButtonSpecs must hold at least four entries, or indexing throws.
        ApplyViewState(Nothing, Nothing, Nothing)

        If SelectedLanguage <> "en" Then
            kryptonHeaderGroupRightTop.ValuesPrimary.Heading = CStr(ReadXmlValue(StringTable.GetString(14876)))
        Else
            kryptonHeaderGroupRightTop.ValuesPrimary.Heading = StringTable.GetString(6662)
        End If

        kryptonHeaderGroupRightTop.ButtonSpecs(0).Enabled = ButtonEnabled.[False]
        kryptonHeaderGroupRightTop.ButtonSpecs(1).Enabled = ButtonEnabled.[False]
        kryptonHeaderGroupRightTop.ButtonSpecs(2).Enabled = ButtonEnabled.[False]
        kryptonHeaderGroupRightTop.ButtonSpecs(3).Enabled = ButtonEnabled.[False]

    End Sub



End Class
