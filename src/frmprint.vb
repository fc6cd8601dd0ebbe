''' <summary>
''' Form class frmprint; its body declares no fields, methods or event handlers.
''' </summary>
Public Class frmprint

End Class
