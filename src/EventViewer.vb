''' <summary>
''' The events of the desk for a day: the story log lines of the desk's stories of that day.
''' </summary>
Public Class EventViewer

    Private Sub EventViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load sets the picker to the date part of getfunction.Get_Current_DateTime(definetime1,
        ' 0), then lists that day's events at once without waiting for the Show button.
        dtpdate.Value = CDate(getfunction.Get_Current_DateTime(definetime1, 0)).Date
        ShowEvents()
    End Sub

    Private Sub btnshow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnshow.Click
        ShowEvents()
    End Sub

    Private Sub ShowEvents()
        Try
            ' A day starts at hour definetime1 and ends just before that hour the next day: with
            ' definetime1 = 6 and 5 May picked, stories dated from 5 May 06:00 up to, but not
            ' including, 6 May 06:00 count.
            Dim dayfrom As Date = dtpdate.Value.Date.AddHours(definetime1)
            ' Each row's heading is taken from the story's highest version, and ordering by story
            ' code keeps a story's log lines together.
            Dim ds As DataSet = conn.getqueryresult("select l.storycode as StoryCode,(select s.heading from storyinfo s where s.storycode=l.storycode order by s.version desc limit 1) as Heading,l.description as Events " &
                "from storylog l where l.storycode in (select storycode from storyinfo where deskcode=@p0 and centercode=@p1 and storydate>=@p2 and storydate<@p3) order by l.storycode",
                userdeskcode, usercentercode, dayfrom, dayfrom.AddDays(1))
            dgvevents.DataSource = ds.Tables(0)
            dgvevents.AutoResizeColumns()
        Catch ex As Exception
            MsgBox("EventViewer " & ex.Message)
            getfunction.createLogFile("EventViewer :" & ex.Message)
        End Try
    End Sub
End Class
