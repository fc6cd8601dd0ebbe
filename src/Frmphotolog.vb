''' <summary>
''' The log of one picture; the caller puts its filepath in RTBLog.Tag before Show.
''' </summary>
Public Class Frmphotolog

    ' Read on opening and again on every activation, because the caller reuses the same window.
    Private Sub Frmphotolog_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load, Me.Activated
        Try
            RTBLog.Text = ""
            Dim ds As DataSet = conn.getqueryresult("select description from photolog where filepath=@p0", CStr(RTBLog.Tag))
            If ds.Tables(0).Rows.Count > 0 Then
                RTBLog.Text = ds.Tables(0).Rows(0)("description").ToString
            End If
        Catch ex As Exception
            MsgBox("Frmphotolog " & ex.Message)
            getfunction.createLogFile("Frmphotolog :" & ex.Message)
        End Try
    End Sub
End Class
