''' <summary>
''' Undo list of a text box, made of clsUndoElement records (frmtestvb.Load: Create(Me.Controls,
''' text1)). Create takes the box and records its starting state; every later change of the
''' text adds a record.
''' </summary>
Friend Class clsUndo
    Private ReadOnly elements As New List(Of clsUndoElement)
    Private WithEvents box As TextBoxBase

    Public Sub Create(ByVal ctls As Object, ByVal txt As Object)
        box = CType(txt, TextBoxBase)
        elements.Clear()
        Record()
    End Sub

    Private Sub Record()
        Dim el As New clsUndoElement
        el.Text = box.Text
        el.SelStart = box.SelectionStart
        el.SelLength = box.SelectionLength
        elements.Add(el)
    End Sub

    Private Sub box_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles box.TextChanged
        Record()
    End Sub
End Class
