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

    ''' <summary>
    ''' The sub-categories lstCategory_SelectedIndexChanged shows: one "^"-separated group per
    ''' category, in the order of lstCategory (FormLoad's list), each "name,code;name,code".
    ''' </summary>
    Private Function SubCategoryGroups() As String
        Dim groups As New List(Of String)
        For Each r As DataRow In conn.getqueryresult("select group_concat(concat(s.description, ',', s.subcategorycode) order by s.description separator ';') from category c left join subcategory s on s.categorycode = c.categorycode group by c.categorycode, c.description order by c.description").Tables(0).Rows
            groups.Add(r(0).ToString)
        Next
        Return String.Join("^", groups)
    End Function

    ''' <summary>
    ''' The pages checked in the page list (ListView1) for the Writer's Submit: "edition~page~priority;"
    ''' for each, from the row key "edition~page~title" and the priority column.
    ''' </summary>
    Private Function CheckedPages() As String
        Dim pages As String = ""
        For Each it As ListViewItem In ListView1.CheckedItems
            Dim f() As String = Split(it.Name, "~")
            pages = pages & f(0) & "~" & f(1) & "~" & it.SubItems(2).Text & ";"
        Next
        Return pages
    End Function

    ' VB6's ItemClick of the page list: a click on a row.
    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        Dim it As ListViewItem = ListView1.GetItemAt(e.X, e.Y)
        If it IsNot Nothing Then ListView1_ItemClick(it)
    End Sub

    ''' <summary>
    ''' This dialog ends by hiding (FormClosing and Save hide it). Mono gives the windows that
    ''' ShowDialog disabled back only in OnFormClosed, so it is run when the dialog is hidden.
    ''' </summary>
    Private Sub frmSaveParam_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible AndAlso Modal Then OnFormClosed(New FormClosedEventArgs(CloseReason.None))
    End Sub
End Class
