''' <summary>
''' Calling setword or raising the base Load event does nothing, since both method bodies are empty.
''' </summary>
Public Class frmword

    Public Sub setword()

    End Sub

    Private Sub frmword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
