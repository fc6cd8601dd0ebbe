''' <summary>
''' Page-release log of the edition chosen in the page manager: when each page was taken up
''' (Pagerelease: machine, user, start time) and when it was released (tbl_pageout), for the
''' page day the page manager's grids show (the day before its date, as totalpagecount) moved by
''' hdnday days (frmpagemanager.btnlog).
''' </summary>
Public Class Page_Log

    ' The page manager sets hdnday before every Show, so the log is read when it opens and on each activation.
    Private Sub Page_Log_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load, Me.Activated
        Dim edition As String = frmpagemanager.cmbeditions.Text
        Dim day As Date = frmpagemanager.dtfrom.Value.Date.AddDays(Val(hdnday.Text) - 1)
        lbltitle.Text = "Page Log  " & edition & "  " & day.ToString(dformat1)
        Dim ds As DataSet = conn.getqueryresult("select p.pageno as Page_No,p.machine as Machine,(select displayname from employee where employeecode=p.employeecode) as Name,p.pagestarttime as Time,'Taken up' as Action from pagerelease p where date(p.pagedate)=@p0 and p.eduorsupcode=(select editioncode from editions where description=@p1 limit 1) " & _
            "union all select cast(o.pageno as unsigned),'',(select displayname from employee where employeecode=o.empcode),o.pagedate,'Released' from tbl_pageout o where o.pagedate>=@p2 and o.pagedate<@p3 and o.editioncode=(select editioncode from editions where description=@p1 limit 1) order by 4", _
            day.ToString("yyyy-MM-dd"), edition, day.ToString("yyyy-MM-dd") & " 04:00:00", day.AddDays(1).ToString("yyyy-MM-dd") & " 04:00:00")
        DataGridView1.DataSource = ds.Tables(0)
    End Sub
End Class
