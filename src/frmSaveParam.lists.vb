Partial Friend Class frmSaveParam

    ''' <summary>
    ''' The "name,code;" list FormLoad fills the category and centre boxes from (the layout of the
    ''' Writer's STY header, as in frmtestvb.cmdexit), read from the two columns of sql.
    ''' </summary>
    Private Function NameCodeList(ByVal sql As String) As String
        Dim list As String = ""
        For Each r As DataRow In conn.getqueryresult(sql).Tables(0).Rows
            list = list & r(0).ToString & "," & r(1).ToString & ";"
        Next
        Return list
    End Function
End Class
