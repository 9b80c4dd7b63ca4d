' These handlers back the main form's toolbar and tray-icon menus. Each option pair sets the
' matching check marks in both menus, writes one form field and calls SaveSettings straight away.
' Link items open addresses looked up in StringTable, and the exit handler stops the browsers,
' background workers and tray icon before ending the process. Favourites live in two places, the
' FavoriteNames list in memory and an XML file at FavoritesPath. Channels are added by appending
' to that file, or by building a new one through WriteFavoritesFile, and the toggle handler can
' also remove them.
Imports System.Xml
Imports System.IO
Imports ComponentFactory.Krypton.Toolkit

Partial Friend Class MainForm
    Inherits KryptonForm

    ''' <summary>
    ''' This sets a hover hint; HideYouTubeLabel clears it when the mouse leaves the label.
    ''' </summary>
    Private Sub ShowYouTubeLabel(sender As Object, e As EventArgs) Handles YouTubeLabel.MouseHover
        YouTubeLabel.Text = StringTable.GetString(2612)
    End Sub
    Private Sub HideYouTubeLabel(sender As Object, e As EventArgs) Handles YouTubeLabel.MouseLeave
        YouTubeLabel.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Load Channels
    ''' </summary>
    Private Sub SetLoadChannelsTrue(sender As Object, e As EventArgs) Handles TsLoadChannelsTrue.Click, SysTryLoadChannelsTrue.Click
        ' The toolbar and tray menus are kept in step, and each change is saved at once. This menu
        ' pair is stored in LoadChannels.
        TsLoadChannelsTrue.Checked = True
        TsLoadChannelsFalse.Checked = False
        SysTryLoadChannelsTrue.Checked = True
        SysTryLoadChannelsFalse.Checked = False
        Me.LoadChannels = True
        SaveSettings()
    End Sub
    ''' <summary>
    ''' This mirrors SetLoadChannelsTrue. All four check states are set outright, so the pair acts
    ''' like radio buttons whichever menu raised the click.
    ''' </summary>
    Private Sub SetLoadChannelsFalse(sender As Object, e As EventArgs) Handles SysTryLoadChannelsFalse.Click, TsLoadChannelsFalse.Click
        TsLoadChannelsTrue.Checked = False
        TsLoadChannelsFalse.Checked = True
        SysTryLoadChannelsTrue.Checked = False
        SysTryLoadChannelsFalse.Checked = True
        Me.LoadChannels = False
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Load Chat
    ''' </summary>
    Private Sub SetLoadChatTrue(sender As Object, e As EventArgs) Handles TsLoadChatTrue.Click, SysTryLoadChatTrue.Click
        TsLoadChatTrue.Checked = True
        TsLoadChatFalse.Checked = False
        SysTryLoadChatTrue.Checked = True
        SysTryLoadChatFalse.Checked = False
        Me.LoadChat = True
        SaveSettings()
    End Sub
    ''' <summary>
    ''' As with the channel pair, the toolbar and tray items are set together before LoadChat is
    ''' saved, so both menus match whichever one was clicked.
    ''' </summary>
    Private Sub SetLoadChatFalse(sender As Object, e As EventArgs) Handles TsLoadChatFalse.Click, SysTryLoadChatFalse.Click
        TsLoadChatTrue.Checked = False
        TsLoadChatFalse.Checked = True
        SysTryLoadChatTrue.Checked = False
        SysTryLoadChatFalse.Checked = True
        Me.LoadChat = False
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Try on systray
    ''' </summary>
    Private Sub SetCloseToTray(sender As Object, e As EventArgs) Handles TsTry.Click, SysTryToTry.Click
        ' This tray choice is stored in CloseToTray, and both menus are kept in step.
        TsTry.Checked = True
        TsClose.Checked = False
        SysTryToTry.Checked = True
        SysTryClose.Checked = False
        Me.CloseToTray = True
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Close on Systray
    ''' </summary>
    Private Sub SetCloseToExit(sender As Object, e As EventArgs) Handles TsClose.Click, SysTryClose.Click
        ' This is the opposite of SetCloseToTray. Both menus are updated and CloseToTray is saved
        ' as False at once.
        TsTry.Checked = False
        TsClose.Checked = True
        SysTryToTry.Checked = False
        SysTryClose.Checked = True
        Me.CloseToTray = False
        SaveSettings()
    End Sub

    Private Sub OpenFacebookPage(sender As Object, e As EventArgs) Handles FacebookLabel.Click
        ' Each link handler passes a StringTable entry straight to Process.Start. Nothing here
        ' catches a launch failure, so it propagates out of the click handler.
        Process.Start(StringTable.GetString(18080))
    End Sub

    ''' <summary>
    ''' Twitter
    ''' </summary>
    Private Sub OpenTwitterPage(sender As Object, e As EventArgs) Handles LblTwitter.Click
        Process.Start(StringTable.GetString(18154))
    End Sub

    Private Sub OpenGooglePlusPage(sender As Object, e As EventArgs) Handles GooglePlusLabel.Click
        Process.Start(StringTable.GetString(18224))
    End Sub

    Private Sub OpenYouTubePage(sender As Object, e As EventArgs) Handles YouTubeLabel.Click
        Process.Start(StringTable.GetString(18332))
    End Sub

    ''' <summary>
    ''' Homepage
    ''' </summary>
    Private Sub OpenHomePage(sender As Object, e As EventArgs) Handles SysTryHomePage.Click, TsHomePage.Click
        Process.Start(StringTable.GetString(18410))
    End Sub

    ''' <summary>
    ''' Contact
    ''' </summary>
    Private Sub OpenContactPage(sender As Object, e As EventArgs) Handles SysTryContact.Click, TsContact.Click
        Process.Start(StringTable.GetString(3272))
    End Sub

    ''' <summary>
    ''' Support
    ''' </summary>
    Private Sub OpenSupportPage(sender As Object, e As EventArgs) Handles TsSupport.Click, SysTrySupport.Click
        Process.Start(StringTable.GetString(18458))
    End Sub

    ''' <summary>
    ''' Close application
    ''' </summary>
    Private Sub ExitProgram(sender As Object, e As EventArgs) Handles TsExit.Click, SysTryExit.Click
        Dim prcTmp() As Process
        Dim prcTmp2 As Process

        ' An exception here is swallowed and skips the later steps; the Catch still releases the
        ' tray icon, since Mono's shutdown hangs on a shown one, and End stops the application.
        Try
            ' These three view and browser calls run first. If any of them throws, control jumps
            ' to the Catch and the workers below are never asked to cancel.
            ApplyViewState(Nothing, Nothing, Nothing)
            SetupChatBrowser(Nothing)
            UpdateBrowserTab(Nothing)
            ' CancelAsync only raises a request that a worker must poll. It throws if a worker was
            ' not set up to support cancellation, and that exception also lands in the Catch.
            BgwXml.CancelAsync()
            BgwLive.CancelAsync()
            BacUpdate.CancelAsync()
            BgwList.CancelAsync()
            SysTry.Visible = False
            SysTry.Dispose()
            ' Kills every process with this name, including ones this app did not start.
            prcTmp = Process.GetProcessesByName(StringTable.GetString(12892))
            Dim arrayCount As Integer = 0
            ' If no process has the name, the array is empty and the loop does nothing. A Kill
            ' that throws ends the loop early, leaving any later processes running.
            While arrayCount < prcTmp.Length
                prcTmp2 = prcTmp(arrayCount)
                prcTmp2.Kill()
                arrayCount = arrayCount + 1
            End While
        Catch ex As Exception
            SysTry.Visible = False
            SysTry.Dispose()
        End Try
        End
    End Sub

    ''' <summary>
    ''' Show comes before WindowState is set to Normal, so a hidden, minimized form is both made
    ''' visible and restored. Setting ShowInTaskbar brings back its taskbar entry.
    ''' </summary>
    Private Sub RestoreFromTray(sender As Object, e As MouseEventArgs) Handles SysTry.MouseDoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Show About Form
    ''' </summary>
    Private Sub ShowAboutDialog(sender As Object, e As EventArgs) Handles TsAbout.Click, SysTryAbout.Click
        ' The dialog is modal and owned by the main form, so this handler returns only after the
        ' About form closes.
        FrmAbout.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Check updates
    ''' </summary>
    Private Sub CheckForUpdates(sender As Object, e As EventArgs) Handles TsCheckUpdates.Click, SysTryCheckUpdate.Click
        ' Only one update check runs at a time. A click while BacUpdate is busy starts nothing
        ' new, but the request flag below is set in both cases.
        If BacUpdate.IsBusy = False Then
            BacUpdate.RunWorkerAsync()
        End If
        Me._updateCheckRequested = True
    End Sub

    ''' <summary>
    ''' Unlike RestoreFromTray, this leaves WindowState alone, so a form that was minimized stays
    ''' minimized once shown.
    ''' </summary>
    Private Sub ShowMainWindow(sender As Object, e As EventArgs) Handles SysTryShow.Click
        Me.ShowInTaskbar = True
        Me.Show()
    End Sub

    Private Sub ToggleFavoriteChannel(sender As Object, e As EventArgs) Handles BtnFavAdd.Click
        Dim localChannelName As String
        Dim favoritesNode As XmlNode
        Dim favoritesDocument As XmlDocument
        Dim channelNode As XmlNode
        Dim channelElement As XmlNode
        ' The channel acted on is whatever the right-hand header is showing, not the list
        ' selection used by AddSelectedFavorite.
        localChannelName = kryptonHeaderGroupRightTop.ValuesPrimary.Heading
        ' A checked header button means add the heading channel, and an unchecked one means remove
        ' it. A name already in FavoriteNames is reported instead of added twice.
        If BtnFavAdd.Checked = ButtonCheckState.Checked Then
            If FavoriteNames.Contains(localChannelName) Then
                ' When SelectedLanguage equals StringTable entry 0, the built-in strings are
                ' shown. Otherwise the text, and the MessageBoxOptions value converted with CType,
                ' come from ReadXmlValue.
                If SelectedLanguage = StringTable.GetString(0) Then
                    MessageBox.Show(localChannelName & StringTable.GetString(18624),
                                    localChannelName & StringTable.GetString(18704),
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Else
                    MessageBox.Show(CStr(localChannelName & StringTable.GetString(490) & ReadXmlValue(StringTable.GetString(18532))),
                                    CStr(localChannelName & StringTable.GetString(490) & ReadXmlValue(StringTable.GetString(18578))),
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1,
                                    CType(ReadXmlValue(StringTable.GetString(110)), MessageBoxOptions))
                End If
            Else
                ' An existing file is loaded and extended. Load throws on malformed XML, and the
                ' file must hold a node that matches the SelectSingleNode query for the new entry
                ' to be appended under it.
                If File.Exists(FavoritesPath) Then
                    favoritesDocument = New XmlDocument()
                    favoritesDocument.Load(FavoritesPath)
                    favoritesNode = favoritesDocument.SelectSingleNode(StringTable.GetString(18754))
                    channelNode = favoritesDocument.CreateElement(StringTable.GetString(17436))
                    favoritesNode.AppendChild(channelNode)
                    channelElement = favoritesDocument.CreateElement(StringTable.GetString(4914))
                    channelNode.AppendChild(channelElement)
                    ' A CDATA section stores the channel name without escaping, so characters such
                    ' as < or & in a name are kept as typed.
                    channelElement.AppendChild(favoritesDocument.CreateCDataSection(localChannelName))
                    favoritesDocument.DocumentElement.AppendChild(favoritesNode)
                    favoritesDocument.Save(FavoritesPath)
                    ' FavoriteNames mirrors the favourites file and is updated only after Save
                    ' succeeds, so a failed load or save leaves it unchanged.
                    FavoriteNames.Add(localChannelName)
                Else
                    ' With no file yet, WriteFavoritesFile creates one whose only entry is this
                    ' channel.
                    WriteFavoritesFile(localChannelName)
                    FavoriteNames.Add(localChannelName)
                End If
            End If
        Else
            ' If the file does not exist, removal does nothing at all, and FavoriteNames keeps the
            ' name.
            If File.Exists(FavoritesPath) Then
                ' This reloads the shared FavoritesXml from disk, replacing whatever it held.
                FavoritesXml.Load(FavoritesPath)
                ' FavoriteNodes is a shared field and is replaced here by the entries of the
                ' freshly loaded document.
                FavoriteNodes = FavoritesXml.SelectNodes(StringTable.GetString(4860))
                For Each favoriteElement As XmlElement In FavoriteNodes
                    ' Every matching entry in the file is removed, but FavoriteNames.Remove drops
                    ' only the first occurrence, and does nothing if the name is absent.
                    If favoriteElement(StringTable.GetString(4914)).InnerText = localChannelName Then
                        favoriteElement.ParentNode.RemoveChild(favoriteElement)
                    End If
                Next
                ' The file is written once, after every matching entry has been taken out.
                FavoritesXml.Save(FavoritesPath)
                FavoriteNames.Remove(localChannelName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This builds the favourites file from scratch. Any existing file is deleted first, then an
    ''' indented document is written with a single channel. For a name such as abc, the result is a
    ''' root element holding one list element, which holds one channel element whose name child
    ''' carries abc as CDATA.
    ''' </summary>
    Private Sub WriteFavoritesFile(channelName As String)
        Dim settings As XmlWriterSettings
        If File.Exists(FavoritesPath) Then
            File.Delete(FavoritesPath)
        End If
        settings = New XmlWriterSettings()
        settings.Indent = True
        Using writer As XmlWriter = XmlWriter.Create(FavoritesPath, settings)
            writer.WriteStartDocument()
            ' Four elements are opened in nesting order, and the four WriteEndElement calls below
            ' close them innermost first, so their counts must stay equal.
            writer.WriteStartElement(StringTable.GetString(16038))
            writer.WriteStartElement(StringTable.GetString(18792))
            writer.WriteStartElement(StringTable.GetString(17436))
            writer.WriteStartElement(StringTable.GetString(4914))
            writer.WriteCData(channelName)
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndDocument()
            writer.Close()
        End Using
    End Sub

    ''' <summary>
    ''' This runs the same add logic as the checked branch of ToggleFavoriteChannel, but takes the
    ''' name from the channel list selection. It performs the same duplicate check, the same
    ''' append-or-create step and the same FavoriteNames update.
    ''' </summary>
    Private Sub AddSelectedFavorite(sender As Object, e As EventArgs) Handles TsmFav.Click, TsFav.Click
        Dim localChannelName As String
        Dim favoritesNode As XmlNode
        Dim favoritesDocument As XmlDocument
        Dim channelNode As XmlNode
        Dim channelElement As XmlNode
        localChannelName = Nothing
        ' With nothing selected, the handler returns without a message and without changing any
        ' state.
        If Not LstChannels.SelectedItem = Nothing Then
            localChannelName = LstChannels.SelectedItem.ToString()
            If FavoriteNames.Contains(localChannelName) Then
                If SelectedLanguage = StringTable.GetString(0) Then
                    MessageBox.Show(localChannelName & StringTable.GetString(18624),
                                    localChannelName & StringTable.GetString(18704),
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Else
                    MessageBox.Show(CStr(localChannelName & StringTable.GetString(490) & ReadXmlValue(StringTable.GetString(18532))),
                                    CStr(localChannelName & StringTable.GetString(490) & ReadXmlValue(StringTable.GetString(18578))),
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1,
                                    CType(ReadXmlValue(StringTable.GetString(110)), MessageBoxOptions))
                End If
            Else
                If File.Exists(FavoritesPath) Then
                    favoritesDocument = New XmlDocument()
                    favoritesDocument.Load(FavoritesPath)
                    favoritesNode = favoritesDocument.SelectSingleNode(StringTable.GetString(18754))
                    channelNode = favoritesDocument.CreateElement(StringTable.GetString(17436))
                    favoritesNode.AppendChild(channelNode)
                    channelElement = favoritesDocument.CreateElement(StringTable.GetString(4914))
                    channelNode.AppendChild(channelElement)
                    channelElement.AppendChild(favoritesDocument.CreateCDataSection(localChannelName))
                    favoritesDocument.DocumentElement.AppendChild(favoritesNode)
                    favoritesDocument.Save(FavoritesPath)
                    FavoriteNames.Add(localChannelName)
                Else
                    WriteFavoritesFile(localChannelName)
                    FavoriteNames.Add(localChannelName)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edit Favorites
    ''' </summary>
    Private Sub OpenFavoritesEditor(sender As Object, e As EventArgs) Handles TsEditFavorites.Click
        ' With zero favourites, the editor is not opened and a warning is shown instead, in the
        ' built-in or ReadXmlValue language as elsewhere.
        If FavoriteNames.Count > 0 Then
            FrmEditFav.LstChannels.Items.Clear()
            ' The editor list is rebuilt from FavoriteNames on every open, so it always shows the
            ' current favourites.
            FrmEditFav.LstChannels.Items.AddRange(FavoriteNames.ToArray)
            FrmEditFav.ShowDialog(Me)
            FrmEditFav.Focus()
        ElseIf SelectedLanguage = StringTable.GetString(0) Then
            MessageBox.Show(StringTable.GetString(18906), StringTable.GetString(18968),
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        Else
            MessageBox.Show(CStr(ReadXmlValue(StringTable.GetString(18814))),
                            CStr(ReadXmlValue(StringTable.GetString(18860))),
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1,
                            CType(ReadXmlValue(StringTable.GetString(110)), MessageBoxOptions))
        End If
    End Sub

    Private Sub ResetSplitterDistance(sender As Object, e As EventArgs)
        ' This moves the splitter to Panel1MinSize, shrinking the top panel to the smallest height
        ' the container allows. The method has no Handles clause, so it runs only when attached
        ' with AddHandler or called directly.
        kryptonSplitContainerHorizontal.SplitterDistance = kryptonSplitContainerHorizontal.Panel1MinSize
    End Sub

End Class
