' Empties the editor form's story and top-heading text boxes, reporting any failure in a message
' box and the log file.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic

Partial Public Class editor
    Inherits System.Windows.Forms.Form

    Private Function editorclear()
        Try
            txtstory.Text = ""

            txttopheading.Text = ""
        Catch eror As Exception
            ' The same prefixed text goes to the user and to the log, so each entry shows the form
            ' and method it came from.
            MsgBox("editor_editorclear :" + eror.Message)
            getfunction.createLogFile("editor_editorclear :" + eror.Message)
        End Try
    End Function

End Class
