''' <summary>
''' My under the name the code also calls it by: the forms' default instances and the computer.
''' </summary>
Friend Module AppGlobals

    Friend ReadOnly Property Forms As My.MyProject.MyForms
        Get
            Return My.Forms
        End Get
    End Property

    Friend ReadOnly Property Computer As My.MyComputer
        Get
            Return My.Computer
        End Get
    End Property

End Module
