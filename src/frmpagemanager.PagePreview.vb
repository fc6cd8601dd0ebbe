' Shows page status grids and page preview thumbnails for the chosen edition and date.
' totalpagecount finds pages completed within a 04:00-to-04:00 release window and builds a quoted
' list of their numbers. That list keeps those pages out of the under-process query, and a third
' grid then gets released advertisement and editing space per page. Each of the sixteen PictureBox
' double-click handlers passes its zero-based slot to lblclick_DoubleClick, which combines it with
' VarCurrentpage to get a page number, looks up that page's preview image and release details, and
' opens a FullPreview window. PictureBox18_Click loads the thumbnails for the next screen of 16
' pages, advances VarCurrentpage and then runs cmbok_Click, so all of these methods share
' VarCurrentpage, dtfrom, cmbeditions and Cmb_center.
Partial Public Class frmpagemanager
    Inherits System.Windows.Forms.Form

#Region "All Variables Used in frmpagemanager"
#End Region

    ''' <summary>
    ''' For a picker day D, the completed and under-process queries use the window from D-1 at 04:00
    ''' to D at 04:00. The description has its quotes doubled once here, before it is used in all
    ''' three queries.
    ''' </summary>
    Public Sub totalpagecount(ByVal editiondescription As String)
        Dim i As Integer
        Dim releasetimes, nextdatereleasetimes, releasedby, CurrentTime
        Dim machine As String
        Dim sqlstring, pagestring, tempstring As String
        Dim rowindex As Integer
        Dim ds_pageout As New DataSet
        Dim ds_UDpage As New DataSet
        '=============for unproc data========
        releasedby = 0
        ' flag is a form-level field; the loop below sets it when at least one completed row is
        ' found, and that decides how the exclusion list is closed.
        flag = False
        releasetimes = CStr(dtfrom.Value.AddDays(-1)) & " 04:00:00"
        nextdatereleasetimes = CStr(dtfrom.Value) & " 04:00:00"

        '=============for unproc data end
        editiondescription = Replace(editiondescription, "'", "''")
        ' The two branches build the same columns with different SQL dialects; both order by the
        ' page number as an integer, so page 10 sorts after page 9 rather than after page 1. The
        ' "sql" branch also shifts both window bounds by ad_days.
        If db_name = "sql" Then
            sqlstring = "select 'Page-' + ' ' + tbl_pageout.pageno as PageNo ,tbl_pageout.PageDate as ReleaseTime,employee.firstname as Name,replace(tbl_pageout.FileName,'.eps','') as FileName,tbl_pageout.pageno from tbl_pageout,employee where employee.EMPLOYEECODE=tbl_pageout.EmpCode and PageDate  between '" & Convert.ToDateTime(releasetimes).AddDays(ad_days).ToString(dformat) & "' and '" & Convert.ToDateTime(nextdatereleasetimes).AddDays(ad_days).ToString(dformat) & "' and editioncode=(select editioncode from editions where description='" & editiondescription & "') order by convert(int,tbl_pageout.pageno) "
        Else
            sqlstring = "select concat('Page-', tbl_pageout.pageno) as PageNo ,tbl_pageout.PageDate as ReleaseTime,employee.firstname as Name,replace(tbl_pageout.FileName,'.eps','') as FileName,tbl_pageout.pageno from tbl_pageout,employee where employee.EMPLOYEECODE=tbl_pageout.EmpCode and PageDate  between '" & Convert.ToDateTime(releasetimes).ToString(dformat) & "' and '" & Convert.ToDateTime(nextdatereleasetimes).ToString(dformat) & "' and editioncode=(select editioncode from editions where description='" & editiondescription & "') order by cast(tbl_pageout.pageno as unsigned) "
        End If
        ds_pageout = conn.getqueryresult(sqlstring)
        ' Column widths are set by position, so they depend on the order of the five selected
        ' columns; column 4 repeats the raw page number and is hidden.
        DGVCompleted.DataSource = ds_pageout.Tables(0)
        DGVCompleted.Columns(0).Width = 52
        DGVCompleted.Columns(1).Width = 120
        DGVCompleted.Columns(2).Width = 120
        DGVCompleted.Columns(4).Visible = False
        i = 0

        CurrentTime = vbNewLine + vbNewLine
        machine = "("
        tempstring = ""

        ' Each row with a non-empty PageNo counts as completed, and the number after the "-" is
        ' appended to machine as a quoted SQL list entry; with pages 3 and 12 it grows to
        ' "('3','12'," before the trailing comma is trimmed.
        For rowindex = 0 To ds_pageout.Tables(0).Rows.Count - 1
            If ds_pageout.Tables(0).Rows(rowindex).Item(0) <> "" Then
                flag = True
                i = i + 1
                If Len(ds_pageout.Tables(0).Rows(rowindex).Item(1)) > 1 Then
                    machine = machine & "'" & Split(ds_pageout.Tables(0).Rows(rowindex).Item(0), "-")(1) & "',"
                    pagestring = Split(ds_pageout.Tables(0).Rows(rowindex).Item(0), "-")(1)
                Else
                    machine = machine & "'0" & Split(ds_pageout.Tables(0).Rows(rowindex).Item(0), "-")(1) & "',"
                    pagestring = "0" + Split(ds_pageout.Tables(0).Rows(rowindex).Item(0), "-")(1)
                End If


            End If
        Next
        ds_pageout.Dispose()

        lblpagecomplite.Text = "Total Completed Pages  " & i & "  " + cmbeditions.Text

        ' With completed pages the last comma is cut and the list closed, giving "('3','12')".
        ' With none, the list becomes "('00')", so the NOT IN clause below is still valid SQL.
        If flag = True Then
            machine = Mid(machine, 1, Len(machine) - 1)
            machine = machine + ")"
        Else
            machine = machine + "'00')"
        End If


        ' For each page number on the window's first day, the query takes the row with the latest
        ' start time and drops pages already in the completed list; what is left is treated as
        ' under process.
        sqlstring = "select Machine,pageno as Page_No,(SELECT DISPLAYNAME FROM EMPLOYEE WHERE EMPLOYEECODE=Pagerelease.EMPLOYEECODE) AS Name,PAGESTARTTIME from Pagerelease  where PAGESTARTTIME in (select  max(pagestarttime) from Pagerelease   where  pagedate ='" & Convert.ToDateTime(releasetimes).AddDays(ad_days).ToString(dformat1) & "'  and EDUORSUPCODE=(select editioncode from editions where description='" & editiondescription & "' )  and pageno not in" & machine & " group by pageno  ) order by pageno"
        ds_UDpage = conn.getqueryresult(sqlstring)
        tempstring = ""
        DGVUnderProc.DataSource = ds_UDpage.Tables(0)
        DGVUnderProc.Columns(0).Width = 130
        DGVUnderProc.Columns(1).Width = 80
        DGVUnderProc.Columns(2).Width = 135
        DGVUnderProc.Columns(3).Visible = False
        ' The count is the number of rows returned by the under-process query, not the number of
        ' distinct machines.
        lblunderprocesspage.Text = "Total " & ds_UDpage.Tables(0).Rows.Count & " pages are under process " & cmbeditions.Text

        ds_UDpage.Dispose()
        ds_pageout = New DataSet

        ' Reads released advertisement and editing space per page for ed_sh_name on the picker
        ' date. Only each page's highest released version is used, with version compared as a
        ' number so version 10 beats version 9. The non-"sql" branch appends "%" to both space
        ' values.
        Dim q As String
        If db_name = "sql" Then
            q = "select a.PageNo,a.Releasetime,a.Releasedby,(select ad_space from ad_edit_comparison where page_date='" & Format(dtfrom.Value.AddDays(ad_days), "yyyy-MM-dd") & "' and ad_edit_comparison.EditionCode=a.EditionName and ad_edit_comparison.Pageno=a.pageno and a.status='Released')as Ad,(select editing_space from ad_edit_comparison where page_date='" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and ad_edit_comparison.EditionCode=a.EditionName and ad_edit_comparison.Pageno=a.pageno and a.status='Released')as Edit from ad_ppi_info_multiple a where a.pagedate='" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and a.editionname='" & ed_sh_name & "' and version=(select max(convert(int,version)) from ad_ppi_info_multiple m where m.pageno=a.pageno and m.pagedate= '" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and m.editionname='" & ed_sh_name & "' and m.status='Released') and a.Releasedby is not null and a.status='Released' order by convert(int,a.pageno)"
        Else
            q = "select a.PageNo,a.Releasetime,a.Releasedby,concat((select ad_space from ad_edit_comparison where page_date='" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and ad_edit_comparison.EditionCode=a.EditionName and ad_edit_comparison.Pageno=a.pageno and a.status='Released'),'%')as Ad,concat((select editing_space from ad_edit_comparison where page_date='" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and ad_edit_comparison.EditionCode=a.EditionName and ad_edit_comparison.Pageno=a.pageno and a.status='Released'),'%')as Edit from ad_ppi_info_multiple a where a.pagedate='" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and a.editionname='" & ed_sh_name & "' and version=(select max(cast(version as unsigned)) from ad_ppi_info_multiple m where m.pageno=a.pageno and m.pagedate= '" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and m.editionname='" & ed_sh_name & "' and m.status='Released') and a.Releasedby is not null and a.status='Released' order by cast(a.pageno as unsigned)"
        End If
        ds_pageout = conn.getqueryresult(q)
        DGV_ADVT.DataSource = ds_pageout.Tables(0)
        DGV_ADVT.Columns(0).Width = 48
        DGV_ADVT.Columns(1).Width = 110
        DGV_ADVT.Columns(2).Width = 110
        DGV_ADVT.Columns(3).Width = 50
        DGV_ADVT.Columns(4).Width = 50
        ds_pageout.Dispose()
    End Sub


    ''' <summary>
    ''' Index is the zero-based slot 0–15 on the current screen. With On Error Resume Next, a
    ''' statement that throws is skipped and the next one runs, so a missing edition or preview row
    ''' does not stop the handler.
    ''' </summary>
    Private Sub lblclick_DoubleClick(ByVal Index As Integer)
        Dim centercode
        Dim ds As New DataSet
        Dim ds1 As New DataSet
        Dim sqlstring As String
        Dim previewimagepath As String
        Dim previewimagepath1 As String
        Dim rs As New DataSet
        Dim splitstring() As String
        Dim splitpath() As String
        Dim disppreview As FullPreview
        Dim preview_date As Date
        Dim pagereleasetime, nextdaypagereleasetime
        Dim mystr, desc As String
        Dim editioncode
        Dim prv_ds As New DataSet
        Dim i As Integer
        On Error Resume Next
        desc = ""
        ' The centre is matched ignoring case; if no row matches, centercode stays unset and the
        ' edition lookups below match nothing.
        sqlstring = "select centercode from centers where lower(description)='" & Replace(LCase(Cmb_center.Text), "'", "''") & "'"
        ds = conn.getqueryresult(sqlstring)
        If ds.Tables(0).Rows.Count > 0 Then
            centercode = ds.Tables(0).Rows(0).Item(0)
        End If
        ds.Dispose()

        timeout = 0


        '********************** To Find Out PreviewImagePath *******************

        If Hour(Now) < 4 Then
            preview_date = Date.Today.AddDays(0)
        Else
            preview_date = Date.Today.AddDays(1)
        End If

        mystr = ""

        ' The page number is slot + 16 per screen + 1, padded to two digits: slot 4 on screen 0
        ' gives "05", and slot 2 on screen 1 gives "19". CInt turns "05" back into 5 for the
        ' queries.
        If cmbeditions.SelectedIndex >= 0 Then
            mystr = CStr(Index + (VarCurrentpage * 16) + 1)
            If Len(mystr) = 1 Then
                mystr = "0" & mystr
            End If
        End If
        disppreview = New FullPreview
        ' desc first holds the query text and is then reused for the edition's short name.
        If Trim(cmbeditions.Text) <> "" Then
            desc = "select EDSHORTNAME,editioncode from editions where description='" & Replace(Trim(cmbeditions.Text), "'", "''") & "' and centercode='" & centercode & "'"
            rs = conn.getqueryresult(desc)
            desc = rs.Tables(0).Rows(0).Item(0)
            editioncode = rs.Tables(0).Rows(0).Item(1)
            rs.Dispose()
        Else
            MsgBox("Please Select a Edition First", , "Alert !")
            Exit Sub
        End If
        prv_ds = New DataSet
        sqlstring = ""
        ' Preview rows count for the page if their previewdate falls on the day before the picker
        ' date, from D-1 inclusive up to D exclusive.
        sqlstring = "Select * from pagepreview where editioncode=(select editioncode from editions where description='" & Replace(Trim(cmbeditions.Text), "'", "''") & "' and centercode='" & centercode & "') and pageno=" & CInt(mystr) & "  and previewdate>='" & Format(dtfrom.Value.AddDays(-1), dformat1) & "' and previewdate<'" & Format(dtfrom.Value, dformat1) & "'"
        prv_ds = conn.getqueryresult(sqlstring)
        If prv_ds.Tables(0).Rows.Count > 0 Then
            previewimagepath = prv_ds.Tables(0).Rows(0).Item("previewimagepath")

            splitpath = previewimagepath.Split("\")

            ' The full-size image name is built by inserting "100" before the first dot, so
            ' "p5.jpg" becomes "p5100.jpg"; only the first two dot-separated pieces are kept.
            splitstring = previewimagepath.Split(".")
            previewimagepath = changepath.pathchnage(splitstring(0) & "100." & splitstring(1))
            disppreview.lbl_edition_name.Text = "Edition: " & cmbeditions.Text & " |"
            disppreview.imgcap.Text = "Page No: " & mystr & " |"
        End If
        prv_ds.Dispose()

        '*******************To find Machine no and page no.and designer name for a particular edition and page*****************************************

        pagereleasetime = CDate(dtfrom.Value.AddDays(-1)) & " 04:00:00"
        ' The release window strings follow the same D-1 04:00 to D 04:00 rule as totalpagecount.
        nextdaypagereleasetime = CDate(dtfrom.Value) & " 04:00:00"

        prv_ds = New DataSet

        ' Both branches fetch only one pagerelease row, using top 1 or limit 1, so with several
        ' releases the machine and designer shown come from whichever row the database returns
        ' first.
        If db_name = "sql" Then
            sqlstring = "Select top 1 machine,(select displayname from employee e where e.employeecode=userid) as designer from pagerelease where eduorsupcode=(select editioncode from editions where description='" & Replace(Trim(cmbeditions.Text), "'", "''") & "' and centercode='" & centercode & "') and pageno=" & CInt(mystr) & "  and pagedate>='" & Convert.ToDateTime(pagereleasetime).ToString(dformat1) & "' and pagedate<'" & Convert.ToDateTime(nextdaypagereleasetime).ToString(dformat1) & "'"
        Else
            sqlstring = "Select machine,(select displayname from employee e where e.employeecode=userid) as designer from pagerelease where eduorsupcode=(select editioncode from editions where description='" & Replace(Trim(cmbeditions.Text), "'", "''") & "' and centercode='" & centercode & "') and pageno=" & CInt(mystr) & "  and pagedate>='" & Format(dtfrom.Value.AddDays(-1), dformat1) & "' and pagedate<'" & Format(dtfrom.Value, dformat1) & "' limit 1"
        End If
        prv_ds = conn.getqueryresult(sqlstring)

        If prv_ds.Tables(0).Rows.Count > 0 Then
            disppreview.lbldesigner.Text = "Name: " & prv_ds.Tables(0).Rows(0).Item("designer") & " |"
            disppreview.lbl_machine.Text = "Machine: " & prv_ds.Tables(0).Rows(0).Item("machine") & " |"
        End If
        prv_ds.Dispose()
        '*******************************Preview Page No Through DB Ends here*****************************

        previewimagepath1 = previewimagepath

        ' If no preview row was found, previewimagepath was never assigned before this call.
        disppreview.AxGdViewer1.DisplayFromFile(previewimagepath1)
        disppreview.Show()
        ' The double-clicked slot's panel gets one colour and the other fifteen get another, so
        ' exactly one panel is marked; the loop relies on Picture1d covering 0–15.
        For i = 0 To 15
            If i = Index Then
                Me.Picture1d(i).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
            Else
                Picture1d(i).BackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each PictureBoxN handler passes slot N-1, following the same one-higher naming as img.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        lblclick_DoubleClick(0)
    End Sub

    Private Sub PictureBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.DoubleClick
        lblclick_DoubleClick(1)
    End Sub

    Private Sub PictureBox3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.DoubleClick
        lblclick_DoubleClick(2)
    End Sub

    Private Sub PictureBox4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.DoubleClick
        lblclick_DoubleClick(3)
    End Sub

    Private Sub PictureBox5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.DoubleClick
        lblclick_DoubleClick(4)
    End Sub

    Private Sub PictureBox6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.DoubleClick
        lblclick_DoubleClick(5)
    End Sub

    Private Sub PictureBox7_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.DoubleClick
        lblclick_DoubleClick(6)
    End Sub

    Private Sub PictureBox8_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.DoubleClick
        lblclick_DoubleClick(7)
    End Sub

    Private Sub PictureBox9_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.DoubleClick
        lblclick_DoubleClick(8)
    End Sub

    Private Sub PictureBox10_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.DoubleClick
        lblclick_DoubleClick(9)
    End Sub

    Private Sub PictureBox11_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.DoubleClick
        lblclick_DoubleClick(10)
    End Sub

    Private Sub PictureBox12_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.DoubleClick
        lblclick_DoubleClick(11)
    End Sub

    Private Sub PictureBox13_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.DoubleClick
        lblclick_DoubleClick(12)
    End Sub

    Private Sub PictureBox14_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox14.DoubleClick
        lblclick_DoubleClick(13)
    End Sub

    Private Sub PictureBox15_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox15.DoubleClick
        lblclick_DoubleClick(14)
    End Sub

    Private Sub PictureBox16_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox16.DoubleClick
        lblclick_DoubleClick(15)
    End Sub

    ''' <summary>
    ''' The progress bar is reset both before and after the two loads, so it starts and ends each
    ''' refresh at zero.
    ''' </summary>
    Private Sub cmbok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbok.Click
        ProgressBar1.Value = 0
        showpages("", 1)
        show_ad_pages("", 1)


        ProgressBar1.Value = 0
    End Sub

    Private Sub Cmb_center_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmb_center.Click
    End Sub

    Private Sub Cmb_center_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_center.SelectedIndexChanged

        ' The edition list is refilled only while the centre combo is visible; selection changes
        ' made while it is hidden leave the editions as they are.
        If Cmb_center.Visible = True Then
            fill_edit()
        End If
    End Sub

    Private Sub PictureBox18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox18.Click
        Dim centercode As String
        Dim ds As New DataSet
        Dim sqlstring As String
        Dim releasetimes, nextdatereleasetimes
        Dim i, j, pageno As Integer
        Dim prv_ds As New DataSet
        Dim prvimagepath As String
        Dim prvquery As String
        'Getting date from feriod start date
        releasetimes = CStr(dtfrom.Value.AddDays(-1)) & " 04:00:00"
        nextdatereleasetimes = CStr(dtfrom.Value) & " 04:00:00"
        ' ad_date is set to the day before the picker date, unlike the edition-change handler,
        ' which sets it to the picker date itself.
        ad_date = CStr(dtfrom.Value.AddDays(-1))

        sqlstring = "select centercode from centers where description='" & Replace(Cmb_center.Text, "'", "''") & "'"
        ds = conn.getqueryresult(sqlstring)
        If ds.Tables(0).Rows.Count > 0 Then
            centercode = ds.Tables(0).Rows(0).Item(0).ToString()
        Else
        End If

        'This will decide which set of images will be displayed
        j = VarCurrentpage + 1
        ' j is the screen to load, one past VarCurrentpage. Once j exceeds 3 the click does
        ' nothing, so the highest pages reachable are 49–64.
        If j > 3 Then
        Else
            For i = 0 To 15
                img(i).Image = Nothing
            Next
            For i = 0 To 15
                If j = 0 Then
                    ' For screen 0, the page number is just the slot plus one ("0" & "7" gives 7);
                    ' otherwise it is j*16 + slot + 1, so screen 1 slot 0 gives 17.
                    pageno = CInt(0 & CStr(i + 1))
                Else
                    pageno = CInt(j * 16) + (i + 1)
                End If
                'Querying for preview page from preview table
                prvquery = ""
                prv_ds = New DataSet
                If db_name = "sql" Then
                    prvquery = "Select editioncode,pageno,previewdate,previewimagepath,(select top 1 count(*) from tbl_pageout  where pagedate>='" & Convert.ToDateTime(releasetimes).ToString(dformat) & "' and pagedate<='" & Convert.ToDateTime(nextdatereleasetimes).ToString(dformat) & "' and editioncode=(select editioncode from editions where description='" & Replace(Trim(cmbeditions.Text), "'", "''") & "') and pageno= " & pageno & ") as rel from pagepreview where editioncode=(select editioncode from editions where description='" & Replace(Trim(cmbeditions.Text), "'", "''") & "' and centercode='" & centercode & "') and pageno= " & pageno & " and previewdate>='" & Convert.ToDateTime(releasetimes).ToString(dformat1) & "' and previewdate<'" & Convert.ToDateTime(nextdatereleasetimes).ToString(dformat1) & "'"
                Else
                    ' The rel column counts tbl_pageout rows for this page inside the 04:00
                    ' window, including both ends; a count above zero marks the page as released
                    ' below.
                    prvquery = "Select editioncode,pageno,previewdate,previewimagepath,(select count(*) from tbl_pageout  where pagedate>='" & Format(dtfrom.Value.AddDays(-1) & " 04:00:00", dformat) & "' and pagedate<='" & Format(dtfrom.Value & " 04:00:00", dformat) & "' and editioncode=(select editioncode from editions where description='" & Replace(Trim(cmbeditions.Text), "'", "''") & "') and pageno= " & pageno & " limit 1) as rel from pagepreview where editioncode=(select editioncode from editions where description='" & Replace(Trim(cmbeditions.Text), "'", "''") & "' and centercode='" & centercode & "') and pageno= " & pageno & "   and previewdate>='" & Format(dtfrom.Value.AddDays(-1), dformat1) & "' and previewdate<'" & Format(dtfrom.Value, dformat1) & "' limit 1"
                End If
                prv_ds = conn.getqueryresult(prvquery)
                If prv_ds.Tables(0).Rows.Count > 0 Then
                    prvimagepath = prv_ds.Tables(0).Rows(0).Item("previewimagepath")
                    ' The label keeps the preview path as stored, before the thumbnail suffix is
                    ' added.
                    lblpath(i).Text = prvimagepath
                    ' The thumbnail name inserts "10" before the last dot, so "p5.jpg" becomes
                    ' "p510.jpg".
                    prvimagepath = Mid(prvimagepath, 1, InStrRev(prvimagepath, ".") - 1) & "10" & Mid(prvimagepath, InStrRev(prvimagepath, "."), Len(prvimagepath))
                    img(i).WaitOnLoad = False
                    img(i).LoadAsync(prvimagepath)
                    ' When the thumbnail file is missing, a second LoadAsync replaces the first
                    ' with the blank page image.
                    If Dir$(prvimagepath) = "" Then
                        img(i).LoadAsync(changepath.pathchnage("C:\Galvevo\blankpage.jpg"))
                    End If
                    ' A green background marks a page with at least one release row; black marks
                    ' no release, and also marks a slot with no preview row.
                    If CInt(prv_ds.Tables(0).Rows(0).Item("rel")) > 0 Then
                        img(i).BackColor = Color.Green
                    Else
                        img(i).BackColor = Color.Black
                    End If
                Else
                    img(i).BackColor = Color.Black
                    img(i).LoadAsync(changepath.pathchnage("C:\Galvevo\blankpage.jpg"))
                End If
                prv_ds.Dispose()
                ' "&" binds more loosely than "+" and "*", so the number is computed first: j=1,
                ' i=0 gives "Page-17".
                lblInfo(i).Text = "Page-" & j * 16 + i + 1
            Next i
            ' VarCurrentpage advances only after all 16 slots are filled, so the next click loads
            ' the following screen.
            VarCurrentpage = VarCurrentpage + 1
            cmbok_Click(sender, e)
        End If
    End Sub


End Class
