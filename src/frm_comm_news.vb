' Lists the stories this user's center has transmitted within a date window, taking only the
' latest version of each story from the database and showing it in a grid. Loading the form sets
' the window dates and runs the search at once, and the search button reruns it with the pickers'
' current values. fill_search builds the query, binds the result, styles each row by its language
' code, then hides the helper columns.
Imports System.Data
Imports System.Windows.Forms

Public Class frm_comm_news
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        fill_search()
    End Sub
    Private Sub fill_search()
        Dim ds As New DataSet
        Dim fromdate As String
        Dim todate As String
        ' Both bounds are pinned to 04:00 on the picked day, so each day runs from 4 AM to 4 AM
        ' the next day; picking the 5th and the 6th gives 5th 04:00 up to 6th 04:00.
        fromdate = Convert.ToDateTime(DTPpicturefromdate.Value).ToString("yyyy/MM/dd") + " " + "04:00:00"
        todate = Convert.ToDateTime(DateTimePicker1.Value).ToString("yyyy/MM/dd") + " " + "04:00:00"
        ' Sno comes back empty, and the subquery on version keeps only each story's highest
        ' version; the date bounds are reformatted with dformat before going into the query text.
        Dim Query As String = "select '' as Sno , replace(replace(s.heading,char(13),''),char(10),'')" _
                              + " as Heading,c.storydate as Send_Time,(select displayname from employee" _
                              + " where employeecode=c.sendby) as Send_By,(select description from" _
                              + " centers where centercode=c.centerto) as Destination,(select" _
                              + " publication from publication where id=c.publicationto) as" _
                              + " Publication,c.languagecode" _
                              + " from storyinfo s,communicationinfo c where c.storydate>='" + Convert.ToDateTime(fromdate).ToString(dformat) + "'" _
                              + " and c.storydate<='" + Convert.ToDateTime(todate).ToString(dformat) + "'" _
                              + " and s.storycode=c.storycode and c.CenterBy=" + usercentercode + "" _
                              + " and s.version=(select max(storyinfo.version) from storyinfo" _
                              + " where storyinfo.storycode=s.storycode) order by c.storydate"
        ds = conn.getqueryresult(Query)
        Me.DataGridView1.DataSource = ds.Tables(0)
        ' The label shows the row count of the returned table, which is zero when nothing matches.
        Me.Label3.Text = "File Transmision Report :" & ds.Tables(0).Rows.Count
        Dim i As Integer = 0
        With Me.DataGridView1
            For Each mRow As DataGridViewRow In .Rows

                ' Column 6 is languagecode and i follows mRow's index. Codes 1 and 2 set size 12
                ' on the Send_Time cell, code 3 sets the Heading cell to the font
                ' fill_language.Fontnames gives for that code at size 14, and any other code sets
                ' size 11 on Send_Time.
                If .Item(6, i).Value = "1" _
                            Or .Item(6, i).Value = "2" Then
                    Dim font As New Font("Times New Roman", 12, System.Drawing.FontStyle.Regular)
                    mRow.Cells(2).Style.Font = font

                ElseIf .Item(6, i).Value = "3" Then
                    Dim font As New Font(fill_language.Fontnames(DataGridView1.Item(6, i).Value), 14, System.Drawing.FontStyle.Regular)
                    mRow.Cells(1).Style.Font = font

                Else
                    Dim font As New Font("Times New Roman", 11, System.Drawing.FontStyle.Regular)
                    mRow.Cells(2).Style.Font = font
                End If
                mRow.Height = 25
                i = i + 1
            Next
        End With
        ' The columns are hidden only after styling, because the loop still reads column 6.
        Me.DataGridView1.Columns(0).Visible = False
        Me.DataGridView1.Columns(1).Width = 320
        Me.DataGridView1.Columns(2).Width = 150
        Me.DataGridView1.Columns(3).Width = 140
        Me.DataGridView1.Columns(4).Width = 130
        Me.DataGridView1.Columns(5).Visible = False
        Me.DataGridView1.Columns(6).Visible = False
    End Sub

    Private Sub RectangleShape1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RectangleShape1.Click

    End Sub
    Private Sub frm_comm_news_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Before 4 AM the current window began yesterday, so at 02:00 on the 10th the range is the
        ' 9th to the 10th, and from 04:00 on it is the 10th to the 11th.
        If DateTime.Now.Hour < 4 Then
            Me.DTPpicturefromdate.Value = Date.Today.AddDays(-1)
            Me.DateTimePicker1.Value = Date.Today.AddDays(0)
        Else
            Me.DTPpicturefromdate.Value = Date.Today.AddDays(0)
            Me.DateTimePicker1.Value = Date.Today.AddDays(1)
        End If
        fill_search()
    End Sub

    Private Sub DataGridView1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Sorted

    End Sub
End Class
