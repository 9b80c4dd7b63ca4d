''' <summary>
''' Drives the password, address, list-loading and settings dialogs through their buttons, then
''' checks the message boxes they raise, what they hand back to the main form and what they write to
''' the settings file. Answer is called before a click that raises a message box. Captions
''' afterwards is compared with the expected captions in the order they appeared.
''' </summary>
<Collection("UI")>
Public Class DialogTests

    <Fact>
    Public Sub PasswordDialogRefusesEmptyAndWrongAndClosesOnTheRightPassword()
        Dim main = StartMainForm()
        main.PasswordAccepted = False
        Dim pass = App.AppGlobals.Forms.FrmLstPass
        pass.ExpectedPassword = "secret"
        pass.Show()
        ' The first click has an empty box and the second a wrong password, so two captions are
        ' expected: the product name for the empty one and the aqd(5526) text for the wrong one.
        Answer(DialogResult.OK)
        pass.BtnOK.PerformClick()
        pass.TxtPassword.Text = "wrong"
        pass.BtnOK.PerformClick()
        Pump()
        Assert.Equal({Application.ProductName, App.StringTable.aqd(5526)}, Captions())
        Assert.Equal("", pass.TxtPassword.Text)
        Assert.True(pass.Visible)
        Assert.False(main.PasswordAccepted)
        ' Surrounding spaces are expected to be ignored, so " secret " matches ExpectedPassword
        ' and the dialog closes.
        pass.TxtPassword.Text = " secret "
        pass.BtnOK.PerformClick()
        Assert.True(main.PasswordAccepted)
        Assert.False(pass.Visible)
    End Sub

    <Fact>
    Public Sub PasswordDialogCancelLeavesTheListLocked()
        Dim main = StartMainForm()
        main.PasswordAccepted = False
        Dim pass = App.AppGlobals.Forms.FrmLstPass
        pass.Show()
        pass.BtnCancel.PerformClick()
        Assert.False(pass.Visible)
        Assert.False(main.PasswordAccepted)
    End Sub

    <Fact>
    Public Sub AddressDialogRefusesAnAddressWithoutAKnownPrefixAndCancels()
        Dim main = StartMainForm()
        Dim url = App.AppGlobals.Forms.FrmUrl
        url.Show()
        Answer(DialogResult.OK)
        ' The address has no scheme in front of it, so it is refused with one product-name
        ' message, the dialog stays open and ListUrl stays Nothing.
        url.TxtURL.Text = "127.0.0.1/list"
        url.BtnOK.PerformClick()
        Pump()
        Assert.Equal({Application.ProductName}, Captions())
        Assert.True(url.Visible)
        Assert.Null(main.ListUrl)
        url.BtnCancel.PerformClick()
        Assert.Equal(DialogResult.Cancel, url.DialogResult)
        Assert.False(url.Visible)
    End Sub

    <Fact>
    Public Sub AListThatCannotBeFetchedIsReportedAndThePreviousOneIsNotShownAgain()
        Dim main = StartMainForm()
        main.SelectedLanguage = "en"
        ' Seeds the private list document with a channel in category News, so the test can check
        ' that this earlier list is not put back into the combo when the fetch fails.
        CType(GetField(main, "_channelXml"), XmlDocument).LoadXml("<list><reference><password><p1>Null</p1></password><ref><r1>Null</r1></ref></reference>" &
            "<type><p2>Old</p2></type><channel><description>Nine</description><name>News</name></channel></list>")
        main.ListUrl = "http://127.0.0.1:1/list"
        Answer(DialogResult.OK)
        main.ProgLoad.Visible = True
        main.BgwList.RunWorkerAsync()
        ' Pumping while the worker is busy lets its completion handler run on the UI thread; the
        ' last Pump clears whatever is still queued.
        Do While main.BgwList.IsBusy
            Pump(50)
        Loop
        Pump()
        Assert.Equal({Application.ProductName}, Captions())
        Assert.DoesNotContain("News", main.ComboCategories.Items.Cast(Of String))
        Assert.False(main.ProgLoad.Visible)
    End Sub

    <Fact>
    Public Sub FirstStartChoicesAreSavedWhenApplied()
        Dim main = StartMainForm()
        ' The Finally block deletes this file so later tests see only Default in the language
        ' combo.
        Dim language = Path.Combine(Folder, "lang", "Deutsch.xml")
        File.WriteAllText(language, "<language />")
        Try
            Dim settings = App.AppGlobals.Forms.FrmSettings
            settings.Show()
            Assert.Equal({"Default", "Deutsch"}, settings.ComboLang.Items.Cast(Of String))
            settings.ComboLang.SelectedIndex = 1
            Answer(DialogResult.OK)
            CType(GetField(settings, "RadioCcolor"), RadioButton).PerformClick()
            CType(GetField(settings, "ChkLoadChannels"), CheckBox).Checked = False
            CType(GetField(settings, "ChkSysTry"), CheckBox).Checked = False
            ' The save click is expected to throw, yet the settings file has already been written
            ' by then, as the next lines check.
            Assert.Throws(Of Configuration.SettingsPropertyNotFoundException)(Sub() settings.BtnSave.PerformClick())
            Dim saved As New XmlDocument
            saved.Load(SettingsFile)
            Dim values = saved.DocumentElement.FirstChild.ChildNodes.Cast(Of XmlNode).Select(Function(n) n.InnerText).ToArray()
            ' Values are stored by position: language name, path of its file, colour as an ARGB
            ' integer, load channels, load chat and the tray option.
            Assert.Equal({"Deutsch", language, Color.Black.ToArgb().ToString(), "False", CType(GetField(settings, "ChkLoadChat"), CheckBox).Checked.ToString(), "False"}, values)
        Finally
            File.Delete(language)
        End Try
    End Sub

End Class
