''' <summary>
''' A form that moves one or more stories to a new date, chosen with a date picker that opens on
''' tomorrow. The button handler splits the comma-separated story codes and looks up each code's
''' assignment detail row. For each code it finds, it sets that date on the story, its assignment
''' and its due date, then appends a log line. Afterwards it reports the date, closes, and calls the
''' desk-in-charge form's go handler.
''' </summary>
Public Class frm_movenextdate

    Private Sub RectangleShape2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RectangleShape2.Click

    End Sub

    Private Sub frm_movenextdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the current time of day, only one day later.
        dtmove.Value = DateTime.Now.AddDays(+1)
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        'SELECT RECORD FROM ASSIGNEMENT DETAIL LOOPING
        Dim SRQ As String = ""
        Dim ds As DataSet
        Dim mdate As String = ""
        Dim varasggid As String

        Dim assgslg As String

        mdate = ""
        ds = New DataSet
        mdate = dtmove.Value
        ' For example, "A1,B2" gives two passes, handling "A1" and then "B2".
        For i As Integer = 0 To txtstcode.Text.Split(",").Length - 1
            Dim textname As String : textname = ""
            textname = txtstcode.Text.Split(",")(i)
            SRQ = "select sno from storyassignmentdetails where storycode='" & textname.Replace("'", "''") & "'"
            ds = conn.getqueryresult(SRQ)


            ' Codes with no assignment detail row are skipped without any message.
            If ds.Tables(0).Rows.Count > 0 Then
                ' The first row's sno picks the storyassignment row updated below.
                varasggid = Convert.ToInt32(ds.Tables(0).Rows(0).Item(0).ToString)

                SRQ = "update storyinfo set storydate='" & Convert.ToDateTime(mdate).ToString(dformat) & "' where storycode='" & textname.Replace("'", "''") & "'"

                conn.executenonquery1(SRQ)


                SRQ = "update storyassignment set assigneddate='" & Convert.ToDateTime(mdate).ToString(dformat) & "' where sno='" & varasggid & "' and centercode=" & usercentercode & ""

                conn.executenonquery1(SRQ)


                SRQ = "update storyassignmentdetails set duedate='" & Convert.ToDateTime(mdate).ToString(dformat) & "' where storycode='" & textname.Replace("'", "''") & "'"

                conn.executenonquery1(SRQ)


                ' The log line holds the employee, the clock time of the move and the target date.
                assgslg = "->" + " " + EmployeeName + " Move at " + Date.Now.ToLongTimeString() + " date to " + mdate + "" + vbNewLine

                getfunction.Storylog(textname, assgslg)

            End If
        Next

        txtstcode.Text = ""
        MsgBox("Story successfully moved date for : " & dtmove.Value.ToString("dd-MMM-yyyy"), MsgBoxStyle.Information, "GalveVo")


        Me.Close()
        ' Called after Close, passing this form's sender and event arguments.
        Deskinchargeform.comgo_Click(sender, e)

    End Sub
End Class
