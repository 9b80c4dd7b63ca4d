Namespace My

    ''' <summary>The application framework starts the program with MainForm as its main form.</summary>
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            ' An exception in an event handler is shown in the exception dialog and the program goes
            ' on, as Windows Forms does on Windows; Mono would otherwise end the program there.
            AddHandler Global.System.Windows.Forms.Application.ThreadException,
                Sub(sender, e)
                    Using dialog As New Global.System.Windows.Forms.ThreadExceptionDialog(e.Exception)
                        If dialog.ShowDialog() = Global.System.Windows.Forms.DialogResult.Abort Then Global.System.Windows.Forms.Application.Exit()
                    End Using
                End Sub
            Me.MainForm = Global.App.MainForm
        End Sub

    End Class

End Namespace
