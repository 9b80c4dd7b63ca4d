' Handlers for the main form's panel toggles, its always-on-top switch and its closing. Each
' toggle reads its current state from a control: the arrow type of a button spec, the split
' container's FixedPanel, or TopMost. It then flips that value, so the next click takes the other
' branch. Before collapsing a panel, the panel's size is saved in _leftHeaderWidth or
' _headerHeight, and the expand branch restores that saved size. Closing either hides the form to
' the tray or runs the full shutdown.
Imports System.Windows.Forms

Partial Friend Class MainForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

#Region "Shared Variables"

#End Region

    ''' <summary>
    ''' Reads and writes _adsPageLoaded with no other logic.
    ''' </summary>
    Private Property AdsPageLoaded As Boolean
        Get
            Return _adsPageLoaded
        End Get
        Set(value As Boolean)
            _adsPageLoaded = value
        End Set
    End Property

#Region "Main Command Of ToolStrip Watcher & Search"

    Private Sub ToggleChannelsPanel(sender As Object, e As EventArgs) Handles TsHChannels.Click, buttonSpecLeftRight.Click

        ' Every toggle of the channels panel resets the search box to unchecked, empty and hidden,
        ' whichever direction it goes.
        BtnSearch.Checked = ComponentFactory.Krypton.Toolkit.ButtonCheckState.Unchecked

        TxtSearch.Text = String.Empty
        TxtSearch.Visible = False
        TsSearch.Checked = False

        Me.kryptonSplitContainerHorizontal.SuspendLayout()

        ' ArrowLeft marks the expanded state, so this branch collapses the panel and switches the
        ' arrow to ArrowRight further down.
        If kryptonHeaderGroupLeft.ButtonSpecs(2).Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowLeft Then

            KryptonHeaderGroup1.Visible = False
            KryptonSplitContainer1.Panel2Collapsed = True
            Me.kryptonSplitContainerHorizontal.IsSplitterFixed = True

            ' Saved here so the expand branch can put the splitter back at this width.
            _leftHeaderWidth = kryptonHeaderGroupLeft.Width

            Dim headerSize As Size = kryptonHeaderGroupLeft.PreferredSize
            ' If the preferred height is 300, both the minimum size and the splitter distance
            ' become 265. The minimum is lowered before the distance is set, so the new distance
            ' is never below it.
            Dim collapsedSize As Integer = headerSize.Height - 35
            Me.kryptonSplitContainerHorizontal.Panel1MinSize = collapsedSize
            Me.kryptonSplitContainerHorizontal.SplitterDistance = collapsedSize

            ' The header moves to the right edge and the first two buttons are hidden, leaving
            ' only the arrow button on the collapsed strip.
            kryptonHeaderGroupLeft.HeaderPositionPrimary = ComponentFactory.Krypton.Toolkit.VisualOrientation.Right
            Me.kryptonHeaderGroupLeft.ButtonSpecs(0).Visible = False
            Me.kryptonHeaderGroupLeft.ButtonSpecs(1).Visible = False

            ''Location
            kryptonHeaderGroupLeft.ButtonSpecs(2).Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
            kryptonHeaderGroupLeft.ButtonSpecs(2).Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowRight

            TsHChannels.Checked = True

        Else

            KryptonHeaderGroup1.Visible = True
            KryptonSplitContainer1.Panel2Collapsed = False
            Me.kryptonSplitContainerHorizontal.IsSplitterFixed = False
            ' Restores the 250 minimum of the expanded panel and then the width saved at collapse.
            Me.kryptonSplitContainerHorizontal.Panel1MinSize = 250
            Me.kryptonSplitContainerHorizontal.SplitterDistance = _leftHeaderWidth

            kryptonHeaderGroupLeft.HeaderPositionPrimary = ComponentFactory.Krypton.Toolkit.VisualOrientation.Top
            Me.kryptonHeaderGroupLeft.ButtonSpecs(0).Visible = True
            Me.kryptonHeaderGroupLeft.ButtonSpecs(1).Visible = True

            ''Location
            kryptonHeaderGroupLeft.ButtonSpecs(2).Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
            kryptonHeaderGroupLeft.ButtonSpecs(2).Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowLeft

            TsHChannels.Checked = False

        End If

        Me.kryptonSplitContainerHorizontal.ResumeLayout()
        Me.Refresh()

    End Sub

    Private Sub ToggleChatPanel(sender As Object, e As EventArgs) Handles TsHChat.Click, buttonSpecUpDown.Click

        Me.kryptonSplitContainerVertical.SuspendLayout()

        ' FixedPanel.None means the chat panel is open. Pinning Panel2 keeps the collapsed strip's
        ' size when the window is resized.
        If kryptonSplitContainerVertical.FixedPanel = FixedPanel.None Then

            Me.kryptonSplitContainerVertical.FixedPanel = FixedPanel.Panel2
            Me.kryptonSplitContainerVertical.IsSplitterFixed = True

            _headerHeight = kryptonHeaderGroupRightBottom.Height
            Dim headerSize As Size = kryptonHeaderGroupRightBottom.PreferredSize
            ' If the preferred height is 120, the minimum becomes 110. Setting the distance to the
            ' full height pushes the splitter as low as that minimum allows.
            Dim collapsedSize As Integer = headerSize.Height - 10

            Me.kryptonSplitContainerVertical.Panel2MinSize = collapsedSize
            Me.kryptonSplitContainerVertical.SplitterDistance = Me.kryptonSplitContainerVertical.Height

            ''Location
            kryptonHeaderGroupRightBottom.ButtonSpecs(0).Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowUp

            TsHChat.Checked = True

            Call SetupChatBrowser(Nothing)
            Call UpdateBrowserTab(Nothing)

        Else

            Me.kryptonSplitContainerVertical.FixedPanel = FixedPanel.None
            Me.kryptonSplitContainerVertical.IsSplitterFixed = False
            Me.kryptonSplitContainerVertical.Panel2MinSize = 280
            ' If the height is 800, the saved header height is 300 and the splitter width is 4,
            ' the distance becomes 496. The bottom panel then regains its earlier height.
            Me.kryptonSplitContainerVertical.SplitterDistance = Me.kryptonSplitContainerVertical.Height - _headerHeight - Me.kryptonSplitContainerVertical.SplitterWidth

            ''Location
            kryptonHeaderGroupRightBottom.ButtonSpecs(0).Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowDown

            TsHChat.Checked = False

            Call SetupChatBrowser(StringTable.aqd(12714))
            ' The chat is reloaded with the address kept in _listChatUrl.
            Call UpdateBrowserTab(_listChatUrl)

        End If

        Me.kryptonSplitContainerVertical.ResumeLayout()
        Me.Refresh()

    End Sub

#End Region

    Private Sub ToggleAlwaysOnTop(sender As Object, e As EventArgs) Handles TsAlwaysOnTop.Click, BtnPin.Click

        ' TopMost is the only state kept here. The pin glyph and the menu check just mirror it.
        If Not Me.TopMost Then

            Me.TopMost = True
            BtnPin.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.PinVertical
            Me.TsAlwaysOnTop.Checked = True

        Else

            Me.TopMost = False
            BtnPin.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.PinHorizontal
            Me.TsAlwaysOnTop.Checked = False

        End If

    End Sub

#Region " Overrides "

    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Cancelling the close and hiding the form keeps the process alive, with the tray icon
        ' left visible.
        If CloseToTray Then

            e.Cancel = True
            Me.Hide()

            SysTry.Visible = True
            SysTry.BalloonTipIcon = ToolTipIcon.Info

            ' The balloon text comes from the string table for one language and from the XML
            ' lookup for every other language.
            If SelectedLanguage = StringTable.aqd(0) Then

                SysTry.BalloonTipText = StringTable.aqd(12860)

            Else

                SysTry.BalloonTipText = CStr(ReadXmlValue(StringTable.aqd(12814)))

            End If

            SysTry.BalloonTipTitle = Application.ProductName
            ' The 200 passed here is the balloon timeout in milliseconds.
            SysTry.ShowBalloonTip(200)

        Else

            Try

                ' This is the real shutdown path: view state is applied and the chat browser is
                ' reset before the workers are stopped.
                ApplyViewState(Nothing, Nothing, Nothing)

                Call SetupChatBrowser(Nothing)
                Call UpdateBrowserTab(Nothing)

                '' Background plugins
                BgwXml.CancelAsync()
                ' CancelAsync only requests a stop, and it throws if the worker does not support
                ' cancellation. Any exception here skips the remaining steps up to the Catch.
                BgwLive.CancelAsync()
                BacUpdate.CancelAsync()
                BgwList.CancelAsync()
                BgwGetSettings.CancelAsync()

                SysTry.Visible = False
                ' Hiding and disposing the icon stops it from lingering in the notification area
                ' after exit.
                SysTry.Dispose()

                ' Every process with the table-given name is killed. If none match, the loop does
                ' nothing.
                For Each proc As Process In Process.GetProcessesByName(StringTable.aqd(12892))

                    proc.Kill()

                Next

            Catch ex As Exception

                'Ignore

            End Try

        End If

    End Sub

#End Region

End Class
