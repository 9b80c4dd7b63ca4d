Partial Class MainForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    ''' <summary>
    ''' Private, unlike the other fields, so only code inside MainForm can reach this header group.
    ''' </summary>
    Private WithEvents kryptonHeaderGroupLeft As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
End Class
