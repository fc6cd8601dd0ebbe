''' <summary>
''' Spell-check prompt for one word: each button records the user's choice in dchange, dchange1,
''' ignorearr or setclosed, or records nothing (Ignore), then closes the form.
''' </summary>
Public Class frmspellnew

    Private Sub btnchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchange.Click
        ' An empty replacement needs confirmation; answering No leaves the form open with nothing
        ' recorded.
        If txtChangeTo.Text = "" Then
            Dim msgresult As DialogResult
            msgresult = MsgBox("Do you want to replace with blank", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "Editor")
            If msgresult = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

        End If
        ' The change flag and replacement text are set only after the blank check passes.
        dchange = True
        dchange1 = txtChangeTo.Text
        Me.Close()

    End Sub

    Private Sub btnIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgnore.Click
        Me.Close()
    End Sub

    Private Sub btnIgnoreAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgnoreAll.Click
        ' With an upper bound of 0 no duplicate check runs; otherwise every entry is compared
        ' case-insensitively, and a match keeps the form open.
        If UBound(ignorearr) = 0 Then
        Else
            For i As Integer = 0 To UBound(ignorearr)
                If txtword.Text.ToLower = ignorearr(i).ToLower Then
                    MsgBox(" This word already ignored", MsgBoxStyle.Information, "Editor")
                    Exit Sub
                End If
            Next
        End If
        ' The array grows by one and the word goes in the new last slot, so a bound of 3 becomes
        ' 4.
        ReDim Preserve ignorearr(UBound(ignorearr) + 1)
        ignorearr(UBound(ignorearr)) = txtword.Text
        Me.Close()
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        ' Cancel sets setclosed, unlike Ignore, which closes without touching any value.
        setclosed = True
        Me.Close()
    End Sub

    Private Sub lstSuggestion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSuggestion.SelectedIndexChanged
        ' Picking a suggestion fills the replacement box that Change reads.
        txtChangeTo.Text = lstSuggestion.SelectedItem

    End Sub

    Private Sub frmspellnew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class 
