''' <summary>
''' Copies one day's run order, the slot_master rows of the source date in DateTimePicker1, onto the
''' target date in DateTimePicker2. On load the source defaults to yesterday and the target to
''' tomorrow. Save checks the dates, refuses a target day that already holds slots, then re-inserts
''' each source slot on the target day with the same time of day and duration.
''' </summary>
Public NotInheritable Class frmimportrundown

    Private Sub frmimportrundown_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = Date.Now.AddDays(-1)
        DateTimePicker2.Value = Date.Now.AddDays(1)
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Time is stripped from both pickers. The target must be strictly after the source and not
        ' earlier than one day before now: at 15:00 on the 10th, a target of the 9th (midnight)
        ' fails and the 10th passes.
        If Convert.ToDateTime(DateTimePicker2.Value.ToShortDateString) < Date.Now.AddDays(-1) Or Convert.ToDateTime(DateTimePicker2.Value.ToShortDateString) <= Convert.ToDateTime(DateTimePicker1.Value.ToShortDateString) Then
            MsgBox("Please select proper run date", MsgBoxStyle.Information, "NRCS")
            Exit Sub
        End If
        Dim obj As New Class1
        Dim ds As New DataSet
        Dim str As String
        ' Covers the target day from midnight to the next midnight; BETWEEN includes both ends.
        str = "select * from slot_master where slot_starttime between '" & Convert.ToDateTime(DateTimePicker2.Value).ToString("yyyy/MM/dd") & " 00:00:00' and '" & Convert.ToDateTime(DateTimePicker2.Value).AddDays(1).ToString("yyyy/MM/dd") & " 00:00:00'"
        ds = obj.getqueryresult(str)
        If ds.Tables(0).Rows.Count > 0 Then
            MsgBox("Run order(s) already exist on " & Convert.ToDateTime(DateTimePicker2.Value).ToString("yyyy/MM/dd") & ". It should be blank", MsgBoxStyle.Critical, "NRCS")
            Exit Sub
        End If
        ds.Dispose()
        str = "select * from slot_master where slot_starttime between '" & Convert.ToDateTime(DateTimePicker1.Value).ToString("yyyy/MM/dd") & " 00:00:00' and '" & Convert.ToDateTime(DateTimePicker1.Value).AddDays(1).ToString("yyyy/MM/dd") & " 00:00:00'"
        ds = obj.getqueryresult(str)
        If ds.Tables(0).Rows.Count > 0 Then
            Dim r As Integer
            Dim slot_duration As Integer
            Dim newslot_starttime As DateTime
            Dim slot_endtime As DateTime
            For r = 0 To ds.Tables(0).Rows.Count - 1
                slot_duration = Convert.ToInt32(ds.Tables(0).Rows(r).Item("slot_Duration"))
                ' The target date is joined with the source slot's short time string, so seconds
                ' are not carried over.
                newslot_starttime = Convert.ToDateTime(Convert.ToDateTime(DateTimePicker2.Value).ToString("yyyy/MM/dd") & " " & Convert.ToDateTime(ds.Tables(0).Rows(r).Item("slot_starttime").ToString()).ToShortTimeString)
                ' The end can fall on the next day: a 23:30 start with 60 minutes ends at 00:30.
                slot_endtime = newslot_starttime.AddMinutes(slot_duration)
                ' Single quotes in the description are doubled to keep the SQL literal intact.
                str = "insert into slot_master(Slot_Description, Slot_Duration, Slot_StartTime, Slot_EndTime)values('" & _
                ds.Tables(0).Rows(r).Item("slot_description").ToString.Replace("'", "''") & "','" & slot_duration & "','" & Convert.ToDateTime(newslot_starttime).ToString("yyyy/MM/dd HH:mm:ss") & "','" & Convert.ToDateTime(slot_endtime).ToString("yyyy/MM/dd HH:mm:ss") & "')"
                obj.executenonquery1(str)
            Next
        Else
            MsgBox("Run order(s) not exist on " & Convert.ToDateTime(DateTimePicker1.Value).ToString("dd/MM/yyyy") & ".", MsgBoxStyle.Critical, "NRCS")
            Exit Sub
        End If
        MsgBox("Run order(s) import successfully.", MsgBoxStyle.Information, "NRCS")
    End Sub
End Class
