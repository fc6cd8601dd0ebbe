''' <summary>
''' New SQL of the login and the small forms, with its values passed as parameters @p0, @p1 ...
''' through conn (given SQL keeps its own strings).
''' </summary>
Friend Module ParamSql

    ''' <summary>Runs a select and returns its rows as Tables(0).</summary>
    Friend Function GetRows(ByVal sql As String, ByVal ParamArray values() As Object) As DataSet
        Return conn.getqueryresult(sql, values)
    End Function

    ''' <summary>Runs an insert, update or delete.</summary>
    Friend Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        conn.getqueryresult(sql, values)
    End Sub

End Module
