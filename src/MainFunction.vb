Public Class MainFunction

    ' Row limit written after a sub-query that must give one row (MySQL form).
    Public Shared Function top2() As String
        Return " limit 1"
    End Function

End Class
