''' <summary>
''' Checks that starting the main window with no leftover files writes six default settings in
''' order, creates the lang folder beside the program, leaves TsTry checked, and records exactly one
''' settings-property exception.
''' </summary>
<Collection("UI")>
Public Class StartTests

    <Fact>
    Public Sub StartWritesTheDefaultSettingsAndMakesTheLanguageFolder()
        ' Removing the folder first means the later existence check proves that startup created
        ' it.
        If Directory.Exists(Path.Combine(Folder, "lang")) Then Directory.Delete(Path.Combine(Folder, "lang"), True)
        Dim main = StartMainForm()
        Dim settings As New XmlDocument
        settings.Load(SettingsFile)
        ' Takes the inner text of each child of the root's first child, in document order, so the
        ' comparison also checks their order.
        Dim values = settings.DocumentElement.FirstChild.ChildNodes.Cast(Of XmlNode).Select(Function(n) n.InnerText).ToArray()
        Assert.Equal({App.StringTable.aqd(0), "", App.StringTable.aqd(9834), "True", "True", "True"}, values)
        Assert.True(Directory.Exists(Path.Combine(Folder, "lang")))
        Assert.True(main.TsTry.Checked)
        ' Single fails unless exactly one exception reached the thread-exception handler during
        ' startup.
        Dim stopped = Assert.IsType(Of Configuration.SettingsPropertyNotFoundException)(Stops.Single())
        Assert.Equal(App.StringTable.aqd(24166), stopped.Message)
    End Sub

End Class
