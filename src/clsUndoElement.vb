' Holds one undo snapshot: the text plus the selection start and length, which are set to an empty
' string and zeros on construction.
Imports MySql.Data.MySqlClient

Friend Class clsUndoElement
     Public Text As String
    Public SelStart As Integer
    Public SelLength As Integer
 
    Private Sub Class_Initialize_Renamed()
        SelStart = 0
        SelLength = 0
        Text = ""
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
End Class
