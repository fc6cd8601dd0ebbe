''' <summary>
''' Moves the pictures listed in transfarimagepath to the chosen desk of the same centre and
''' publication. Deskinchargeform lists them as "$path~status", frmImage as "©path~status".
''' </summary>
Public Class frmSelectdesk

    ''' <summary>
    ''' Lists only the desks of the user's centre and publication, sorted by description. The combo
    ''' shows the description and yields deskcode as SelectedValue. Errors are shown and written to
    ''' the log file.
    ''' </summary>
    Private Sub frmSelectdesk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim ds As DataSet = conn.getqueryresult("select deskcode,description from desks where centercode=@p0 and publicationcode=@p1 order by description", usercentercode, publicationcode)
            cmbdesk.DisplayMember = "description"
            cmbdesk.ValueMember = "deskcode"
            cmbdesk.DataSource = ds.Tables(0)
        Catch ex As Exception
            MsgBox("frmSelectdesk_Load " & ex.Message)
            getfunction.createLogFile("frmSelectdesk_Load :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For each listed picture, sets deskcode to the chosen desk and parentdeskcode to deskcod, and
    ''' writes a photo log entry. It then clears the list, closes the form and refreshes the form
    ''' the list came from.
    ''' </summary>
    Private Sub btntransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntransfer.Click
        Try
            If cmbdesk.SelectedValue Is Nothing Then
                MsgBox("Please select a desk", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If
            Dim target As String = CStr(cmbdesk.SelectedValue)
            ' Read before splitting, because the split drops the "©" marker that tells which form
            ' sent the list.
            Dim fromimage As Boolean = transfarimagepath.StartsWith("©")
            ' Both markers act as separators and empty pieces are dropped. "$a.jpg~N$b.jpg~Y"
            ' yields "a.jpg~N" and "b.jpg~Y", and the text before "~" is the file path.
            For Each item As String In transfarimagepath.Split(New Char() {"$"c, "©"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim filepath As String = item.Split("~"c)(0)
                conn.getqueryresult("update photoinfo set deskcode=@p0, parentdeskcode=@p1 where filepath=@p2", target, deskcod, filepath)
                getfunction.photolog(filepath, "-> Image transfer by " & EmployeeName & " to " & cmbdesk.Text & " at :" & Now.ToLongTimeString)
            Next
            transfarimagepath = ""
            Me.Close()
            If fromimage Then
                frmImage.fillpictures("")
            Else
                Deskinchargeform.fillpictures("")
            End If
        Catch ex As Exception
            MsgBox("frmSelectdesk " & ex.Message)
            getfunction.createLogFile("frmSelectdesk :" & ex.Message)
        End Try
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub
End Class
