Module modvb6function
    Function RightVB(ByVal str1 As String, ByVal ilenth As Integer) As String
        Try
            ' "abcdef" with 2 starts at 4, giving "ef"; counts above the length give the whole string.
            RightVB = str1.Substring(str1.Length - Math.Min(ilenth, str1.Length), Math.Min(ilenth, str1.Length))

        Catch ex As Exception
            ' Nothing or negative counts also end here as "".
            RightVB = ""
        End Try
    End Function

    Function LeftVB(ByVal str1 As String, ByVal ilenth As Integer) As String
        Try

            LeftVB = str1.Substring(0, Math.Min(ilenth, str1.Length))
        Catch ex As Exception
            LeftVB = ""
        End Try
    End Function

End Module
