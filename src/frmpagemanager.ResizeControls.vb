' Steps a 16-page preview grid back by one page of sixteen and lays out the two thumbnail grids
' when the split panes change. The previous-page handler finds the center for the chosen center
' name, then queries each of the 16 page numbers for a preview image path and a publish count. It
' loads each image into img(k), records the stored path in lblpath(k) and colours the frame. The
' layout routine recomputes the size and position of every page and advert frame from the current
' SplitContainer panel sizes. The form-level state read or written here includes VarCurrentpage,
' ad_date, conn, db_name, the format strings dformat and dformat1, and the control arrays img,
' lblpath, lblInfo and lblpath_ad.
Imports System.Data.OleDb
Imports System.Data.Common.DbDataAdapter
Imports InnovasysUnoConverter
Imports PDFView

Partial Public Class frmpagemanager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves to the previous set of 16 pages for the edition and center in the combo boxes, using a
    ''' window that runs from 04:00 on the day before the picked date to 04:00 on the picked date.
    ''' It then calls cmbok_Click with the lowered page number.
    ''' </summary>
    Private Sub PictureBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        Dim j As Integer
        Dim k As Integer
        Dim n As Integer
        Dim sql As String
        Dim ds As New DataSet
        Dim ds1 As DataSet
        Dim centercode As String
        ' Both bounds are built as strings: the date's text form, which follows the current
        ' culture, with " 04:00:00" appended. Convert.ToDateTime parses them back below, so they
        ' must parse in the same culture.
        Dim fromdate As String = CDate(dtfrom.Value.AddDays(-1)) & " 04:00:00"
        Dim todate As String = CDate(dtfrom.Value) & " 04:00:00"
        ' Keeps the day before the picked date in form-level state for other handlers to read.
        ad_date = dtfrom.Value.AddDays(-1)
        ' Single quotes in the center name are doubled so the name stays inside the SQL string
        ' literal.
        sql = "select centercode from centers where description='" & Replace(Cmb_center.Text, "'", "''") & "'"
        ds = conn.getqueryresult(sql)
        ' If no center matches, centercode stays Nothing and is concatenated as an empty string,
        ' so the preview query then matches only editions with an empty centercode.
        If ds.Tables(0).Rows.Count > 0 Then
            centercode = ds.Tables(0).Rows(0).Item(0).ToString
        Else
        End If

        ' VarCurrentpage is 1-based and j is 0-based. On page 1, j is 0 and the handler stops
        ' before any control is changed.
        j = VarCurrentpage - 1
        If j < 0 Then
            MsgBox("You are on first page..", MsgBoxStyle.Information, "GalveVo")
            Exit Sub
        End If

        ' All 16 thumbnails are cleared first, so a page that finds no row never keeps the image
        ' from the page shown before.
        For k = 0 To 15
            img(k).Image = Nothing
        Next

        Dim ipath As String
        For k = 0 To 15
            ' Both branches give the same page number. With j = 0 and k = 4, "0" & "5" converts to
            ' 5. With j = 2 and k = 0, the formula gives 2*16 + 1 = 33.
            If j = 0 Then
                n = CInt(CStr(0) & CStr(k + 1))
            Else
                n = (j * 16) + (k + 1)
            End If
            sql = ""
            ds1 = New DataSet
            ' The "sql" branch uses TOP 1 and parses the date strings with Convert.ToDateTime. The
            ' other branch uses LIMIT 1 and Format. Both return at most the first pagepreview row
            ' for the page.
            If db_name = "sql" Then
                ' The rel column counts tbl_pageout rows for the edition and page whose pagedate
                ' is inside the window, with both ends inclusive. The outer filter also limits the
                ' edition to the resolved centercode and takes previews at or after the start and
                ' before the end.
                sql = "Select editioncode,pageno,previewdate,previewimagepath,(select top 1 count(*) from tbl_pageout " & _
" where pagedate>='" & Convert.ToDateTime(fromdate).ToString(dformat) & "' and pagedate<='" & Convert.ToDateTime(todate).ToString(dformat) & _
"' and editioncode=(select editioncode from editions where description='" & Replace(Trim(cmbeditions.Text), "'", "''") & "') and pageno= " & n & _
") as rel from pagepreview where editioncode=(select editioncode from editions where description='" & Replace(Trim(cmbeditions.Text), "'", "''") & _
"' and centercode='" & centercode & "') and pageno= " & n & "   and previewdate>='" & Convert.ToDateTime(fromdate).ToString(dformat1) & _
"' and previewdate<'" & Convert.ToDateTime(todate).ToString(dformat1) & "'"
            Else
                ' This builds the same query for the non-"sql" database. The date bounds are
                ' formatted directly rather than parsed first, and LIMIT 1 ends both the count
                ' subquery and the outer query.
                sql = "Select editioncode,pageno,previewdate,previewimagepath,(select count(*) from tbl_pageout " & _
" where pagedate>='" & Format(CDate(dtfrom.Value.AddDays(-1)) & " 04:00:00", dformat) & "' and pagedate<='" & Format(CDate(dtfrom.Value) & " 04:00:00", dformat) & _
"' and editioncode=(select editioncode from editions where description='" & Replace(Trim(cmbeditions.Text), "'", "''") & "') and pageno= " & n & _
" limit 1) as rel from pagepreview where editioncode=(select editioncode from editions where description='" & Replace(Trim(cmbeditions.Text), "'", "''") & _
"' and centercode='" & centercode & "') and pageno= " & n & "   and previewdate>='" & Format(dtfrom.Value.AddDays(-1), dformat1) & _
"' and previewdate<'" & Format(dtfrom.Value, dformat1) & "' limit 1"
            End If

            ' getqueryresult is expected to return a DataSet with at least one table, because
            ' Tables(0) is read with no check.
            ds1 = conn.getqueryresult(sql)
            If ds1.Tables(0).Rows.Count > 0 Then
                ' The stored path goes into lblpath(k) unchanged. The image that is actually
                ' loaded is a variant with "10" placed before the extension.
                ipath = ds1.Tables(0).Rows(0).Item("previewimagepath")
                lblpath(k).Text = ipath
                ' Inserts "10" before the last dot, so "pages\A1.jpg" becomes "pages\A110.jpg".
                ' The path needs a dot: with none, InStrRev returns 0, the length passed to Mid
                ' becomes -1, and Mid raises an exception.
                ipath = Mid(ipath, 1, InStrRev(ipath, ".") - 1) & "10" & Mid(ipath, InStrRev(ipath, "."), Len(ipath))
                ' WaitOnLoad = False lets LoadAsync return at once, so the loop does not block on
                ' disk reads for each of the 16 images.
                img(k).WaitOnLoad = False
                img(k).LoadAsync(ipath)
                ' Dir returns an empty string when the file does not exist. The blank page load is
                ' then started in its place; the async load begun on the line above is replaced by
                ' this second load.
                If Dir(ipath) = "" Then img(k).LoadAsync(changepath.pathchnage("C:\Galvevo\blankpage.jpg"))
                ' A green frame marks a page that has at least one tbl_pageout row in the window,
                ' and black marks one with none. A DBNull in rel would make CInt throw.
                If CInt(ds1.Tables(0).Rows(0).Item("rel")) > 0 Then
                    img(k).BackColor = Color.Green
                Else
                    img(k).BackColor = Color.Black
                End If
            Else
                ' When no preview row exists, the frame is black and shows the blank page, the
                ' same as a page that was never published.
                img(k).BackColor = Color.Black
                img(k).LoadAsync(changepath.pathchnage("C:\Galvevo\blankpage.jpg"))
            End If
            ds1.Dispose()
            ' & binds more loosely than +, so the number is computed first. With j = 2 and k = 0,
            ' the label reads "Page-33".
            lblInfo(k).Text = "Page-" & (j * 16) + k + 1
        Next
        ' The page counter is lowered only after all 16 slots are filled, and cmbok_Click is then
        ' run with the new value.
        VarCurrentpage = VarCurrentpage - 1
        cmbok_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Bound to SplitContainer2.Move with an empty body, so moving the container starts no relayout
    ''' here.
    ''' </summary>
    Private Sub SplitContainer2_Panel1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitContainer2.Move

    End Sub

    ''' <summary>
    ''' Any exception from resize_control is dropped, so dragging a splitter never shows an error
    ''' dialog. A layout that fails partway leaves the controls set before the failing line in their
    ''' new sizes.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved

        Try
            resize_control()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SplitContainer2_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer2.SplitterMoved

        Try
            resize_control()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lays out two 8 × 2 grids of frames: page frames in SplitContainer2.Panel1 and advert frames
    ''' in Panel2. Each frame is an outer _Picture1_n or _Ad_Picture1_n that holds a PictureBox and
    ''' an info label.
    ''' </summary>
    Private Sub resize_control()
        Dim vheight As Integer

        Dim hheight As Integer

        Dim vwidth As Integer
        Dim hwidth As Integer
        ' Assigning the Double from / to an Integer rounds to the nearest value (ties to even), so
        ' a panel 1000 wide gives 125, and 1004 wide gives 125.5, rounded to 126.
        vwidth = SplitContainer2.Panel1.Width / 8
        vheight = (SplitContainer2.Panel1.Height - Panel1.Height) / 2
        hwidth = SplitContainer2.Panel1.Width / 8
        hheight = SplitContainer2.Panel2.Height / 2

        ' For a panel 600 high, the outer frame is 300 - 33 + 7 = 274 and the inner picture is 300
        ' - 50 + 7 = 257. The label then sits at 259, just below the picture.
        _Picture1_0.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox1.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_0.Top = PictureBox1.Height + 2
        _Picture1_0.Width = vwidth - 4
        PictureBox1.Width = vwidth - 11
        _lblInfo_0.Width = PictureBox1.Width
        ' Each Left in the top row is n times the frame width plus a growing gap. With width 121,
        ' frames 1, 2 and 3 sit at 127, 250 and 374. Frame 0's Left is never set here.
        _Picture1_1.Left = _Picture1_0.Width + 6
        _Picture1_1.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox2.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        ' Every label's Top is taken from PictureBox1's height. This works because all 16 pictures
        ' in the grid are given that same height.
        _lblInfo_1.Top = PictureBox1.Height + 2
        _Picture1_1.Width = vwidth - 4
        PictureBox2.Width = vwidth - 11
        _lblInfo_1.Width = PictureBox1.Width
        _Picture1_2.Left = _Picture1_1.Width * 2 + 8
        _Picture1_2.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox3.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_2.Top = PictureBox1.Height + 2
        _Picture1_2.Width = vwidth - 4
        PictureBox3.Width = vwidth - 11
        _lblInfo_2.Width = PictureBox1.Width
        _Picture1_3.Left = _Picture1_2.Width * 3 + 11
        _Picture1_3.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox4.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_3.Top = PictureBox1.Height + 2
        _Picture1_3.Width = vwidth - 4
        PictureBox4.Width = vwidth - 11
        _lblInfo_3.Width = PictureBox1.Width
        _Picture1_4.Left = _Picture1_3.Width * 4 + 13
        _Picture1_4.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox5.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_4.Top = PictureBox1.Height + 2
        _Picture1_4.Width = vwidth - 4
        PictureBox5.Width = vwidth - 11
        _lblInfo_4.Width = PictureBox1.Width
        _Picture1_5.Left = _Picture1_4.Width * 5 + 15
        _Picture1_5.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox6.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_5.Top = PictureBox1.Height + 2
        _Picture1_5.Width = vwidth - 4
        PictureBox6.Width = vwidth - 11
        _lblInfo_5.Width = PictureBox1.Width
        _Picture1_6.Left = _Picture1_5.Width * 6 + 17
        _Picture1_6.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox7.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_6.Top = PictureBox1.Height + 2
        _Picture1_6.Width = vwidth - 4
        PictureBox7.Width = vwidth - 11
        _lblInfo_6.Width = PictureBox1.Width
        _Picture1_7.Left = _Picture1_6.Width * 7 + 19
        _Picture1_7.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox8.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_7.Top = PictureBox1.Height + 2
        _Picture1_7.Width = vwidth - 4
        PictureBox8.Width = vwidth - 11
        _lblInfo_7.Width = PictureBox1.Width
        ' The second row starts 16 pixels below the first row's frame height, so 290 for a 274
        ' frame. Frames 8 to 15 copy the Left of frames 0 to 7, so each column lines up.
        _Picture1_8.Top = _Picture1_0.Height + 16
        _Picture1_8.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox9.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_8.Top = PictureBox1.Height + 2
        _Picture1_8.Width = vwidth - 4
        PictureBox9.Width = vwidth - 11
        _lblInfo_8.Width = PictureBox1.Width
        _Picture1_9.Top = _Picture1_0.Height + 16
        _Picture1_9.Left = _Picture1_1.Left
        _Picture1_9.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox10.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_9.Top = PictureBox1.Height + 2
        _Picture1_9.Width = vwidth - 4
        PictureBox10.Width = vwidth - 11
        _lblInfo_9.Width = PictureBox1.Width
        _Picture1_10.Top = _Picture1_0.Height + 16
        _Picture1_10.Left = _Picture1_2.Left
        _Picture1_10.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox11.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_10.Top = PictureBox1.Height + 2
        _Picture1_10.Width = vwidth - 4
        PictureBox11.Width = vwidth - 11
        _lblInfo_10.Width = PictureBox1.Width
        _Picture1_11.Top = _Picture1_0.Height + 16
        _Picture1_11.Left = _Picture1_3.Left
        _Picture1_11.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox12.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_11.Top = PictureBox1.Height + 2
        _Picture1_11.Width = vwidth - 4
        PictureBox12.Width = vwidth - 11
        _lblInfo_11.Width = PictureBox1.Width
        _Picture1_12.Top = _Picture1_0.Height + 16
        _Picture1_12.Left = _Picture1_4.Left
        _Picture1_12.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox13.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_12.Top = PictureBox1.Height + 2
        _Picture1_12.Width = vwidth - 4
        PictureBox13.Width = vwidth - 11
        _lblInfo_12.Width = PictureBox1.Width
        _Picture1_13.Top = _Picture1_0.Height + 16
        _Picture1_13.Left = _Picture1_5.Left
        _Picture1_13.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox14.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_13.Top = PictureBox1.Height + 2
        _Picture1_13.Width = vwidth - 4
        PictureBox14.Width = vwidth - 11
        _lblInfo_13.Width = PictureBox1.Width
        _Picture1_14.Top = _Picture1_0.Height + 16
        _Picture1_14.Left = _Picture1_6.Left
        _Picture1_14.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox15.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_14.Top = PictureBox1.Height + 2
        _Picture1_14.Width = vwidth - 4
        PictureBox15.Width = vwidth - 11
        _lblInfo_14.Width = PictureBox1.Width
        _Picture1_15.Top = _Picture1_0.Height + 16
        _Picture1_15.Left = _Picture1_7.Left
        _Picture1_15.Height = CInt((SplitContainer2.Panel1.Height / 2) - 33) + 7
        PictureBox16.Height = CInt((SplitContainer2.Panel1.Height / 2) - 50) + 7
        _lblInfo_15.Top = PictureBox1.Height + 2
        _Picture1_15.Width = vwidth - 4
        PictureBox16.Width = vwidth - 11
        _lblInfo_15.Width = PictureBox1.Width
        ' The group box is resized after the frames and Panel1 takes its width, so the strip above
        ' the pages spans the whole pane.
        GroupBox1.Height = SplitContainer2.Panel1.Height - 30
        GroupBox1.Width = SplitContainer2.Panel1.Width - 5
        Panel1.Width = GroupBox1.Width

        ' The advert grid repeats the page grid using Panel2's height and the same width unit. Its
        ' second row sits 18 pixels down rather than 16.
        _Ad_Picture1_0.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox1.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_0.Top = PicBox1.Height + 2
        _Ad_Picture1_0.Width = hwidth - 4
        PicBox1.Width = hwidth - 11
        _Ad_lblInfo_0.Width = PicBox1.Width
        _Ad_Picture1_1.Left = _Ad_Picture1_0.Width + 6
        _Ad_Picture1_1.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox2.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_1.Top = PicBox1.Height + 2
        _Ad_Picture1_1.Width = hwidth - 4
        PicBox2.Width = hwidth - 11
        _Ad_lblInfo_1.Width = PicBox1.Width
        _Ad_Picture1_2.Left = _Ad_Picture1_1.Width * 2 + 8
        _Ad_Picture1_2.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox3.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_2.Top = PicBox1.Height + 2
        _Ad_Picture1_2.Width = hwidth - 4
        PicBox3.Width = hwidth - 11
        _Ad_lblInfo_2.Width = PicBox1.Width
        _Ad_Picture1_3.Left = _Ad_Picture1_2.Width * 3 + 11
        _Ad_Picture1_3.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox4.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_3.Top = PicBox1.Height + 2
        _Ad_Picture1_3.Width = hwidth - 4
        PicBox4.Width = hwidth - 11
        _Ad_lblInfo_3.Width = PicBox1.Width
        _Ad_Picture1_4.Left = _Ad_Picture1_3.Width * 4 + 13
        _Ad_Picture1_4.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox5.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_4.Top = PicBox1.Height + 2
        _Ad_Picture1_4.Width = hwidth - 4
        PicBox5.Width = hwidth - 11
        _Ad_lblInfo_4.Width = PicBox1.Width
        _Ad_Picture1_5.Left = _Ad_Picture1_4.Width * 5 + 15
        _Ad_Picture1_5.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox6.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_5.Top = PicBox1.Height + 2
        _Ad_Picture1_5.Width = hwidth - 4
        PicBox6.Width = hwidth - 11
        _Ad_lblInfo_5.Width = PicBox1.Width
        _Ad_Picture1_6.Left = _Ad_Picture1_5.Width * 6 + 17
        _Ad_Picture1_6.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox7.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_6.Top = PicBox1.Height + 2
        _Ad_Picture1_6.Width = hwidth - 4
        PicBox7.Width = hwidth - 11
        _Ad_lblInfo_6.Width = PicBox1.Width
        _Ad_Picture1_7.Left = _Ad_Picture1_6.Width * 7 + 19
        _Ad_Picture1_7.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox8.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_7.Top = PicBox1.Height + 2
        _Ad_Picture1_7.Width = hwidth - 4
        PicBox8.Width = hwidth - 11
        _Ad_lblInfo_7.Width = PicBox1.Width
        _Ad_Picture1_8.Top = _Ad_Picture1_0.Height + 18
        _Ad_Picture1_8.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox9.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_8.Top = PicBox1.Height + 2
        _Ad_Picture1_8.Width = hwidth - 4
        PicBox9.Width = hwidth - 11
        _Ad_lblInfo_8.Width = PicBox1.Width
        _Ad_Picture1_9.Top = _Ad_Picture1_0.Height + 18
        _Ad_Picture1_9.Left = _Ad_Picture1_1.Left
        _Ad_Picture1_9.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox10.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_9.Top = PicBox1.Height + 2
        _Ad_Picture1_9.Width = hwidth - 4
        PicBox10.Width = hwidth - 11
        _Ad_lblInfo_9.Width = PicBox1.Width
        _Ad_Picture1_10.Top = _Ad_Picture1_0.Height + 18
        _Ad_Picture1_10.Left = _Ad_Picture1_2.Left
        _Ad_Picture1_10.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox11.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_10.Top = PicBox1.Height + 2
        _Ad_Picture1_10.Width = hwidth - 4
        PicBox11.Width = hwidth - 11
        _Ad_lblInfo_10.Width = PicBox1.Width
        _Ad_Picture1_11.Top = _Ad_Picture1_0.Height + 18
        _Ad_Picture1_11.Left = _Ad_Picture1_3.Left
        _Ad_Picture1_11.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox12.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_11.Top = PicBox1.Height + 2
        _Ad_Picture1_11.Width = hwidth - 4
        PicBox12.Width = hwidth - 11
        _Ad_lblInfo_11.Width = PicBox1.Width
        _Ad_Picture1_12.Top = _Ad_Picture1_0.Height + 18
        _Ad_Picture1_12.Left = _Ad_Picture1_4.Left
        _Ad_Picture1_12.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox13.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_12.Top = PicBox1.Height + 2
        _Ad_Picture1_12.Width = hwidth - 4
        PicBox13.Width = hwidth - 11
        _Ad_lblInfo_12.Width = PicBox1.Width
        _Ad_Picture1_13.Top = _Ad_Picture1_0.Height + 18
        _Ad_Picture1_13.Left = _Ad_Picture1_5.Left
        _Ad_Picture1_13.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox14.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_13.Top = PicBox1.Height + 2
        _Ad_Picture1_13.Width = hwidth - 4
        PicBox14.Width = hwidth - 11
        _Ad_lblInfo_13.Width = PicBox1.Width
        _Ad_Picture1_14.Top = _Ad_Picture1_0.Height + 18
        _Ad_Picture1_14.Left = _Ad_Picture1_6.Left
        _Ad_Picture1_14.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox15.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_14.Top = PicBox1.Height + 2
        _Ad_Picture1_14.Width = hwidth - 4
        PicBox15.Width = hwidth - 11
        _Ad_lblInfo_14.Width = PicBox1.Width
        _Ad_Picture1_15.Top = _Ad_Picture1_0.Height + 18
        _Ad_Picture1_15.Left = _Ad_Picture1_7.Left
        _Ad_Picture1_15.Height = CInt((SplitContainer2.Panel2.Height / 2) - 33) + 7
        PicBox16.Height = CInt((SplitContainer2.Panel2.Height / 2) - 50) + 7
        _Ad_lblInfo_15.Top = PicBox1.Height + 2
        _Ad_Picture1_15.Width = hwidth - 4
        PicBox16.Width = hwidth - 11
        _Ad_lblInfo_15.Width = PicBox1.Width
        GroupBox2.Height = SplitContainer2.Panel2.Height - 30
        GroupBox2.Width = SplitContainer2.Panel2.Width - 5
        ' The progress bar is given the pane width here, and its Top is set below the group box at
        ' the end.
        ProgressBar1.Width = SplitContainer2.Panel2.Width - 5
        DGVCompleted.Width = SplitContainer1.Panel2.Width - 10
        DGVUnderProc.Width = SplitContainer1.Panel2.Width - 10

        DGV_ADVT.Width = SplitContainer1.Panel2.Width - 10

        Panel2.Width = SplitContainer1.Panel2.Width - 10
        Panel3.Width = SplitContainer1.Panel2.Width - 10
        Panel4.Width = SplitContainer1.Panel2.Width - 10

        ' The new column width depends on the column's current width. A grid 400 wide with column
        ' 3 at 100 sets it to 211, and a second call with the same grid width gives 100. Repeated
        ' splitter moves therefore alternate the value, and a result below the column's minimum
        ' width throws, which the caller drops.
        DGVCompleted.Columns(3).Width = DGVCompleted.Width - DGVCompleted.Columns(3).Width - 89
        DGVUnderProc.Columns(2).Width = DGVUnderProc.Width - DGVUnderProc.Columns(2).Width - 89
        ProgressBar1.Top = GroupBox2.Height + 4
    End Sub

    ''' <summary>
    ''' Sets the initial splitters from the primary screen size. On a 1366 × 768 screen,
    ''' SplitContainer1 is split at 1366 - 388 = 978 and SplitContainer2 at (768 - 54) / 2 + 10 =
    ''' 367.
    ''' </summary>
    Private Sub resize_panel()

        SplitContainer1.SplitterDistance = (Screen.PrimaryScreen.Bounds.Width) - 54 - 334
        SplitContainer2.SplitterDistance = CInt(((Screen.PrimaryScreen.Bounds.Height) - 54) / 2) + 10
    End Sub

    ''' <summary>
    ''' Opens the page log for the chosen edition. It passes ad_days as text through Page_Log's
    ''' hdnday control and shows the form's default instance.
    ''' </summary>
    Private Sub btnlog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlog.Click

        ' Only an empty edition text is rejected. Any other text, even one not in the list, passes
        ' to the log form.
        If cmbeditions.Text = "" Then
            MsgBox("Please select edition", MsgBoxStyle.Information, "GalveVo")
            Exit Sub
        End If
        Page_Log.hdnday.Text = ad_days.ToString
        Page_Log.Show()
    End Sub

    Private Sub PicBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox1.DoubleClick
        ' Each double-click creates a new FullPreview_AD window, so repeated double-clicks open
        ' separate windows rather than reusing one.
        Dim f As New FullPreview_AD

        ' The full-size advert file carries a "-10" suffix; for example, "ads/A1.JPG" is
        ' checked as "ads/A1-10.JPG". Replace changes every ".JPG" in the path, including any
        ' in folder names. The path keeps its case (file names are case-sensitive here).
        If System.IO.File.Exists(lblpath_ad(0).Text.Replace(".JPG", "-10.JPG")) Then
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(0).Text.Replace(".JPG", "-10.JPG"))
        Else
            ' Falls back to the stored path as it is when no "-10" variant exists on disk.
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(0).Text)
        End If
        ' Show is non-modal, so the manager form stays usable while the preview is open.
        f.Show()
    End Sub

    ''' <summary>
    ''' The single-click handlers for the first two advert thumbnails do nothing. Opening the
    ''' preview is done only by the double-click handler above.
    ''' </summary>
    Private Sub PicBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox1.Click

    End Sub

    Private Sub PicBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox2.Click

    End Sub
End Class
