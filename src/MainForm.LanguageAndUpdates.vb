Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports System.Net

Partial Friend Class MainForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

#Region " Fields "
#End Region

#Region " Writing XML File Playlists Stations List File "
#End Region

#Region " Language DropDown Labels "
    ''' <summary>
    ''' Both the main menu and the tray menu are scanned, so their check marks stay in step
    ''' whichever menu raised the click. A menu item's ToString returns its Text, which is what is
    ''' compared with each entry's text. If both menus hold a matching entry, the tray loop runs
    ''' second, so its Tag and Text are the ones kept.
    ''' </summary>
    Private Sub OnLanguageMenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnglishMenuItem.Click, SysTryEnglish.Click
        Dim languageItem As ToolStripMenuItem
        Dim trayLanguageItem As ToolStripMenuItem

        For Each languageItem In TsLanguage.DropDownItems
            If languageItem.Text = sender.ToString Then
                SelectedLanguageFile = languageItem.Tag.ToString.Trim
                SelectedLanguage = languageItem.Text.Trim
                languageItem.Checked = True
            Else
                languageItem.Checked = False
            End If
        Next

        For Each trayLanguageItem In SysTryLanguage.DropDownItems
            If trayLanguageItem.Text = sender.ToString Then
                SelectedLanguageFile = trayLanguageItem.Tag.ToString.Trim
                SelectedLanguage = trayLanguageItem.Text.Trim
                trayLanguageItem.Checked = True
            Else
                trayLanguageItem.Checked = False
            End If
        Next

        ' The choice is saved before the restart prompt, so it is kept even when the user answers
        ' No and takes effect at the next start.
        SaveSettings()
        ' When the sender text equals table entry 0, the prompt uses table strings. Otherwise its
        ' text comes from the current language file, which is reloaded on every ReadXmlValue call.
        If sender.ToString = StringTable.aqd(0) Then
            If MessageBox.Show(StringTable.aqd(15632), StringTable.aqd(15866), MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                SysTry.Visible = False
                CloseToTray = False
                ' The tray icon is hidden and CloseToTray cleared before restarting, so closing
                ' the form really exits instead of going to the tray.
                Application.Restart()
            End If
        Else
            ' The message joins two language-file values with the table separator. The options
            ' value is also read from the language file and converted to MessageBoxOptions.
            If MessageBox.Show(CStr(ReadXmlValue(StringTable.aqd(15900)) & StringTable.aqd(1160) & ReadXmlValue(StringTable.aqd(15946))), _
                               CStr(ReadXmlValue(StringTable.aqd(15992))), MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, _
                               CType(ReadXmlValue(StringTable.aqd(110)), MessageBoxOptions)) = DialogResult.Yes Then
                SysTry.Visible = False
                CloseToTray = False
                Application.Restart()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the trimmed inner text of the first node matching the XPath in the selected language
    ''' file. The node must exist, since InnerText is read without a check.
    ''' </summary>
    Public Function ReadXmlValue(ByVal xpath As String) As Object
        Dim value As String
        Dim settingsDocument As XmlDocument

        ' When the file is missing, the language is reset to table entry 0 with no file, the reset
        ' is saved, and Nothing is returned. Callers' CStr then gives an empty string, and CType
        ' gives option value 0.
        If File.Exists(SelectedLanguageFile) = False Then
            MessageBox.Show _
                (StringTable.aqd(13040), StringTable.aqd(13096), MessageBoxButtons.OK, _
                 MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            SelectedLanguageFile = String.Empty
            SelectedLanguage = StringTable.aqd(0)
            SaveSettings()
        Else
            settingsDocument = New XmlDocument
            ' With no resolver, no external DTDs or entities are fetched while the language file
            ' is parsed.
            settingsDocument.XmlResolver = Nothing
            settingsDocument.Load(SelectedLanguageFile)
            value = settingsDocument.SelectSingleNode(xpath).InnerText.Trim
            Return value
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Writes one root element holding one child, which in turn holds six elements in a fixed
    ''' order: language, language file, colour text, and three flags. Booleans are written through
    ''' CStr as "True" or "False".
    ''' </summary>
    Friend Sub SaveSettings()
        Dim writerSettings As XmlWriterSettings

        ' The old file is deleted first, so a failed write leaves no settings file rather than a
        ' partial one.
        If File.Exists(_settingsFilePath) = True Then
            File.Delete(_settingsFilePath)
        End If

        writerSettings = New XmlWriterSettings
        writerSettings.Indent = True

        Using writer As XmlWriter = XmlWriter.Create(_settingsFilePath, writerSettings)
            With writer
                .WriteStartDocument()
                .WriteStartElement(StringTable.aqd(16038))
                .WriteStartElement(StringTable.aqd(16054))
                .WriteStartElement(StringTable.aqd(16074))
                ' Values go in as CDATA, so characters such as & or < in a path need no escaping.
                .WriteCData(SelectedLanguage)
                .WriteEndElement()
                .WriteStartElement(StringTable.aqd(16094))
                .WriteCData(SelectedLanguageFile)
                .WriteEndElement()
                .WriteStartElement(StringTable.aqd(16124))
                .WriteCData(ArgbText)
                .WriteEndElement()
                .WriteStartElement(StringTable.aqd(16138))
                .WriteCData(CStr(LoadChannels))
                .WriteEndElement()
                .WriteStartElement(StringTable.aqd(16174))
                .WriteCData(CStr(LoadChat))
                .WriteEndElement()
                .WriteStartElement(StringTable.aqd(16202))
                .WriteCData(CStr(CloseToTray))
                .WriteEndElement()
                ' This closes only the child element. WriteEndDocument then closes the root that
                ' is still open.
                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Saves the choices made on the first start and applies the chosen theme through its menu
    ''' routine; a custom colour is applied from the saved settings when the program next starts.
    ''' </summary>
    Friend Sub FullTheme()
        SaveSettings()
        ' A colour text that matches none of the four table values leaves the theme unchanged
        ' here.
        If ArgbText = StringTable.aqd(9966) Then
            ApplyBlueTheme(Nothing, Nothing)
        ElseIf ArgbText = StringTable.aqd(9924) Then
            ApplySilverTheme(Nothing, Nothing)
        ElseIf ArgbText = StringTable.aqd(9880) Then
            ApplyBlackTheme(Nothing, Nothing)
        ElseIf ArgbText = StringTable.aqd(9834) Then
            ApplyDefaultTheme(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reads only the already loaded _configDocument. Without a
    ''' network, both version fields keep their earlier values.
    ''' </summary>
    Private Sub ReadUpdateInfo(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BacUpdate.DoWork
        If AppGlobals.Computer.Network.IsAvailable = True Then
            _releaseVersion = _configDocument.SelectSingleNode(StringTable.aqd(16232)).InnerText.Trim
            _betaVersion = _configDocument.SelectSingleNode(StringTable.aqd(16258)).InnerText.Trim
        End If
    End Sub

    Private Sub OnUpdateCheckCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BacUpdate.RunWorkerCompleted
        Dim releaseAnswer As String
        Dim betaAnswer As String
        Dim remoteVersion As Version = Nothing

        ' Hides the progress bar started for the check, whatever the outcome.
        ProgLoad.Visible = False

        ' Versions are compared field by field, so 1.10 is newer than 1.9.
        If Version.TryParse(Trim(_releaseVersion), remoteVersion) AndAlso remoteVersion > My.Application.Info.Version Then
            ' DialogResult is converted to text, so OK becomes "1" and Cancel "2". That is why the
            ' answer is compared with 1 below.
            releaseAnswer = Nothing

            If SelectedLanguage = StringTable.aqd(0) Then
                releaseAnswer = CStr(MessageBox.Show(StringTable.aqd(16428), StringTable.aqd(16536), MessageBoxButtons.OKCancel, _
                                                     MessageBoxIcon.Information, MessageBoxDefaultButton.Button1))
            Else
                releaseAnswer = CStr(MessageBox.Show _
                                         (CStr(ReadXmlValue(StringTable.aqd(16290)) & StringTable.aqd(1160) & ReadXmlValue(StringTable.aqd(16336))), _
                                          CStr(ReadXmlValue(StringTable.aqd(16382))), _
                                          MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, _
                                          CType(ReadXmlValue(StringTable.aqd(110)), MessageBoxOptions)))
            End If

            If releaseAnswer = 1 Then
                ' Starts the program named by the table path under the startup folder. Its
                ' argument is the table prefix followed by the config node text. The running
                ' program then exits.
                Process.Start(Application.StartupPath & StringTable.aqd(16562), _
                              StringTable.aqd(16594) & _configDocument.SelectSingleNode(StringTable.aqd(16640)).InnerText.Trim)
                Application.Exit()
            ElseIf Version.TryParse(Trim(_betaVersion), remoteVersion) AndAlso remoteVersion > My.Application.Info.Version Then
                betaAnswer = Nothing

                If SelectedLanguage = StringTable.aqd(0) Then
                    betaAnswer = CStr(MessageBox.Show _
                                          (StringTable.aqd(16764), StringTable.aqd(16872), MessageBoxButtons.OKCancel, _
                                           MessageBoxIcon.Information, MessageBoxDefaultButton.Button1))
                Else
                    betaAnswer = CStr(MessageBox.Show _
                                          (CStr(ReadXmlValue(StringTable.aqd(16672)) & StringTable.aqd(1160) & ReadXmlValue(StringTable.aqd(16336))), _
                                           CStr(ReadXmlValue(StringTable.aqd(16718))), _
                                           MessageBoxButtons.OKCancel, MessageBoxIcon.Information, _
                                           MessageBoxDefaultButton.Button1, _
                                           CType(ReadXmlValue(StringTable.aqd(110)), MessageBoxOptions)))
                End If

                If betaAnswer = 1 Then
                    Process.Start(Application.StartupPath & StringTable.aqd(16562), _
                                  StringTable.aqd(16594) & _configDocument.SelectSingleNode(StringTable.aqd(16640)).InnerText.Trim)
                    End
                End If
            End If
        End If

        If _updateCheckRequested And Trim(_releaseVersion) = Trim(Application.ProductVersion) Then
            If SelectedLanguage = StringTable.aqd(0) Then
                MessageBox.Show(StringTable.aqd(16952), Application.ProductName.ToString, MessageBoxButtons.OK, _
                                MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Else
                MessageBox.Show(CStr(ReadXmlValue(StringTable.aqd(16906))), _
                                Application.ProductName.ToString, MessageBoxButtons.OK, _
                                MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, _
                                CType(ReadXmlValue(StringTable.aqd(110)), MessageBoxOptions))
            End If
            ' Cleared so that a later automatic check stays silent.
            _updateCheckRequested = False
        End If
    End Sub
#End Region

#Region " Foregrond Playlists Table "
    ''' <summary>
    ''' Downloads the channel list on the worker thread, decrypts it with a table key, and parses it
    ''' into _channelXml. The categories, channel names and favourites are then rebuilt on the UI
    ''' thread.
    ''' </summary>
    Private Sub DownloadChannels(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BgwXml.DoWork
        Dim channelsAddress As String
        Dim categoryIndex As Integer
        Dim responseText As String
        Dim reader As StreamReader
        Dim request As HttpWebRequest
        Dim matchCount As Integer
        Dim channelElement As XmlElement
        Dim nameElement As XmlElement

        ' This shared Control property turns off the cross-thread check for all controls, not just
        ' this form.
        CheckForIllegalCrossThreadCalls = False
        channelsAddress = StringTable.aqd(17034)
        request = DirectCast(HttpWebRequest.Create(channelsAddress), HttpWebRequest)
        reader = New StreamReader(request.GetResponse().GetResponseStream())
        responseText = reader.ReadToEnd()
        reader.Close()
        _channelXmlText = DecryptText(responseText, StringTable.aqd(17120))

        _channelXml.XmlResolver = Nothing
        ' LoadXml replaces the document's whole content, so reusing _channelXml across downloads
        ' keeps no old nodes.
        _channelXml.LoadXml(_channelXmlText)
        _channelNodes = _channelXml.GetElementsByTagName(StringTable.aqd(17372))
        ' The lists are filled on the UI thread, which owns them.
        Invoke(Sub()
                   ComboCategories.Items.Clear()
                   LstChannels.Items.Clear()
                   _channelNames.Clear()
                   AllChannelNames.Clear()
                   ' The two fixed entries come first, so downloaded categories always follow
                   ' them.
                   ComboCategories.Items.Add(StringTable.aqd(17390))
                   ComboCategories.Items.Add(StringTable.aqd(10358))

                   ' matchCount counts the combo entries equal to this channel's category, and the
                   ' category is added only when the count is zero. For example, channels in A, B,
                   ' A give the items fixed, fixed, A, B.
                   For Each channelElement In _channelNodes
                       AllChannelNames.Add(channelElement(StringTable.aqd(17400)).InnerText)
                       matchCount = 0

                       For categoryIndex = 0 To ComboCategories.Items.Count - 1
                           If ComboCategories.Items(categoryIndex).ToString = channelElement(StringTable.aqd(17414)).InnerText Then
                               matchCount = matchCount + 1
                           End If
                       Next

                       If matchCount = 0 Then
                           ComboCategories.Items.Add(channelElement(StringTable.aqd(17414)).InnerText)
                           ' Selection goes back to the first fixed entry each time a new category
                           ' is added.
                           ComboCategories.SelectedIndex = 0
                       End If
                   Next

                   ' Without a favourites file, FavoriteNames keeps its earlier contents.
                   If File.Exists(FavoritesPath) Then
                       FavoritesXml.XmlResolver = Nothing
                       FavoritesXml.Load(FavoritesPath)
                       FavoriteNodes = FavoritesXml.GetElementsByTagName(StringTable.aqd(17436))
                       FavoriteNames.Clear()

                       For Each nameElement In FavoriteNodes
                           ' Only favourites that are still in the downloaded list are kept. This
                           ' relies on AllChannelNames being filled above first.
                           If AllChannelNames.Contains(nameElement(StringTable.aqd(4914)).InnerText) Then
                               FavoriteNames.Add(nameElement(StringTable.aqd(4914)).InnerText)
                           End If
                       Next
                   End If
               End Sub)
    End Sub
#End Region

End Class
