''' <summary>
''' Runs the program's forms as a user would: fresh files beside the program, a pump for the
''' message loop, and an answer for the next dialog that opens.
''' </summary>
Module UiHelpers

    Friend ReadOnly Folder As String = Application.StartupPath
    Friend ReadOnly SettingsFile As String = Path.Combine(Folder, "settings.xml")
    Friend ReadOnly FavoritesFile As String = Path.Combine(Folder, "favorites.xml")
    Friend ReadOnly Dialogs As New List(Of String)
    Friend ReadOnly Stops As New List(Of Exception)
    Private ReadOnly Watchers As New List(Of Timer)

    ''' <summary>The main window, shown afresh with no settings or favourites file left over.</summary>
    Friend Function StartMainForm() As App.MainForm
        For Each watch In Watchers
            watch.Dispose()
        Next
        Watchers.Clear()
        Dialogs.Clear()
        RemoveHandler Application.ThreadException, AddressOf RecordStop
        AddHandler Application.ThreadException, AddressOf RecordStop
        Stops.Clear()
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            form.Dispose()
        Next
        File.Delete(SettingsFile)
        File.Delete(FavoritesFile)
        Dim main As App.MainForm = App.AppGlobals.Forms.MainForm
        If main.IsDisposed Then
            App.AppGlobals.Forms.MainForm = Nothing
            main = App.AppGlobals.Forms.MainForm
        End If
        main.Show()
        Pump()
        Return main
    End Function

    ''' <summary>Where a job stops with an exception in an event handler.</summary>
    Private Sub RecordStop(sender As Object, e As Threading.ThreadExceptionEventArgs)
        Stops.Add(e.Exception)
    End Sub

    Friend Sub Pump(Optional milliseconds As Integer = 200)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Date.Now < until
    End Sub

    ''' <summary>Closes each modal window that opens from now on with the given result, noting its text.</summary>
    Friend Sub Answer(result As DialogResult)
        Dim watch As New Timer With {.Interval = 50}
        Watchers.Add(watch)
        AddHandler watch.Tick, Sub()
                                   For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If form.Modal Then
                                           Dialogs.Add(form.Text & "|" & String.Join("|", form.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                                           form.DialogResult = result
                                       End If
                                   Next
                               End Sub
        watch.Start()
    End Sub

    ''' <summary>A program of the user's own, running under the name vlc.</summary>
    Friend Function StartUserVlc() As Process
        Dim program = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString(), "vlc")
        Directory.CreateDirectory(Path.GetDirectoryName(program))
        File.Copy("/bin/sleep", program)
        Return Process.Start(program, "60")
    End Function

    Private Const Members As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance

    ''' <summary>The captions of the dialogs answered so far.</summary>
    Friend Function Captions() As String()
        Return Dialogs.Select(Function(d) d.Split("|"c)(0)).ToArray()
    End Function

    ''' <summary>A private field, or a WithEvents field through its property.</summary>
    Friend Function GetField(target As Object, name As String) As Object
        Dim field = target.GetType().GetField(name, Members)
        If field IsNot Nothing Then Return field.GetValue(target)
        Return target.GetType().GetProperty(name, Members).GetValue(target)
    End Function

    Friend Sub SetField(target As Object, name As String, value As Object)
        target.GetType().GetField(name, Members).SetValue(target, value)
    End Sub

    ''' <summary>Channels as the program's own element names read them: "name/category/mode/address".</summary>
    Friend Function ChannelNodes(ParamArray channels As String()) As XmlNodeList
        Dim doc As New XmlDocument
        Dim root = doc.AppendChild(doc.CreateElement("list"))
        For Each channel In channels
            Dim parts = channel.Split("/"c)
            Dim node = root.AppendChild(doc.CreateElement(App.StringTable.aqd(17372)))
            node.AppendChild(doc.CreateElement(App.StringTable.aqd(17400))).InnerText = parts(0)
            node.AppendChild(doc.CreateElement(App.StringTable.aqd(17414))).InnerText = parts(1)
            If parts.Length > 2 Then node.AppendChild(doc.CreateElement(App.StringTable.aqd(17476))).InnerText = parts(2)
            If parts.Length > 3 Then node.AppendChild(doc.CreateElement(App.StringTable.aqd(17454))).InnerText = String.Join("/", parts.Skip(3))
        Next
        Return doc.GetElementsByTagName(App.StringTable.aqd(17372))
    End Function

End Module

''' <summary>All test classes share the one user interface, which is closed after the last of them.</summary>
<CollectionDefinition("UI")>
Public Class UiCollection
    Implements ICollectionFixture(Of UiFixture)
End Class

Public Class UiFixture
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            form.Dispose()
        Next
        ' Finalizers run now, while the display is still open.
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub
End Class
