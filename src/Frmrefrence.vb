''' <summary>
''' Referred (better) words of the centre for the word selected in the editor's story
''' (tbl_uni_referredword: word -> referredword, the list frmrightwrd maintains); Replace puts the
''' chosen one in place of the selection.
''' </summary>
Public Class Frmrefrence

    ' Filled when the form opens, and again on each activation: the editor's context menu shows
    ' the default instance again for every word.
    Private Sub FillList(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load, Me.Activated
        ListBox1.Items.Clear()
        txtword.Text = ""
        If edit Is Nothing OrElse edit.IsDisposed Then Exit Sub
        txtword.Font = edit.txtstory.Font
        ListBox1.Font = edit.txtstory.Font
        txtword.Text = Trim(edit.txtstory.SelectedText)
        If txtword.Text = "" Then Exit Sub
        Dim ds As DataSet = conn.getqueryresult("select referredword from tbl_uni_referredword where word=@p0 and centercode=@p1", txtword.Text, CenterCode)
        For Each dr As DataRow In ds.Tables(0).Rows
            ListBox1.Items.Add(dr(0).ToString)
        Next
        If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
    End Sub

    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        If ListBox1.SelectedIndex < 0 Or edit Is Nothing Then Exit Sub
        If edit.txtstory.SelectedText <> "" Then edit.txtstory.SelectedText = ListBox1.Text
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
