''' <summary>
''' Stand-in for the program's hidden string table. The strings stay hidden: each call answers
''' with a placeholder made of "S" and the number asked for, and a job that needs the real text
''' stops where it reads one.
''' </summary>
Friend Module StringTable

    Friend Function aqd(number As Integer) As String
        Return "S" & number
    End Function

    Friend Function GetString(number As Integer) As String
        Return aqd(number)
    End Function

End Module
