''' <summary>
''' Suggestions for the word selected in the editor's story: dictionary words (tbl_word) that
''' begin like it, as frmspellcheck.suggestions matches on shortened forms of the word. Replace
''' puts the chosen one in place of the selection.
''' </summary>
Public Class Frmsynonyms

    ' Filled when the form opens, and again on each activation, because the editor shows the
    ' default instance for every word.
    Private Sub FillList(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load, Me.Activated
        ListBox1.Items.Clear()
        txtword.Text = ""
        If edit Is Nothing OrElse edit.IsDisposed Then Exit Sub
        txtword.Font = edit.txtstory.Font
        ListBox1.Font = edit.txtstory.Font
        txtword.Text = Trim(edit.txtstory.SelectedText)
        If txtword.Text = "" Then Exit Sub
        ' "abcde" is looked up as "abcd%"; words of two characters or fewer as themselves.
        Dim stem As String = txtword.Text
        If Len(stem) > 2 Then stem = Strings.Left(stem, Len(stem) - 1)
        Dim ds As DataSet = conn.getqueryresult("select distinct word from tbl_word where word like @p0 and word<>@p1 order by word limit 50", stem & "%", txtword.Text)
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
