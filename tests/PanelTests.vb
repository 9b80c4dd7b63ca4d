Imports ComponentFactory.Krypton.Toolkit

''' <summary>
''' Checks that the channel, chat and live panels collapse and reopen from the menu and from their
''' header arrows. Also checks that the chat window and the always-on-top pins follow the menu.
''' State is read from the Krypton header groups and split containers held in private fields.
''' </summary>
<Collection("UI")>
Public Class PanelTests

    <Fact>
    Public Sub ChannelsPanelHidesFromViewAndShowsFromItsArrow()
        Dim main = StartMainForm()
        Dim left As KryptonHeaderGroup = GetField(main, "kryptonHeaderGroupLeft")
        ' Hiding the channels turns the header to the right side, points the arrow at
        ' ButtonSpecs(2) right and hides the button at index 0; the arrow undoes all three and
        ' unchecks the menu item.
        main.TsHChannels.PerformClick()
        Assert.Equal(VisualOrientation.Right, left.HeaderPositionPrimary)
        Assert.Equal(PaletteButtonSpecStyle.ArrowRight, left.ButtonSpecs(2).Type)
        Assert.False(left.ButtonSpecs(0).Visible)
        Assert.True(main.TsHChannels.Checked)
        left.ButtonSpecs(2).PerformClick()
        Assert.Equal(VisualOrientation.Top, left.HeaderPositionPrimary)
        Assert.Equal(PaletteButtonSpecStyle.ArrowLeft, left.ButtonSpecs(2).Type)
        Assert.True(left.ButtonSpecs(0).Visible)
        Assert.False(main.TsHChannels.Checked)
    End Sub

    <Fact>
    Public Sub ChatPanelCollapsesFromViewAndOpensFromItsArrow()
        Dim main = StartMainForm()
        Dim split As KryptonSplitContainer = GetField(main, "kryptonSplitContainerVertical")
        Dim bottom As KryptonHeaderGroup = GetField(main, "kryptonHeaderGroupRightBottom")
        Dim openHeight = bottom.Height
        ' Collapsing fixes Panel2 and shrinks the chat header; after reopening from the arrow, a
        ' Pump is needed before the header is back to its original height.
        main.TsHChat.PerformClick()
        Assert.Equal(FixedPanel.Panel2, split.FixedPanel)
        Assert.Equal(PaletteButtonSpecStyle.ArrowUp, bottom.ButtonSpecs(0).Type)
        Assert.True(bottom.Height < openHeight)
        bottom.ButtonSpecs(0).PerformClick()
        Pump()
        Assert.Equal(FixedPanel.None, split.FixedPanel)
        Assert.Equal(openHeight, bottom.Height)
        Assert.False(main.TsHChat.Checked)
    End Sub

    <Fact>
    Public Sub LivePanelCollapsesAndExpandsFromItsArrow()
        Dim main = StartMainForm()
        Dim arrow As ButtonSpecHeaderGroup = GetField(main, "ButtonSpecHeaderGroup3")
        ' The same arrow toggles: up while collapsed with Panel2 fixed, down while open.
        arrow.PerformClick()
        Assert.Equal(FixedPanel.Panel2, main.KryptonSplitContainer1.FixedPanel)
        Assert.Equal(PaletteButtonSpecStyle.ArrowUp, arrow.Type)
        arrow.PerformClick()
        Assert.Equal(FixedPanel.None, main.KryptonSplitContainer1.FixedPanel)
        Assert.Equal(PaletteButtonSpecStyle.ArrowDown, arrow.Type)
    End Sub

    <Fact>
    Public Sub ChatOpensInItsOwnWindowWithItsPin()
        Dim main = StartMainForm()
        main.TsChatNewWindows.PerformClick()
        Pump()
        Dim chat = App.AppGlobals.Forms.FrmChat
        Assert.True(chat.Visible)
        Assert.True(main.TsHChat.Checked)
        Assert.Equal(1, chat.TabControl1.TabPages.Count)
        ' A second click does not add a second chat tab.
        main.TsChatNewWindows.PerformClick()
        Assert.Equal(1, chat.TabControl1.TabPages.Count)
        chat.BtnPin.PerformClick()
        Assert.True(chat.TopMost)
        Assert.Equal(PaletteButtonSpecStyle.PinVertical, chat.BtnPin.Type)
        chat.Close()
    End Sub

    <Fact>
    Public Sub AlwaysOnTopFollowsTheMenuAndTheCaptionPin()
        Dim main = StartMainForm()
        ' The menu item and the caption pin both set TopMost and keep each other in step.
        main.TsAlwaysOnTop.PerformClick()
        Assert.True(main.TopMost)
        Assert.Equal(PaletteButtonSpecStyle.PinVertical, main.BtnPin.Type)
        main.BtnPin.PerformClick()
        Assert.False(main.TopMost)
        Assert.False(main.TsAlwaysOnTop.Checked)
    End Sub

End Class
