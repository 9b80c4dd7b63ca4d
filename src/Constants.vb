Friend Module Constants

    ''' <summary>
    ''' Each instance's three fields stay Nothing until a caller assigns them.
    ''' </summary>
    Friend Class TextValues
        Public FirstValue As String
        Public SecondValue As String
        Public ThirdValue As String
    End Class

End Module
