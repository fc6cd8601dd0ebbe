' Reads one value from the XML caches the login writes (desks.xml, allemployee.xml, language.xml).
Public Class clsReadXML

    ' valueColumn of the row whose keyColumn equals keyValue, or "" (column names in any case).
    Public Function readXML(ByVal xmlFile As String, ByVal keyColumn As String, ByVal valueColumn As String, ByVal keyValue As String) As String
        Try
            Dim ds As New DataSet
            ds.ReadXml(xmlFile)
            If ds.Tables.Count = 0 Then Return ""
            Dim t As DataTable = ds.Tables(0)
            If Not t.Columns.Contains(keyColumn) OrElse Not t.Columns.Contains(valueColumn) Then Return ""
            For Each r As DataRow In t.Rows
                If r(keyColumn).ToString() = keyValue Then Return r(valueColumn).ToString()
            Next
        Catch ex As Exception
            getfunction.createLogFile("clsReadXML_readXML :" & ex.Message)
        End Try
        Return ""
    End Function

End Class
