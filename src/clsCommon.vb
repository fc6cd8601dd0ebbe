Public Class clsCommon

    ' Word count saved for a story, or "" when it has none.
    Public Function getWordCount(ByVal storycode As String) As String
        Dim ds As DataSet = conn.getqueryresult("select wordcount from wordcount where storycode=@p0", storycode)
        If ds.Tables(0).Rows.Count = 0 Then Return ""
        Return ds.Tables(0).Rows(0)(0).ToString()
    End Function

End Class
