''' <summary>
''' Find (Tag "S") and Find/Replace (Tag "R") in the story of the editor that opened it: the
''' editors set the global edit (or edittv for the TV editor) before showing this form.
''' </summary>
Public Class frmReplace

    ' The story box of the editor that opened the form: the TV editor's when it is the active
    ' editor window (both editors may be open), else the story editor's.
    Private Function target() As RichTextBox
        If edittv IsNot Nothing AndAlso Not edittv.IsDisposed AndAlso MDIEDITOR.ActiveMdiChild Is edittv Then Return edittv.txtstory
        If edit IsNot Nothing AndAlso Not edit.IsDisposed Then Return edit.txtstory
        If edittv IsNot Nothing AndAlso Not edittv.IsDisposed Then Return edittv.txtstory
        Return Nothing
    End Function

    ' The Tag is set before every Show, so the mode is read on each activation.
    Private Sub frmReplace_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load, Me.Activated
        Dim replacing As Boolean = (CStr(Me.Tag) = "R")
        lblReplace.Visible = replacing
        txtReplace.Visible = replacing
        btnReplace.Visible = replacing
        btnReplaceAll.Visible = replacing
        Me.Text = If(replacing, "Replace", "Find")
    End Sub

    Private Function options() As RichTextBoxFinds
        Dim opt As RichTextBoxFinds = RichTextBoxFinds.None
        If chkWholeWord.Checked Then opt = opt Or RichTextBoxFinds.WholeWord
        If chkMatchCase.Checked Then opt = opt Or RichTextBoxFinds.MatchCase
        Return opt
    End Function

    ''' <summary>
    ''' Selects the next match after the current selection; False when there is none.
    ''' </summary>
    Private Function findnext() As Boolean
        Dim rtb As RichTextBox = target()
        If rtb Is Nothing Or txtFind.Text = "" Then Return False
        Dim start As Integer = rtb.SelectionStart + rtb.SelectionLength
        If start >= rtb.TextLength Then start = 0
        Dim pos As Integer = rtb.Find(txtFind.Text, start, options())
        If pos < 0 And start > 0 Then pos = rtb.Find(txtFind.Text, 0, options())
        If pos < 0 Then Return False
        rtb.Select(pos, txtFind.Text.Length)
        rtb.Focus()
        Return True
    End Function

    Private Sub btnFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindNext.Click
        If Not findnext() Then MsgBox("Cannot find """ & txtFind.Text & """", MsgBoxStyle.Information, "Galvevo")
    End Sub

    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        Dim rtb As RichTextBox = target()
        If rtb Is Nothing Then Exit Sub
        If rtb.SelectionLength > 0 AndAlso String.Compare(rtb.SelectedText, txtFind.Text, Not chkMatchCase.Checked) = 0 Then
            rtb.SelectedText = txtReplace.Text
        End If
        If Not findnext() Then MsgBox("Cannot find """ & txtFind.Text & """", MsgBoxStyle.Information, "Galvevo")
    End Sub

    Private Sub btnReplaceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplaceAll.Click
        Dim rtb As RichTextBox = target()
        If rtb Is Nothing Or txtFind.Text = "" Then Exit Sub
        Dim count As Integer = 0
        Dim pos As Integer = rtb.Find(txtFind.Text, 0, options())
        Do While pos >= 0
            rtb.Select(pos, txtFind.Text.Length)
            rtb.SelectedText = txtReplace.Text
            count = count + 1
            If pos + txtReplace.Text.Length >= rtb.TextLength Then Exit Do
            pos = rtb.Find(txtFind.Text, pos + txtReplace.Text.Length, options())
        Loop
        MsgBox(count & " occurrence(s) replaced", MsgBoxStyle.Information, "Galvevo")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
