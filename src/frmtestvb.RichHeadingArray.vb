' Partial form declaration adding a VB6-style control array of rich text boxes to frmtestvb.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient


Partial Friend Class frmtestvb
    Inherits System.Windows.Forms.Form

#Region "Generated Code"
    ''' <summary>
    ''' WithEvents lets the form's Handles clauses receive events raised through this array.
    ''' </summary>
    Public WithEvents RichHeading As Microsoft.VisualBasic.Compatibility.VB6.RichTextBoxArray
#End Region

End Class
