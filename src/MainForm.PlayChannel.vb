' Starts playback of a named channel, taken from either the category list or the channel list, and
' sends it to one of two places: the separate player window (FrmNewWindows) or the embedded view
' through ApplyViewState. LaunchWindow first kills processes with a given name and clears the
' embedded view. It then copies the matching XML element's fields into a four-slot array, and the
' type in the third slot picks the playback branch. A type that matches none of the listed values
' starts a hidden helper process tagged with a random suffix from GetRandomSuffixNumber, and the
' player is pointed at an address built from that same suffix. PlayerWindowShown is shared state
' that decides whether the separate window is shown for the first time or is asked to switch
' streams.
Imports System.Xml
Imports System.Runtime.InteropServices
Imports System.Text
Imports ComponentFactory.Krypton.Toolkit

Partial Friend Class MainForm
    Inherits KryptonForm

    ''' <summary>
    ''' channelName is compared with the InnerText of the child that each element names by the same
    ''' string-table entry. fromCategory chooses _categoryNodes over _channelNodes as the list to
    ''' search. The loops never exit early, so if several elements share a name, the values of the
    ''' last one win.
    ''' </summary>
    Friend Sub LaunchWindow(ByVal channelName As String, ByVal fromCategory As Boolean)
        Dim proc As Process
        Dim channelElement, categoryElement As XmlElement
        ' Every running process whose name matches this string-table entry is killed before the
        ' channel is looked up. Kill is called on each one without waiting for it to exit.
        Dim processes = System.Diagnostics.Process.GetProcessesByName(StringTable.GetString(12892))
        For Each proc In processes
            proc.Kill()
        Next
        ' Passing Nothing for all three arguments resets the embedded view before a new source is
        ' picked. The branches below call it again with real values when the separate window is
        ' not in use.
        ApplyViewState(Nothing, Nothing, Nothing)
        ' Slot 0 holds the name, slot 1 the address that becomes the stream URL, slot 2 the type
        ' that selects the branch below, and slot 3 an optional extra value.
        Dim channelInfo(3) As String

        If fromCategory Then
            For Each categoryElement In _categoryNodes
                If categoryElement(StringTable.GetString(17400)).InnerText = channelName Then
                    channelInfo(0) = categoryElement(StringTable.GetString(17400)).InnerText
                    channelInfo(1) = categoryElement(StringTable.GetString(17454)).InnerText ' IP Adresi
                    channelInfo(2) = categoryElement(StringTable.GetString(17476)).InnerText
                    ' The XmlElement indexer returns Nothing when no child has that name, so this
                    ' test leaves slot 3 at Nothing for elements without the optional child.
                    If Not categoryElement(StringTable.GetString(17492)) Is Nothing Then
                        channelInfo(3) = categoryElement(StringTable.GetString(17492)).InnerText
                    End If
                End If
            Next
        Else
            For Each channelElement In _channelNodes
                If channelElement(StringTable.GetString(17400)).InnerText = channelName Then
                    channelInfo(0) = channelElement(StringTable.GetString(17400)).InnerText
                    channelInfo(1) = channelElement(StringTable.GetString(17454)).InnerText ' IP Adresi
                    channelInfo(2) = channelElement(StringTable.GetString(17476)).InnerText
                    If Not channelElement(StringTable.GetString(17492)) Is Nothing Then
                        channelInfo(3) = channelElement(StringTable.GetString(17492)).InnerText
                    End If
                End If
            Next channelElement
        End If

        ' If the separate window is already up, PlayStream is first called on it with three
        ' Nothing arguments, mirroring the ApplyViewState reset above, before any branch hands it
        ' a new stream.
        If PlayerWindowShown = True Then
            AppGlobals.Forms.FrmNewWindows.PlayStream(Nothing, Nothing, Nothing)
        End If

        ' Every branch follows one pattern. With TsPlayerNewWindows checked, it sets the title,
        ' source mode and URL on the separate window, then either calls PlayStream (window already
        ' shown) or shows the window. Otherwise it feeds the embedded view through ApplyViewState
        ' and enables the four header buttons. Only the source mode and the third argument differ
        ' between branches.
        If channelInfo(2).ToString() = StringTable.GetString(17510) Then
            If TsPlayerNewWindows.Checked Then
                AppGlobals.Forms.FrmNewWindows.Text = channelName
                AppGlobals.Forms.FrmNewWindows.SourceMode = StringTable.GetString(17516)
                AppGlobals.Forms.FrmNewWindows.StreamUrl = channelInfo(1)
                ' On first display the window is only shown and PlayStream is not called, so the
                ' SourceMode and StreamUrl set just above are all it receives.
                If PlayerWindowShown = True Then
                    AppGlobals.Forms.FrmNewWindows.PlayStream(StringTable.GetString(17516), channelInfo(1), Nothing)
                    AppGlobals.Forms.FrmNewWindows.Focus()
                Else
                    AppGlobals.Forms.FrmNewWindows.Show()
                    AppGlobals.Forms.FrmNewWindows.Focus()
                End If
                ' This is set after either path, so the next launch calls PlayStream instead of
                ' showing the window again.
                PlayerWindowShown = True
            Else
                ApplyViewState(StringTable.GetString(17516), channelInfo(1), Nothing)
                kryptonHeaderGroupRightTop.ValuesPrimary.Heading = channelName
                kryptonHeaderGroupRightTop.ButtonSpecs(0).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(1).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(2).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(3).Enabled = ButtonEnabled.True
            End If
        ElseIf channelInfo(2).ToString() = StringTable.GetString(17526) Then
            ' This type and the two that follow all use the same source-mode entry, 17532, so they
            ' differ from one another only in the optional third argument.
            If TsPlayerNewWindows.Checked Then
                AppGlobals.Forms.FrmNewWindows.Text = channelName
                AppGlobals.Forms.FrmNewWindows.SourceMode = StringTable.GetString(17532)
                AppGlobals.Forms.FrmNewWindows.StreamUrl = channelInfo(1)
                If PlayerWindowShown = True Then
                    AppGlobals.Forms.FrmNewWindows.PlayStream(StringTable.GetString(17532), channelInfo(1), Nothing)
                    AppGlobals.Forms.FrmNewWindows.Focus()
                Else
                    AppGlobals.Forms.FrmNewWindows.Show()
                    AppGlobals.Forms.FrmNewWindows.Focus()
                End If
                PlayerWindowShown = True
            Else
                ApplyViewState(StringTable.GetString(17532), channelInfo(1), Nothing)
                kryptonHeaderGroupRightTop.ValuesPrimary.Heading = channelName
                kryptonHeaderGroupRightTop.ButtonSpecs(0).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(1).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(2).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(3).Enabled = ButtonEnabled.True
            End If
        ElseIf channelInfo(2).ToString() = StringTable.GetString(17544) Then
            If TsPlayerNewWindows.Checked Then
                AppGlobals.Forms.FrmNewWindows.Text = channelName
                AppGlobals.Forms.FrmNewWindows.SourceMode = StringTable.GetString(17550)
                AppGlobals.Forms.FrmNewWindows.StreamUrl = channelInfo(1)
                If PlayerWindowShown = True Then
                    AppGlobals.Forms.FrmNewWindows.PlayStream(StringTable.GetString(17550), channelInfo(1), Nothing)
                    AppGlobals.Forms.FrmNewWindows.Focus()
                Else
                    AppGlobals.Forms.FrmNewWindows.Show()
                    AppGlobals.Forms.FrmNewWindows.Focus()
                End If
                PlayerWindowShown = True
            Else
                ApplyViewState(StringTable.GetString(17550), channelInfo(1), Nothing)
                kryptonHeaderGroupRightTop.ValuesPrimary.Heading = channelName
                kryptonHeaderGroupRightTop.ButtonSpecs(0).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(1).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(2).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(3).Enabled = ButtonEnabled.True
            End If
        ElseIf channelInfo(2).ToString() = StringTable.GetString(17560) Then
            If TsPlayerNewWindows.Checked Then
                AppGlobals.Forms.FrmNewWindows.Text = channelName
                AppGlobals.Forms.FrmNewWindows.SourceMode = StringTable.GetString(17532)
                AppGlobals.Forms.FrmNewWindows.StreamUrl = channelInfo(1)
                If PlayerWindowShown = True Then
                    AppGlobals.Forms.FrmNewWindows.PlayStream(StringTable.GetString(17532), channelInfo(1), Nothing)
                    AppGlobals.Forms.FrmNewWindows.Focus()
                Else
                    AppGlobals.Forms.FrmNewWindows.Show()
                    AppGlobals.Forms.FrmNewWindows.Focus()
                End If
                PlayerWindowShown = True
            Else
                ApplyViewState(StringTable.GetString(17532), channelInfo(1), Nothing)
                kryptonHeaderGroupRightTop.ValuesPrimary.Heading = channelName
                kryptonHeaderGroupRightTop.ButtonSpecs(0).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(1).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(2).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(3).Enabled = ButtonEnabled.True
            End If
        ElseIf channelInfo(2).ToString() = StringTable.GetString(17566) Then
            If TsPlayerNewWindows.Checked Then
                AppGlobals.Forms.FrmNewWindows.Text = channelName
                AppGlobals.Forms.FrmNewWindows.SourceMode = StringTable.GetString(17532)
                AppGlobals.Forms.FrmNewWindows.StreamUrl = channelInfo(1)
                If PlayerWindowShown = True Then
                    ' Only this type forwards slot 3. For every other type, an optional extra
                    ' child in the XML has no effect on playback.
                    AppGlobals.Forms.FrmNewWindows.PlayStream(StringTable.GetString(17532), channelInfo(1), channelInfo(3))
                    AppGlobals.Forms.FrmNewWindows.Focus()
                Else
                    AppGlobals.Forms.FrmNewWindows.Show()
                    AppGlobals.Forms.FrmNewWindows.Focus()
                End If
                PlayerWindowShown = True
            Else
                ApplyViewState(StringTable.GetString(17532), channelInfo(1), channelInfo(3))
                kryptonHeaderGroupRightTop.ValuesPrimary.Heading = channelName
                kryptonHeaderGroupRightTop.ButtonSpecs(0).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(1).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(2).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(3).Enabled = ButtonEnabled.True
            End If
        Else
            ' This must run before the arguments and stream address are built, because both read
            ' _randomSuffix from it.
            GetRandomSuffixNumber()
            ' CreateNoWindow and the hidden window style only take effect with shell execution
            ' turned off, so this line is what keeps the helper running without a visible console.
            _launcherProcess.StartInfo.UseShellExecute = False
            _launcherProcess.StartInfo.CreateNoWindow = True
            _launcherProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            _launcherProcess.StartInfo.FileName = StringTable.GetString(17572)
            ' Double quotes are stripped from the address before it is embedded between the fixed
            ' argument pieces. The suffix goes at the end, so with suffix 1534 the argument string
            ' ends in the second fixed piece followed by 1534.
            _launcherProcess.StartInfo.Arguments = StringTable.GetString(17600) & channelInfo(1).Replace("""", "") & StringTable.GetString(17610) & _randomSuffix
            _launcherProcess.Start()
            ' The process id of the helper just started is appended to FrmNewWindows.HelperIds, so
            ' the helper can be found again by id after this method returns.
            FrmNewWindows.HelperIds.Add(_launcherProcess.Id)
            If TsPlayerNewWindows.Checked Then
                AppGlobals.Forms.FrmNewWindows.Text = channelName
                AppGlobals.Forms.FrmNewWindows.SourceMode = StringTable.GetString(17516)
                ' The player is pointed at a fixed prefix plus the same suffix the helper
                ' received; with suffix 1534 that is the prefix followed by 1534. Unlike the
                ' address branches, slot 1 is not used as the URL here, and the source mode is the
                ' same one the first branch uses.
                AppGlobals.Forms.FrmNewWindows.StreamUrl = StringTable.GetString(17622) & _randomSuffix
                If PlayerWindowShown = True Then
                    AppGlobals.Forms.FrmNewWindows.PlayStream(StringTable.GetString(17516), StringTable.GetString(17622) & _randomSuffix, Nothing)
                    AppGlobals.Forms.FrmNewWindows.Focus()
                Else
                    AppGlobals.Forms.FrmNewWindows.Show()
                    AppGlobals.Forms.FrmNewWindows.Focus()
                End If
                PlayerWindowShown = True
            Else
                ApplyViewState(StringTable.GetString(17516), StringTable.GetString(17622) & _randomSuffix, Nothing)
                kryptonHeaderGroupRightTop.ValuesPrimary.Heading = channelName
                kryptonHeaderGroupRightTop.ButtonSpecs(0).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(1).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(2).Enabled = ButtonEnabled.True
                kryptonHeaderGroupRightTop.ButtonSpecs(3).Enabled = ButtonEnabled.True
            End If
        End If

        ' This runs for every category, so FavoriteNames must be set before the first launch.
        If FavoriteNames.Contains(channelName) Then
            ' The favourite toggle is synced on every path through the method, so it reflects
            ' whether the channel now playing is already in FavoriteNames.
            BtnFavAdd.Checked = ButtonCheckState.Checked
        Else
            BtnFavAdd.Checked = ButtonCheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Picks a number from 1000 to 1999, since the upper bound is exclusive, and stores it as text
    ''' in _randomSuffix. For example 1534 becomes "1534", and it is converted back to Integer on
    ''' return.
    ''' </summary>
    Public Function GetRandomSuffixNumber() As Integer
        Randomize()
        Dim rnd = New Random()

        _randomSuffix = rnd.Next(1000, 2000)

        ' The launcher branch ignores this return value and reads _randomSuffix directly, so the
        ' field assignment above is what that branch depends on.
        Return _randomSuffix
    End Function
End Class
