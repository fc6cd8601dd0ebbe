''' <summary>
''' Changes the logged-in employee's password only after three checks in order: the new password is
''' not empty, it equals the confirmation, and Empcode with the typed old password matches an
''' employee row. Only then is that row updated and UserPass set to the new value, keeping the
''' in-memory copy in step with the database. Any exception is shown and logged, and the form stays
''' open.
''' </summary>
Public Class Frmchange_pass

    Private Sub btnchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchange.Click
        Try
            If txtnew.Text = "" Then
                MsgBox("Please enter the new password", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If
            If txtnew.Text <> txtconfirm.Text Then
                MsgBox("The new password and its confirmation differ", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If
            Dim ds As DataSet = conn.getqueryresult("select employeecode from employee where employeecode=@p0 and password=@p1", Empcode, txtold.Text)
            If ds.Tables(0).Rows.Count = 0 Then
                MsgBox("The old password is wrong", MsgBoxStyle.Exclamation, "Galvevo")
                Exit Sub
            End If
            conn.getqueryresult("update employee set password=@p0 where employeecode=@p1", txtnew.Text, Empcode)
            UserPass = txtnew.Text
            MsgBox("Password changed", MsgBoxStyle.Information, "Galvevo")
            Me.Close()
        Catch ex As Exception
            MsgBox("Frmchange_pass " & ex.Message)
            getfunction.createLogFile("Frmchange_pass :" & ex.Message)
        End Try
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub
End Class
