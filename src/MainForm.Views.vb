' Switches the right-hand panel between a VLC video player, an Internet Explorer WebBrowser, a
' Gecko browser or a default start page, and fills the chat tabs with Gecko browsers.
' ApplyViewState is the hub: every view change first disposes the previous player and browsers,
' then builds the controls for the requested mode. The default-page browser in _activeBrowser is
' never disposed; it is only switched through a late-bound property and reused. StopPlayer returns
' to that default view, and the remaining handlers reload channels through the background worker
' and show or hide the search box.
Imports System.IO
Imports System.Xml
Imports Gecko
Imports Vlc.DotNet.Core
Imports ComponentFactory.Krypton.Toolkit

Partial Friend Class MainForm
    Inherits KryptonForm

#Region "Global Variables"

#End Region

#Region "Subs"

#Region "Affichage de la chaine sur le panel de droite"

    ''' <summary>
    ''' Sert à afficher la chaine sur le panel de droite (lecteur vidéo ou navigateur)
    ''' </summary>
    ''' <param name="mode">Champs maison pour définir le(s) paramètre(s)</param>
    ''' <param name="address">Adresse à afficher</param>
    Friend Sub ApplyViewState(mode As String, Optional address As String = Nothing, Optional storageValue As String = Nothing)
        Dim mediaUri As Uri
        Dim vlcFolder As DirectoryInfo

        ' _mediaPlayer is disposed but not set to Nothing, so the check only skips the very first
        ' call.
        If Not _mediaPlayer Is Nothing Then
            _mediaPlayer.Dispose()
        End If
        ' Sets the property named by entry 17660 to False on the default browser. The Nothing
        ' branch sets the same property back to True, so the browser is switched off rather than
        ' destroyed while another view is shown.
        If Not _activeBrowser Is Nothing Then
            CallByName(_activeBrowser, StringTable.GetString(17660), CallType.Set, False)
        End If
        ' These fields are disposed without a Nothing check, so each must already hold an object
        ' before the first call.
        _ieBrowser.Dispose()
        _geckoPlayer.Dispose()
        _videoPanel.Dispose()
        _overlayPanel.Dispose()
        _hideTimer.Dispose()
        PanelControls.Visible = False
        kryptonHeaderGroupRightTop.Panel.Refresh()

        ' In Visual Basic a String compared with Nothing also matches an empty string, so Case
        ' Nothing handles both Nothing and "".
        Select Case mode
            Case StringTable.GetString(17516)
                _videoPanel = New Panel
                _overlayPanel = New Panel
                _hideTimer = New Timer
                ' The transparent overlay is docked over the video panel and carries all the mouse
                ' handlers. The player draws into _videoPanel through its handle.
                kryptonHeaderGroupRightTop.Panel.Controls.Add(_videoPanel)
                _videoPanel.Controls.Add(_overlayPanel)
                _videoPanel.Dock = DockStyle.Fill
                _videoPanel.Visible = True
                _videoPanel.BackColor = Color.Black
                _overlayPanel.Dock = DockStyle.Fill
                _overlayPanel.Visible = True
                _overlayPanel.BackColor = Color.Transparent
                _videoPanel.BringToFront()
                _overlayPanel.BringToFront()
                AddHandler _overlayPanel.DoubleClick, AddressOf ToggleFullScreen
                AddHandler _overlayPanel.Click, AddressOf ToggleDetachedView
                AddHandler _hideTimer.Tick, AddressOf HideIdleCursor
                AddHandler _overlayPanel.MouseLeave, AddressOf OnMouseLeaveVideo
                AddHandler _overlayPanel.MouseHover, AddressOf OnMouseEnterVideo
                ' The folder passed to VlcMediaPlayer is the application startup path followed by
                ' entry 17678.
                vlcFolder = New DirectoryInfo(Application.StartupPath & StringTable.GetString(17678))
                _mediaPlayer = New VlcMediaPlayer(vlcFolder)
                _mediaPlayer.VideoHostControlHandle = _videoPanel.Handle
                ' New Uri throws when address is Nothing or is not an absolute URI, so this mode
                ' needs a full address.
                mediaUri = New Uri(address)
                _mediaPlayer.SetMedia(mediaUri)
                ' The timer ticks every 100 ms into HideIdleCursor for as long as the video view
                ' lives. It is disposed on the next ApplyViewState call.
                _hideTimer.Interval = 100
                _hideTimer.Enabled = True
                PanelControls.Visible = True
                PicMute.Image = ImgControls.Images(3)
                PicFullScreen.Image = ImgControls.Images(5)
                PicPlayPause.Image = ImgControls.Images(1)
                ' Resets the control bar to its starting state (image indexes 3, 5 and 1, volume
                ' 100) before playback starts.
                SoundTrack.Value = 100
                _mediaPlayer.Play()
                _videoPanel.Refresh()
                _overlayPanel.Refresh()
                kryptonHeaderGroupRightTop.Panel.Refresh()
            Case StringTable.GetString(17550)
                _ieBrowser = New WebBrowser
                kryptonHeaderGroupRightTop.Panel.Controls.Add(_ieBrowser)
                _ieBrowser.Dock = DockStyle.Fill
                _ieBrowser.AllowWebBrowserDrop = False
                _ieBrowser.Visible = True
                _ieBrowser.ScriptErrorsSuppressed = True
                _ieBrowser.IsWebBrowserContextMenuEnabled = False
                _ieBrowser.Navigate(address)
                _ieBrowser.BringToFront()
                kryptonHeaderGroupRightTop.Panel.Refresh()
                _ieBrowser.Refresh()
            Case StringTable.GetString(17532)
                _geckoPlayer = New GeckoWebBrowser
                kryptonHeaderGroupRightTop.Panel.Controls.Add(_geckoPlayer)
                AddHandler _geckoPlayer.DOMContentLoaded, AddressOf SaveStorageOnPageEvent
                _geckoPlayer.Dock = DockStyle.Fill
                _geckoPlayer.AllowDrop = False
                _geckoPlayer.Visible = True
                'Enlever Menu contextuel
                _geckoPlayer.NoDefaultContextMenu = True
                _geckoPlayer.Navigate(address)
                ' The value passed here replaces any earlier _storageValue. It becomes Nothing
                ' when the argument is omitted.
                _storageValue = storageValue
                _geckoPlayer.BringToFront()
                kryptonHeaderGroupRightTop.Panel.Refresh()
                _geckoPlayer.Refresh()
            Case Nothing
                ' If the default browser is still attached to the panel, it is only switched back
                ' on, so its current page is kept.
                If kryptonHeaderGroupRightTop.Panel.Controls.Contains(_activeBrowser) Then
                    CallByName(_activeBrowser, StringTable.GetString(17660), CallType.Set, True)
                Else
                    ' Picks the engine from the config node named by entry 17696. SelectSingleNode
                    ' returns Nothing when the node is missing, and reading InnerText then throws
                    ' a NullReferenceException.
                    If _configDocument.SelectSingleNode(StringTable.GetString(17696)).InnerText.Trim() = StringTable.GetString(17734) Then
                        _activeBrowser = New WebBrowser
                        kryptonHeaderGroupRightTop.Panel.Controls.Add(_activeBrowser)
                        ' All members are set by name through CallByName because _activeBrowser
                        ' can hold either browser type. The two branches use different property
                        ' names (17754/17796/17844 versus 17974/17996) for their engine-specific
                        ' settings.
                        CallByName(_activeBrowser, StringTable.GetString(17742), CallType.Set, DockStyle.Fill)
                        CallByName(_activeBrowser, StringTable.GetString(17754), CallType.Set, False)
                        CallByName(_activeBrowser, StringTable.GetString(17660), CallType.Set, True)
                        CallByName(_activeBrowser, StringTable.GetString(17796), CallType.Set, True)
                        CallByName(_activeBrowser, StringTable.GetString(17844), CallType.Set, False)
                        ' Both branches call the same late-bound sequence: load _defaultPageUrl,
                        ' call method 17928, refresh the panel, then call method 17956.
                        CallByName(_activeBrowser, StringTable.GetString(17908), CallType.Method, _defaultPageUrl)
                        CallByName(_activeBrowser, StringTable.GetString(17928), CallType.Method)
                        kryptonHeaderGroupRightTop.Panel.Refresh()
                        CallByName(_activeBrowser, StringTable.GetString(17956), CallType.Method)
                    Else
                        _activeBrowser = New GeckoWebBrowser
                        kryptonHeaderGroupRightTop.Panel.Controls.Add(_activeBrowser)
                        CallByName(_activeBrowser, StringTable.GetString(17742), CallType.Set, DockStyle.Fill)
                        CallByName(_activeBrowser, StringTable.GetString(17974), CallType.Set, False)
                        CallByName(_activeBrowser, StringTable.GetString(17660), CallType.Set, True)
                        CallByName(_activeBrowser, StringTable.GetString(17996), CallType.Set, True)
                        CallByName(_activeBrowser, StringTable.GetString(17908), CallType.Method, _defaultPageUrl)
                        CallByName(_activeBrowser, StringTable.GetString(17928), CallType.Method)
                        kryptonHeaderGroupRightTop.Panel.Refresh()
                        CallByName(_activeBrowser, StringTable.GetString(17956), CallType.Method)
                    End If
                End If
        End Select

    End Sub

#End Region

#Region "Affichage conversation Générale"

    ''' <summary>
    ''' Sert à afficher la page du Chat Global
    ''' </summary>
    ''' <param name="address">Adresse à convoquer</param>
    Friend Sub SetupChatBrowser(Optional address As String = Nothing)

        ' The old chat browser is always disposed and the tab emptied. A Nothing or empty address
        ' therefore leaves the global chat tab blank.
        _chatBrowser.Dispose()
        TabGlobalChat.Controls.Clear()
        If address = Nothing Then
            Return
        End If
        _chatBrowser = New GeckoWebBrowser
        TabGlobalChat.Controls.Add(_chatBrowser)
        _chatBrowser.Dock = DockStyle.Fill
        _chatBrowser.Visible = True
        _chatBrowser.AllowDrop = False
        _chatBrowser.NoDefaultContextMenu = True
        _chatBrowser.Navigate(address)
        kryptonHeaderGroupRightBottom.Panel.Refresh()
        TabGlobalChat.Refresh()
        _chatBrowser.Refresh()

    End Sub

#End Region

#Region "Affichage Onglet privé (pour chaine TV)"

    ''' <summary>
    ''' Sert à afficher la page du Chat Privé dans un onglet
    ''' </summary>
    ''' <param name="address">Adresse à convoquer</param>
    Friend Sub UpdateBrowserTab(Optional address As String = Nothing)
        Dim Tpg As TabPage

        ' Only the page at index 1 is removed, so a tab control holding three or more pages keeps
        ' the rest.
        If TabControl1.TabPages.Count > 1 Then
            TabControl1.TabPages.RemoveAt(1)
        End If
        ' The old private chat browser is disposed even when no tab was removed. A Nothing or
        ' empty address stops here with no private tab shown.
        _listChatBrowser.Dispose()
        If address = Nothing Then
            Return
        End If
        Tpg = New TabPage
        ' The tab caption is _playlistName followed by the suffix from entry 18040.
        Tpg.Text = _playlistName & StringTable.GetString(18040)
        _listChatBrowser = New GeckoWebBrowser
        Tpg.Controls.Add(_listChatBrowser)
        _listChatBrowser.Dock = DockStyle.Fill
        _listChatBrowser.AllowDrop = False
        _listChatBrowser.Visible = True
        _listChatBrowser.NoDefaultContextMenu = True
        _listChatBrowser.Navigate(address)
        TabControl1.TabPages.Add(Tpg)
        kryptonHeaderGroupRightBottom.Panel.Refresh()
        Tpg.Refresh()
        _listChatBrowser.Refresh()

    End Sub

#End Region

#Region "Arrêt du lecteur"

    Private Sub StopPlayer(sender As Object, e As EventArgs) Handles BtnClose.Click
        ' Passing Nothing as the mode disposes every player and browser, then restores or rebuilds
        ' the default browser.
        ApplyViewState(Nothing, Nothing, Nothing)
        ' When the selected language equals entry 0, the heading comes from the string table;
        ' otherwise it is read from the XML language file.
        If SelectedLanguage = StringTable.GetString(0) Then
            kryptonHeaderGroupRightTop.ValuesPrimary.Heading = StringTable.GetString(6662)
        Else
            kryptonHeaderGroupRightTop.ValuesPrimary.Heading = CStr(ReadXmlValue(StringTable.GetString(14876)))
        End If
        ' Disables the first four header button specs, which assumes the header group defines at
        ' least four.
        kryptonHeaderGroupRightTop.ButtonSpecs(0).Enabled = ButtonEnabled.False
        kryptonHeaderGroupRightTop.ButtonSpecs(1).Enabled = ButtonEnabled.False
        kryptonHeaderGroupRightTop.ButtonSpecs(2).Enabled = ButtonEnabled.False
        kryptonHeaderGroupRightTop.ButtonSpecs(3).Enabled = ButtonEnabled.False
        ' Kills every running process whose name matches entry 12892, not only one started by this
        ' form.
        Dim processes As Process() = Process.GetProcessesByName(StringTable.GetString(12892))
        For Each proc As Process In processes
            proc.Kill()
        Next
    End Sub

#End Region

#Region "Rechargement des chaines"

    Private Sub ReloadChannels(sender As Object, e As EventArgs) Handles BtnRefresh.Click
        ' RunWorkerAsync throws an InvalidOperationException while the worker is busy. Clicks
        ' during a load are therefore ignored rather than starting a second one.
        If Not BgwXml.IsBusy Then
            ' Both lists are emptied before the background load starts, and the progress bar is
            ' shown while it runs.
            LstChannels.Items.Clear()
            ComboCategories.Items.Clear()
            ProgLoad.Visible = True
            BgwXml.RunWorkerAsync()
        End If
    End Sub

#End Region

#Region "Button pour Rechercher"

    Private Sub ToggleSearchBox(sender As Object, e As EventArgs) Handles TsSearch.Click, BtnSearch.Click

        ' Both the tool strip item and the button route here, and only TsSearch.Checked decides
        ' the new state. This keeps the two controls in step whichever one was clicked.
        Select Case TsSearch.Checked
            Case True
                BtnSearch.Checked = ButtonCheckState.Unchecked
                ' Hiding the box also clears its text, so no old search term remains when it is
                ' shown again.
                TxtSearch.Text = String.Empty
                TxtSearch.Visible = False
                TsSearch.Checked = False
            Case False
                BtnSearch.Checked = ButtonCheckState.Checked
                TxtSearch.Visible = True
                TsSearch.Checked = True
                TxtSearch.Focus()
        End Select

    End Sub

#End Region

#End Region

End Class
