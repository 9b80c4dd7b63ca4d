' Loads and shows the live channel list, reads the ad settings, and switches the video between its
' docked, detached and full-screen layouts. RefreshLiveList waits for BgwGetSettings to finish
' before it reads _liveListEnabled, then starts BgwLive. BgwLive downloads, decrypts and parses
' the channel XML and fills LstLive; OnRefreshCompleted then updates the header icon.
' LoadAdConfiguration sets AdsEnabled and picks a random ad page, which the list handlers show
' after starting playback. The layout toggles share _isFullScreen and _isDetached, and the
' idle-cursor handler uses _isPointerOverVideo and _isCursorHidden.
Imports ComponentFactory.Krypton.Toolkit
Imports System.Xml
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.IO
Imports System.Net
Imports Vlc.DotNet.Core

Partial Friend Class MainForm
    Inherits KryptonForm

    ' Names and Declarations for Variables .....

#Region "Variables"

#Region "VLC Variables"

#End Region

#Region "Ticker For Ads"

#End Region

#End Region

#Region "ToolStrip Results Option"

    ''' <summary>
    ''' Collapses or restores Panel2 of KryptonSplitContainer1, using FixedPanel as the state flag:
    ''' None means expanded. Collapsing saves the header height in _headerHeight before the panel
    ''' shrinks. Expanding uses that saved height: with Height 600, _headerHeight 200 and
    ''' SplitterWidth 4, the splitter goes to 396, which gives Panel2 200 pixels again.
    ''' </summary>
    Private Sub ToggleLivePanel(sender As Object, e As EventArgs) Handles ButtonSpecHeaderGroup3.Click
        Dim tmpSize As Size
        Dim tmpMinSize As Integer

        ' Suspending layout lets the several splitter changes take effect in one layout pass at
        ' ResumeLayout.
        KryptonSplitContainer1.SuspendLayout()
        If KryptonSplitContainer1.FixedPanel <> FixedPanel.None Then
            KryptonSplitContainer1.FixedPanel = FixedPanel.None
            KryptonSplitContainer1.IsSplitterFixed = False
            KryptonSplitContainer1.SplitterDistance = KryptonSplitContainer1.Height - _headerHeight - KryptonSplitContainer1.SplitterWidth
            KryptonHeaderGroup1.ButtonSpecs(1).Type = PaletteButtonSpecStyle.ArrowDown
        Else
            KryptonSplitContainer1.FixedPanel = FixedPanel.Panel2
            KryptonSplitContainer1.IsSplitterFixed = True
            _headerHeight = KryptonHeaderGroup1.Height
            tmpSize = Me.KryptonHeaderGroup1.PreferredSize
            ' Panel2MinSize is set 10 pixels below the header group's preferred height, and then
            ' the splitter is moved to the bottom, so the collapsed panel keeps only about the
            ' header strip.
            tmpMinSize = tmpSize.Height - 10
            KryptonSplitContainer1.Panel2MinSize = tmpMinSize
            KryptonSplitContainer1.SplitterDistance = KryptonSplitContainer1.Height
            KryptonHeaderGroup1.ButtonSpecs(1).Type = PaletteButtonSpecStyle.ArrowUp
        End If
        KryptonSplitContainer1.ResumeLayout()
        Refresh()
        ' The live list is reloaded only after expanding, by reusing the refresh button's click
        ' handler.
        If KryptonSplitContainer1.FixedPanel = FixedPanel.None Then
            BtnRefreshLive.PerformClick()
        End If
    End Sub

#End Region

#Region "Load TV List From XML"

    'Read Content Of URL

    Private Sub FetchLiveItems(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BgwLive.DoWork
        ' Runs on BgwLive's worker thread and does nothing unless _liveListEnabled is set. Any
        ' exception thrown here ends the work and is passed to RunWorkerCompleted, so
        ' OnRefreshCompleted still runs.
        Dim doc As XmlDocument
        Dim url As String
        Dim strContent As String
        Dim sr As StreamReader
        Dim hwrequest As HttpWebRequest

        Control.CheckForIllegalCrossThreadCalls = False

        If _liveListEnabled Then
            doc = New XmlDocument
            ' With no resolver, parsing does not fetch any external resources that the downloaded
            ' XML refers to.
            doc.XmlResolver = Nothing

            url = StringTable.GetString(19816)

            '' Request for the following Url
            hwrequest = CType(HttpWebRequest.Create(url), HttpWebRequest)

            sr = New StreamReader(hwrequest.GetResponse().GetResponseStream()) 'write the response to a string
            strContent = sr.ReadToEnd()
            sr.Close()

            ' The response body is decrypted with a key from StringTable before it is parsed, and
            ' the plain XML is kept in _channelXmlText.
            _channelXmlText = DecryptText(strContent, StringTable.GetString(17120))

            doc.LoadXml(_channelXmlText)  '' Parse the XML

            ' The matching elements are kept in _categoryNodes, so they stay reachable after this
            ' method returns.
            _categoryNodes = doc.GetElementsByTagName(StringTable.GetString(17372))

            ' The list is filled on the UI thread, which owns it.
            Invoke(Sub()
                       LstLive.Items.Clear()

                       For Each node As XmlElement In _categoryNodes
                           ' Each list entry is the text of the named child element. node.Item
                           ' returns Nothing if that child is absent, and reading InnerText then
                           ' throws.
                           LstLive.Items.Add(node.Item(StringTable.GetString(17400)).InnerText)
                       Next
                   End Sub)
        End If
    End Sub
#End Region

#Region " TV Bkg Load Function"

    Private Sub OnFetchCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwGetSettings.RunWorkerCompleted
        ' Only hides the progress indicator once BgwGetSettings completes.
        ProgLoad.Visible = False
    End Sub

#End Region

#Region "LoadTV"

    ''' <summary>
    ''' The settings worker is awaited first, so _liveListEnabled is read only after that worker has
    ''' finished. If BgwLive is already running, the list is neither cleared nor reloaded.
    ''' </summary>
    Private Sub RefreshLiveList(sender As Object, e As EventArgs) Handles BtnRefreshLive.Click

        ' Without a network the secondary worker is not started, and _liveListEnabled keeps whatever
        ' value it had.
        If My.Computer.Network.IsAvailable Then
            If BgwGetSettings.IsBusy = False Then
                ProgLoad.Visible = True
                BgwGetSettings.RunWorkerAsync()
            End If
            ' Window messages keep being processed during the wait, so the form still paints and
            ' its events still run until BgwGetSettings reports it is no longer busy.
            Do While BgwGetSettings.IsBusy
                Application.DoEvents()
            Loop
        End If

        ' Image 1 of ImageList1 marks the list as enabled and image 0 as disabled;
        ' OnRefreshCompleted applies the same mapping.
        If _liveListEnabled Then
            KryptonHeaderGroup1.ValuesPrimary.Image = ImageList1.Images(1)
            KryptonHeaderGroup1.Refresh()
            If BgwLive.IsBusy = False Then
                LstLive.Items.Clear()
                ProgLoad.Visible = True
                BgwLive.RunWorkerAsync()
            End If
        Else
            KryptonHeaderGroup1.ValuesPrimary.Image = ImageList1.Images(0)
            KryptonHeaderGroup1.Refresh()
            LstLive.Items.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Raised on the UI thread after BgwLive ends, whether or not it threw. It re-reads
    ''' _liveListEnabled to choose the header image and hides ProgLoad.
    ''' </summary>
    Private Sub OnRefreshCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwLive.RunWorkerCompleted
        If _liveListEnabled Then
            KryptonHeaderGroup1.ValuesPrimary.Image = ImageList1.Images(1)
        Else
            KryptonHeaderGroup1.ValuesPrimary.Image = ImageList1.Images(0)
        End If
        KryptonHeaderGroup1.Refresh()
        ProgLoad.Visible = False
    End Sub

#End Region

#Region "RichTicker Ads Click"

    ''' <summary>
    ''' Starts the selected channel through LaunchWindow, using the item's display text. The ad
    ''' check is separate from the selection check, so FrmAds is shown modally whenever AdsEnabled
    ''' is set, even if nothing was selected.
    ''' </summary>
    Private Sub OnLiveItemClick(sender As Object, e As EventArgs) Handles LstLive.DoubleClick
        If Not LstLive.SelectedItem = Nothing Then
            kryptonHeaderGroupRightTop.ValuesPrimary.Description = StringTable.GetString(6418)
            LaunchWindow(LstLive.SelectedItem.ToString, True)
        End If
        If AdsEnabled = True Then
            My.Forms.FrmAds.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the double-click handler, for the Play menu item.
    ''' </summary>
    Private Sub OnLiveItemActivated(sender As Object, e As EventArgs) Handles TSMIPlay.Click
        If Not LstLive.SelectedItem = Nothing Then
            kryptonHeaderGroupRightTop.ValuesPrimary.Description = StringTable.GetString(6418)
            LaunchWindow(LstLive.SelectedItem.ToString, True)
        End If
        If AdsEnabled = True Then
            My.Forms.FrmAds.ShowDialog(Me)
        End If
    End Sub

#End Region

#Region "Load Ads"

    ''' <summary>
    ''' Reads the ad settings from _configDocument with XPath queries and trims each value. If a
    ''' node is missing, SelectSingleNode returns Nothing and the read throws; non-numeric text
    ''' makes CInt throw.
    ''' </summary>
    Private Sub LoadAdConfiguration()
        Dim tHeader, TypeToShow, PositionToShow, adCount, url As String
        Dim adIndex As Integer
        Dim sr As StreamReader
        Dim hwrequest As HttpWebRequest
        Dim scrollX, scrollY As Integer

        tHeader = _configDocument.SelectSingleNode(StringTable.GetString(19904)).InnerText.Trim
        ' Converting to Integer and back normalises the text before the comparison below: " 07 "
        ' trims to "07", then becomes 7, then "7".
        TypeToShow = CStr(CInt(_configDocument.SelectSingleNode(StringTable.GetString(19946)).InnerText.Trim))
        PositionToShow = CStr(CInt(_configDocument.SelectSingleNode(StringTable.GetString(19972)).InnerText.Trim))
        _adsBaseUrl = StringTable.GetString(20002) & tHeader & StringTable.GetString(20062)
        adCount = _configDocument.SelectSingleNode(StringTable.GetString(20074)).InnerText.Trim
        My.Forms.FrmAds.AdLength = CInt(_configDocument.SelectSingleNode(StringTable.GetString(20102)).InnerText.Trim)
        My.Forms.FrmAds.AdPosition = _configDocument.SelectSingleNode(StringTable.GetString(20132)).InnerText.Trim

        ' Ads are turned off when either the type or the position equals the same StringTable
        ' value; otherwise they are on.
        If TypeToShow = StringTable.GetString(20168) Then
            AdsEnabled = False
        ElseIf PositionToShow = StringTable.GetString(20168) Then
            AdsEnabled = False
        Else
            AdsEnabled = True
        End If

        ' Seeds Rnd from the system timer, so different runs pick different ads.
        Randomize()
        ' Rnd is in [0,1), so the ceiling gives an index from 1 to adCount. For example, adCount
        ' "5" and Rnd 0.43 give 2.15, which rounds up to 3. The index is 0 only if Rnd returns
        ' exactly 0.
        adIndex = CInt(Math.Ceiling(Rnd() * CInt(adCount)))
        url = _adsBaseUrl & StringTable.GetString(20174) & CStr(adIndex)

        '' Request for the following Url
        hwrequest = CType(HttpWebRequest.Create(url), HttpWebRequest)
        sr = New StreamReader(hwrequest.GetResponse().GetResponseStream())
        ' The response body is the address of the ad page itself, trimmed.
        _adPageUrl = sr.ReadToEnd().Trim
        sr.Dispose()

        ' The page is loaded even when ads are off; the wait and the scrolling happen only when
        ' they are on.
        My.Forms.FrmAds.WebAds.Navigate(_adPageUrl)

        If AdsEnabled = True Then
            ' The page must finish loading before Document.Window.ScrollTo can act on it. The
            ' offsets come from one of two config pairs, chosen by whether the page address
            ' contains a StringTable substring, and are also stored on FrmAds.
            AttachAdsBrowser()
            If _adPageUrl.Contains(StringTable.GetString(4348)) Then
                scrollX = CInt(_configDocument.SelectSingleNode(StringTable.GetString(20188)).InnerText.Trim)
                scrollY = CInt(_configDocument.SelectSingleNode(StringTable.GetString(20214)).InnerText.Trim)
            Else
                scrollX = CInt(_configDocument.SelectSingleNode(StringTable.GetString(20240)).InnerText.Trim)
                scrollY = CInt(_configDocument.SelectSingleNode(StringTable.GetString(20264)).InnerText.Trim)
            End If
            My.Forms.FrmAds.ScrollX = scrollX
            My.Forms.FrmAds.ScrollY = scrollY
            My.Forms.FrmAds.WebAds.Document.Window.ScrollTo(scrollX, scrollY)
        End If
    End Sub

    ''' <summary>
    ''' Processes messages until OnAdsDocumentCompleted sets AdsPageLoaded, then clears the flag so
    ''' the next call waits again.
    ''' </summary>
    Private Sub AttachAdsBrowser()
        AddHandler My.Forms.FrmAds.WebAds.DocumentCompleted, AddressOf OnAdsDocumentCompleted
        Do While Not AdsPageLoaded
            Application.DoEvents()
        Loop
        AdsPageLoaded = False
    End Sub

    Private Sub OnAdsDocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs)
        ' DocumentCompleted can fire once per frame, so the wait ends only when the whole browser
        ' reports Complete. Removing the handler keeps it to a single completion for each
        ' AttachAdsBrowser call.
        If My.Forms.FrmAds.WebAds.ReadyState = WebBrowserReadyState.Complete Then
            AdsPageLoaded = True
            RemoveHandler My.Forms.FrmAds.WebAds.DocumentCompleted, AddressOf OnAdsDocumentCompleted
        End If
    End Sub

#End Region

#Region "Video Layout"

    ''' <summary>
    ''' Ignored while no _mediaPlayer exists. Entering full screen moves the video and controls onto
    ''' the form, hides both strips, and makes the window borderless, maximized and topmost; leaving
    ''' reverses each of these. Image 4 marks full screen and image 5 the normal layout.
    ''' </summary>
    Private Sub ToggleFullScreen(sender As Object, e As EventArgs) Handles PicFullScreen.Click
        If Not _mediaPlayer Is Nothing Then
            If _isFullScreen Then
                _videoPanel.Parent = kryptonHeaderGroupRightTop.Panel
                PanelControls.Parent = kryptonHeaderGroupRightTop.Panel
                ToolStrip1.Visible = True
                StatusStrip1.Visible = True
                Me.FormBorderStyle = FormBorderStyle.Sizable
                Me.WindowState = FormWindowState.Normal
                Me.TopMost = False
                ' A reparented control joins the back of its new parent's z-order, so BringToFront
                ' is needed to draw the video above the other children.
                _videoPanel.BringToFront()
                _isFullScreen = False
                PicFullScreen.Image = ImgControls.Images(5)
            Else
                _videoPanel.Parent = Me
                PanelControls.Parent = Me
                ToolStrip1.Visible = False
                StatusStrip1.Visible = False
                Me.FormBorderStyle = FormBorderStyle.None
                Me.WindowState = FormWindowState.Maximized
                Me.TopMost = True
                _videoPanel.BringToFront()
                _isFullScreen = True
                PicFullScreen.Image = ImgControls.Images(4)
            End If
            _videoPanel.Refresh()
            _overlayPanel.Refresh()
            Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Moves the video onto the form like full screen, but leaves the border, window state and
    ''' TopMost unchanged.
    ''' </summary>
    Private Sub ToggleDetachedView(sender As Object, e As EventArgs)
        If Not _mediaPlayer Is Nothing Then
            ' Only applies outside full screen. _isDetached tracks whether the video is detached
            ' onto the form.
            If Not _isFullScreen Then
                If _isDetached Then
                    StatusStrip1.Visible = True
                    ToolStrip1.Visible = True
                    PanelControls.Parent = kryptonHeaderGroupRightTop.Panel
                    _videoPanel.Parent = kryptonHeaderGroupRightTop.Panel
                    _videoPanel.BringToFront()
                    _isDetached = False
                Else
                    _videoPanel.Parent = Me
                    PanelControls.Parent = Me
                    StatusStrip1.Visible = False
                    ToolStrip1.Visible = False
                    _videoPanel.BringToFront()
                    _isDetached = True
                End If
                _videoPanel.Refresh()
                _overlayPanel.Refresh()
                Refresh()
            End If
        End If
    End Sub

#End Region

#Region "Idle Cursor"

    ''' <summary>
    ''' GetLastInputInfo reports the tick count of the last user input. The cursor and controls are
    ''' hidden only while the pointer is over the video, but any recent input shows them again.
    ''' </summary>
    Private Sub HideIdleCursor(sender As Object, e As EventArgs)
        Dim info As LastInputInfo

        info = New LastInputInfo
        ' The structure size goes in CbSize before the call, which GetLastInputInfo requires.
        info.CbSize = Marshal.SizeOf(info)
        If GetLastInputInfo(info) Then
            ' The division gives a fraction of seconds: TickCount 105000 and DwTime 101500 give
            ' 3.5, which hides the cursor, while a 2999 ms gap gives 2.999, which does not.
            If (Environment.TickCount - info.DwTime) / 1000 >= 3 Then
                If _isPointerOverVideo Then
                    ' Cursor.Hide and Cursor.Show keep a count, so _isCursorHidden makes sure each
                    ' is called only once per change.
                    If Not _isCursorHidden Then
                        System.Windows.Forms.Cursor.Hide()
                        _isCursorHidden = True
                    End If
                    PanelControls.Visible = False
                End If
            Else
                If _isCursorHidden Then
                    System.Windows.Forms.Cursor.Show()
                    _isCursorHidden = False
                End If
                PanelControls.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The flag is set on MouseHover over PicPlayPause. It is cleared when the pointer leaves
    ''' PicPlayPause or PicFullScreen.
    ''' </summary>
    Private Sub OnMouseEnterVideo(sender As Object, e As EventArgs) Handles PicPlayPause.MouseHover
        _isPointerOverVideo = True
    End Sub

    Private Sub OnMouseLeaveVideo(sender As Object, e As EventArgs) Handles PicPlayPause.MouseLeave, PicFullScreen.MouseLeave
        _isPointerOverVideo = False
    End Sub

#End Region

End Class
