''' <summary>
''' Special characters of the Writer (frmtestvb, Ctrl+T in the story box): a click on a character
''' types it into the Writer's story at the caret. The window stays open for the next one.
''' </summary>
Public Class SpcChar

    Private Const Chars As String = "।॥ॐ₹•—–“”‘’…©®°±×÷½¼¾§¶†"

    Private Sub SpcChar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each c As Char In Chars
            Dim b As New Button With {.Text = c, .Size = New Size(32, 32), .Font = New Font(Me.Font.FontFamily, 12)}
            AddHandler b.Click, AddressOf Char_Click
            pnlChars.Controls.Add(b)
        Next
    End Sub

    Private Sub Char_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmtestvb.text1.SelectedText = DirectCast(sender, Button).Text
        frmtestvb.text1.Focus()
    End Sub
End Class
