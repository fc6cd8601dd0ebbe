''' <summary>
''' Find in the Writer's story (frmtestvb, Ctrl+F in the story box): the caller sets
''' RichTextEditPointer, shows the form modally, then calls findshow.
''' </summary>
Public Class frmSearch

    Public RichTextEditPointer As RichTextBox

    ''' <summary>
    ''' VB6-style Show(Modal) as the upgraded caller writes it; Modal shows the form as a dialog.
    ''' </summary>
    Public Overloads Sub Show(ByVal mode As Microsoft.VisualBasic.Compatibility.VB6.FormShowConstants)
        If mode = Microsoft.VisualBasic.Compatibility.VB6.FormShowConstants.Modal Then
            Me.ShowDialog()
        Else
            Me.Show()
        End If
    End Sub

    ''' <summary>
    ''' After the dialog: back to the story, with the last match still selected. The dialog is
    ''' done with (a hidden dialog left to the finalizer upsets Mono once the Writer is gone).
    ''' </summary>
    Public Sub findshow()
        RichTextEditPointer.Focus()
        Me.Dispose()
    End Sub

    ' The next match after the selection, from the start again when the end is reached.
    Private Sub cmdFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFindNext.Click
        If txtFind.Text = "" Then Exit Sub
        Dim opt As RichTextBoxFinds = If(chkMatchCase.Checked, RichTextBoxFinds.MatchCase, RichTextBoxFinds.None)
        Dim start As Integer = RichTextEditPointer.SelectionStart + RichTextEditPointer.SelectionLength
        Dim pos As Integer = -1
        If start < RichTextEditPointer.TextLength Then pos = RichTextEditPointer.Find(txtFind.Text, start, opt)
        If pos < 0 Then pos = RichTextEditPointer.Find(txtFind.Text, 0, opt)
        If pos < 0 Then MsgBox("Cannot find """ & txtFind.Text & """", MsgBoxStyle.Information, "Find") : Exit Sub
        RichTextEditPointer.Select(pos, txtFind.Text.Length)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
