''' <summary>
''' Form for creating a rundown. It validates the title, the planned duration and the start time,
''' and refuses to save if the same title already exists on the chosen day or if the new time window
''' overlaps an existing row in slot_master. Checks run in a fixed order, and the first one that
''' fails shows a message and moves focus to the offending field. Queries go through Class1
''' (getqueryresult and executenonquery1). After a successful insert the form clears the title and
''' calls frmtvad.fill_slot to refresh the slot list.
''' </summary>
Public Class frmCreateRundown

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Dim obj As Class1
        Dim ds As DataSet
        Dim planTotalMin As Integer
        Dim plandurtime As TimeSpan
        Dim sql As String
        If txttitle.Text.Trim = "" Then
            MsgBox("Please Input Rundown Title", MsgBoxStyle.Information, "NRCS")
            txttitle.Focus()
        ElseIf Not IsDate(txtplanDur.Text) Then
            MsgBox("Please enter proper plan duration time", MsgBoxStyle.Information, "NRCS")
            txtplanDur.Focus()
        ElseIf txtplanDur.Text = "00:00:00" Then
            MsgBox("You can not plan for 00:00:00 duration", MsgBoxStyle.Information, "NRCS")
            txtplanDur.Focus()
        ElseIf DateTimePicker1.Value.Date < Date.Now.Date Then
            MsgBox("Date should be greater than current current Runorder", MsgBoxStyle.Information, "NRCS")
            DateTimePicker1.Focus()
        ElseIf Not IsDate(txtstarttime.Text) Then
            MsgBox("Please enter proper Start Time", MsgBoxStyle.Information, "NRCS")
            txtstarttime.Focus()
        ElseIf Convert.ToDateTime(DateTimePicker1.Value.ToShortDateString + " " + txtstarttime.Text) < Date.Now Then
            MsgBox("Date Time should be greater than current Runorder", MsgBoxStyle.Information, "NRCS")
            txtstarttime.Focus()
        Else

            ' The duration is read from fixed character positions as hours, minutes and seconds;
            ' "01:30:45" gives 1 h 30 min 45 s.
            plandurtime = New TimeSpan(0, CInt(txtplanDur.Text.Substring(0, 2)), CInt(txtplanDur.Text.Substring(3, 2)), CInt(txtplanDur.Text.Substring(6, 2)))
            ' CInt rounds to the nearest whole minute, so 90.75 minutes becomes 91, and the end
            ' time and stored duration use 91.
            planTotalMin = CInt(plandurtime.TotalMinutes)
            Dim runstartTime As DateTime
            Dim runEndTime As DateTime
            runstartTime = Convert.ToDateTime(DateTimePicker1.Value.ToShortDateString + " " + txtstarttime.Text)
            runEndTime = runstartTime.AddMinutes(planTotalMin)

            obj = New Class1
            ds = New DataSet
            ' Checks for a duplicate title between midnight of the chosen day and the next
            ' midnight; single quotes in the title are doubled.
            ds = obj.getqueryresult("select * from slot_master where slot_starttime between '" + Convert.ToDateTime(DateTimePicker1.Value).ToString("yyyy/MM/dd") + " 00:00:00' and '" + Convert.ToDateTime(DateTimePicker1.Value).AddDays(1).ToString("yyyy/MM/dd") + " 00:00:00' and slot_description='" + txttitle.Text.Replace("'", "''") + "'")

            If ds.Tables(0).Rows.Count > 0 Then

                MsgBox(txttitle.Text + " Run order already exist", MsgBoxStyle.Critical, "NRCS")

            Else
                ds.Dispose()
                ds = New DataSet


                ' A slot conflicts if it starts inside the new window, ends inside the window
                ' shifted by one second, or fully covers it; for a new 10:00–10:30 window, a slot
                ' from 09:30 to 10:00 ends outside 10:00:01–10:30:01 and is allowed.
                sql = "select * from slot_master where (slot_starttime between '" + Convert.ToDateTime(runstartTime).ToString("yyyy/MM/dd HH:mm:ss") + "' and '" + Convert.ToDateTime(runEndTime).ToString("yyyy/MM/dd HH:mm:ss") + "')" _
                      + "or(slot_endtime between '" + Convert.ToDateTime(runstartTime.AddSeconds(1)).ToString("yyyy/MM/dd HH:mm:ss") + "' and '" + Convert.ToDateTime(runEndTime.AddSeconds(1)).ToString("yyyy/MM/dd HH:mm:ss") + "')" _
                      + "or(slot_starttime < '" + Convert.ToDateTime(runstartTime).ToString("yyyy/MM/dd HH:mm:ss") + "' and slot_endtime > '" + Convert.ToDateTime(runEndTime).ToString("yyyy/MM/dd HH:mm:ss") + "')"
                ds = obj.getqueryresult(sql)

                If ds.Tables(0).Rows.Count > 0 Then
                    ' Only the first column of the first conflicting row is shown.
                    MsgBox("Run order time not available. check " + ds.Tables(0).Rows(0).ItemArray(0).ToString + " rundown", MsgBoxStyle.Critical, "NRCS")
                Else
                    ds.Dispose()
                    sql = "insert into slot_master(Slot_Description, Slot_Duration, Slot_StartTime, Slot_EndTime)" _
                 + "values('" + txttitle.Text.Trim().Replace("'", "''") + "','" & planTotalMin & "','" + Convert.ToDateTime(runstartTime).ToString("yyyy/MM/dd HH:mm:ss") + "','" + Convert.ToDateTime(runEndTime).ToString("yyyy/MM/dd HH:mm:ss") + "')"
                    obj.executenonquery1(sql)
                    txttitle.Text = ""
                    frmtvad.fill_slot()
                End If

            End If

        End If
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub frmCreateRundown_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Seconds are forced to 00 so the default start time falls on a whole minute.
        txtstarttime.Text = DateTime.Now.ToString("HH:mm:00")
    End Sub
End Class
