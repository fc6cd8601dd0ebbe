''' <summary>
''' Report of the page preview: the stories placed on the pages of the edition and date chosen
''' in frmpagepreview (storypageassignmentdetails with the story heading and author).
''' </summary>
Public Class frmreport

    ' frmpagepreview only calls Show, so the report follows its current choice when it opens and on each activation.
    Private Sub frmreport_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load, Me.Activated
        Dim edition As String = frmpagepreview.cmbedition.Text
        Dim day As Date = frmpagepreview.dtpeddate.Value.Date
        lbltitle.Text = "Page Report  " & edition & "  " & day.ToString(dformat1)
        ' The stories from 04:00 to 04:00 as frmpagepreview shows them: up to 04:59 from the day before the edition date.
        If Now.Hour <= 4 Then day = day.AddDays(-1)
        Dim ds As DataSet = conn.getqueryresult("select p.pageno as Page_No,s.heading as Heading,(select displayname from employee e where e.employeecode=s.author) as Author,p.storyflowtime as Flow_Time from storyinfo s,storypageassignmentdetails p where s.storycode=p.storycode and s.version=p.versioncode and p.storyflowtime>=@p0 and p.storyflowtime<@p1 and p.edsupcode=(select editioncode from editions where description=@p2 limit 1) order by p.pageno", _
            day.ToString("yyyy-MM-dd") & " 04:00:00", day.AddDays(1).ToString("yyyy-MM-dd") & " 04:00:00", edition)
        DataGridView1.DataSource = ds.Tables(0)
    End Sub
End Class
