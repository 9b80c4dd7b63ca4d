Friend Module Constants

    ''' <summary>
    ''' A list entry's title, category and link, in that order.
    ''' </summary>
    Friend Class TextValues
        Public FirstValue As String
        Public SecondValue As String
        Public ThirdValue As String

        Friend Sub New(firstValue As String, secondValue As String, thirdValue As String)
            Me.FirstValue = firstValue
            Me.SecondValue = secondValue
            Me.ThirdValue = thirdValue
        End Sub
    End Class

End Module
