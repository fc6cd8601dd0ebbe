' Gives the desk-incharge form its story-grid layout, printing, pull-back and assignment-menu
' behaviour, plus several menu and toolbar actions. Column order is written to and read from an
' XML file under the startup folder, named by Empcode and cavarcode, so each employee and basket
' keeps its own layout. Printing is split between ToolStripprint_Click, which resets the shared
' mRowv and newpagev, and PrintDocument2_PrintPage, which resumes from them on every page.
' Pull-back and the assignment menu go through conn and double the quotes in every string they
' splice into SQL.
Imports System.IO.StringReader
Imports System.Xml
Imports System.Data.OleDb
Imports Microsoft.VisualBasic

Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one DipInd/DipCol pair per column inside a single Table element. The loop starts at
    ''' 1, so column 0 never gets an entry and keeps its place on load. ReadXml later infers the
    ''' repeated elements as two child tables, which is why LoadColumnOrder pairs row i of table 1
    ''' with row i of table 2.
    ''' </summary>
    Private Sub SaveColumnOrder()
        Dim order(DataGridViewStory.ColumnCount - 1) As String
        Dim colname(DataGridViewStory.ColumnCount - 1) As String

        Dim strXMLd, strcolhead As String

        strcolhead = ""
        ' Save in the order currently defined in the grid
        For q As Integer = 1 To DataGridViewStory.ColumnCount - 1
            Dim gridCol As DataGridViewColumn = DataGridViewStory.Columns(q)
            order(q) = gridCol.DisplayIndex
            strcolhead &= "<DipInd>" & gridCol.DisplayIndex & "</DipInd>" & vbCrLf
            strcolhead &= "<DipCol>" & gridCol.Name & "</DipCol>" & vbCrLf
        Next q
        Dim strXMH As String
        strXMH = "<?xml version=""1.0"" standalone=""yes""?>" & vbCrLf
        strXMH &= "<NewDataSet>" & vbCrLf
        strXMH &= "<Table>" & vbCrLf
        strXMH &= strcolhead & vbCrLf
        strXMH &= "</Table>" & vbCrLf
        strXMH &= "</NewDataSet>" & vbCrLf

        ' Empcode E12 in basket My_Bas gives E12My_Bas.xml beside the executable. A StreamWriter
        ' opened with only a path replaces any earlier file rather than appending to it.
        strXMLd = Application.StartupPath & "\" & Empcode & cavarcode & ".xml"
        Dim t As New IO.StreamWriter(strXMLd)
        t.WriteLine(strXMH)
        t.Flush()
        t.Close()
        gcol = 0

    End Sub
    ''' <summary>
    ''' Returns quietly when the file is missing. The empty Catch means an unreadable file also
    ''' leaves the grid as it was, or partly reordered if the failure comes midway.
    ''' </summary>
    Private Sub LoadColumnOrder()
        ' Get out if file not exist
        If (Not IO.File.Exists(Application.StartupPath & "\" & Empcode & cavarcode & ".xml")) Then Exit Sub

        Dim ds As New DataSet
        ' Load settings
        Try

            ds.ReadXml(Application.StartupPath & "\" & Empcode & cavarcode & ".xml")

            If ds.Tables.Count <> 0 Then
                ' Rows are matched by position, display index from table 1 and column name from
                ' table 2. A saved name that is no longer in the grid ends the loop in the Catch.
                For i As Integer = 0 To ds.Tables(1).Rows.Count - 1
                    ' After many experiments we finally found the correct
                    ' syntax to assign a non-string value to the column
                    DataGridViewStory.Columns.Item(ds.Tables(2).Rows(i).Item(0)).DisplayIndex = ds.Tables(1).Rows(i).Item(0)
                Next

            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridViewStory_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewStory.ColumnHeaderMouseClick

        gcol = 0

    End Sub

    Private Sub SetColumnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetColumnToolStripMenuItem.Click
        SaveColumnOrder()
    End Sub

    Private Sub tmrloadpic_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrloadpic.Tick

        load_arr_pic()

    End Sub

    ''' <summary>
    ''' Toggles the picture timer, but only when arr_pic_load has more than one element. With one
    ''' element or none, the click does nothing. CellContentClick also switches the timer off.
    ''' </summary>
    Private Sub pbattachpic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbattachpic.Click
        If arr_pic_load.Length > 1 Then
            If Not tmrloadpic.Enabled Then
                tmrloadpic.Enabled = True

            Else
                tmrloadpic.Enabled = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Takes a story in the For_App basket back into the current employee's hands. It stops if any
    ''' other employee has an employeework row for the story. Otherwise, in order, it reads the
    ''' highest version, adds a StoryAssignment header, blocks the existing detail rows, adds a
    ''' detail row for the next version, copies the latest authored storyinfo row as that version,
    ''' logs the pull-back and reloads through comgo_Click. Reading the version first keeps both new
    ''' rows on the same number: highest version 3 gives rows for version 4.
    ''' </summary>
    Private Sub PullStoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PullStoryToolStripMenuItem.Click
        Dim blnrowselect = False
        Dim strquery As String = ""
        Dim intversion As Integer
        Dim mstorver As Integer

        ' Each selected cell overwrites mrow. When cells from several rows are selected, the row
        ' of the last cell enumerated is used.
        For Each row As DataGridViewCell In DataGridViewStory.SelectedCells
            mrow = row.RowIndex
            blnrowselect = True
        Next

        If blnrowselect = False Then
            MsgBox("Please select story", MsgBoxStyle.Information, "GalveVo")
        Else

            storycode = getfunction.getgridval(DataGridViewStory, "Storycode", CInt(mrow))

            If LCase(cavarcode) = "for_app" Then
                If Not storycode = "" Then


                    Dim ds_sql As New Data.DataSet

                    strquery = "select (select displayname from employee where employee.EMPLOYEECODE=employeework.empcode) as name,isnull((select IPADD from logtrack where logtrack.LOGIN_NAME=employeework.empcode),'') as ipadd  from employeework where storycode='" & Replace(storycode, "'", "''") & "' and empcode<>'" & Replace(Empcode, "'", "''") & "'"
                    strquery = convertquery.changequery(strquery)

                    ds_sql = conn.getqueryresult(strquery)
                    If ds_sql.Tables(0).Rows.Count > 0 Then
                        MsgBox("Story is being used by " & ds_sql.Tables(0).Rows(0)("name").ToString)
                        Exit Sub
                    End If
                    ds_sql.Dispose()
                    ds_sql = Nothing

                    strquery = "select max(version) from storyinfo where storycode='" & Replace(storycode, "'", "''") & "'"


                    ds_sql = conn.getqueryresult(strquery)

                    ' Assumes the story has at least one storyinfo row. A NULL maximum cannot go
                    ' through CInt, and the exception leaves this handler.
                    intversion = CInt(ds_sql.Tables(0).Rows(0).Item(0))
                    Dim ds_max_sno As New Data.DataSet
                    Dim max_sno As Integer

                    strquery = "Select max(Sno) from StoryAssignment"


                    ds_max_sno = conn.getqueryresult(strquery)
                    ' An empty StoryAssignment table yields NULL, so numbering starts at 1.
                    ' Otherwise the new Sno is one above the highest, e.g. 41 gives 42. The same
                    ' Sno links the header to the detail row below.
                    If IsDBNull(ds_max_sno.Tables(0).Rows(0).ItemArray(0)) Then
                        max_sno = 1
                    Else
                        max_sno = ds_max_sno.Tables(0).Rows(0).ItemArray(0) + 1
                    End If
                    ds_max_sno.Dispose()
                    ds_max_sno = Nothing

                    strquery = "Insert into StoryAssignment(Sno,AssignedBy,CENTERCODE) values(" & max_sno & ",'" & Replace(Empcode, "'", "''") & "'," & usercentercode & ")"

                    conn.executenonquery1(strquery)

                    ' Every existing detail row of the story is set to blocked='Y' before the new
                    ' detail row is inserted, so the new row is the only one this update does not
                    ' touch.
                    strquery = "update storyassignmentdetails set blocked='Y' where storycode='" & Replace(storycode, "'", "''") & "'"

                    conn.executenonquery1(strquery)
                    strquery = "Insert into StoryAssignmentDetails(Sno,Assignedto,StoryCode,VersionCode,DueDate,InchargePriority,Comments) values (" & max_sno & ",'" & Replace(Empcode, "'", "''") & "','" & Replace(storycode, "'", "''") & "'," & intversion + 1 & ",getdate(),'',null)"
                    strquery = convertquery.changequery(strquery)
                    conn.executenonquery1(strquery)

                    ' Copies only the row at the story's highest version, and only if its author
                    ' is not NULL. Otherwise no storyinfo row is added, although the assignment
                    ' rows above already exist. The copy gets status TempSave, the next version,
                    ' the current time for STORYDATE and TDATE, and empty AUTHOR, OWNER, ASSIGNED
                    ' and Action_TakenBy. Every other column is carried over.
                    strquery = "insert into storyinfo(STORYCODE,	HEADING,	COMMENTS,	KEYWORDS,	SOURCE,	REFERENCEINFO,	STATUS,	VERSION,	MULTIPLECENTERS,	PUBLISHED,	AUTHOR,	OWNER,	FILEPATH,	DATEINTENDED,	PRIORITY,	SOURCECODE,	STORYDATE,	STORY,	LANGUAGECODE,	ASSIGNED,	DESKCODE,	DESKPRIORITY,	STYFILE,	NEWSTORY,	TEXTFILE,	TDATE,	SLUG,	COLS,	DEPTH,	ISPRESSRELEASE,	NO_OF_STORY,	MARKER,	ArchiveStoryCode,	TransferStoryCode,	Pickedby,	mergecoode,	category,	Publicationcode,	Manual_Filename,	Article_type,	Email_Reference,	Reference_Filename,	Mail_To,	Action_TakenBy,	Is_Reference,	Is_Accepted,	Is_Hardcopy,	Page_Acquired,	Article_Reference_Number,	Acknowledgement_Sent,	ProofReadBy,	Original_Author,	Wire_Id,	CenterCode,	ASSIGNEDFILENAME)(select STORYCODE,HEADING,COMMENTS,KEYWORDS,SOURCE,REFERENCEINFO,'TempSave'," & intversion + 1 & ",MULTIPLECENTERS,PUBLISHED,'','',FILEPATH,DATEINTENDED,PRIORITY,SOURCECODE,getdate(),STORY,LANGUAGECODE,'',DESKCODE,DESKPRIORITY,STYFILE,NEWSTORY,TEXTFILE,getdate(),SLUG,COLS,DEPTH,ISPRESSRELEASE,NO_OF_STORY,MARKER,ArchiveStoryCode,TransferStoryCode,Pickedby,mergecoode,category,publicationcode,manual_filename,article_type,email_reference,reference_filename,mail_to,'',Is_Reference,Is_Accepted as Is_Acpt,Is_Hardcopy,Page_Acquired as Pg_Aq,Article_Reference_Number as Ref_No,Acknowledgement_Sent,ProofReadBy,Original_Author,wire_id,centercode,ASSIGNEDFILENAME from storyinfo where storycode='" & Replace(storycode, "'", "''") & "' AND VERSION=(select max(version) from storyinfo b where b.storycode=storyinfo.storycode) and author is not null)"
                    strquery = convertquery.changequery(strquery)
                    conn.executenonquery1(strquery)

                    Dim strstmessage As String = "-> " & EmployeeName & " PullBack from submit at " & Date.Now.ToLongTimeString & vbNewLine
                    getfunction.Storylog(storycode, strstmessage)

                    comgo_Click(sender, e)
                End If
            End If


        End If
    End Sub

    Private Sub AboutMeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMeToolStripMenuItem.Click
        FrmAbout.ShowDialog()
    End Sub

    Private Sub HelpTopicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpTopicToolStripMenuItem.Click

    End Sub
    Private Sub ToolStripMenuassign_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuassign.MouseEnter
        fill_emp_tree()

    End Sub
    ''' <summary>
    ''' Rebuilt on every MouseEnter of the assign menu, so the online markers reflect that moment. A
    ''' 'Bv' permission row with criteria lists employees of the desks in the criteria. No row, or
    ''' empty criteria (through the BHv label), lists employees of the user's own desk, centre and
    ''' publication. The method uses the form's shared ds and i and clears both at the end.
    ''' </summary>
    Private Sub fill_emp_tree()
        ToolStripMenuassign.DropDownItems.Clear()
        Dim str_get_deskcode As String
        Dim str_deskcode As String

        str_get_deskcode = "select criteria" & " from userpermissions where permissioncode='Bv' and employeecode='" & Replace(Empcode, "'", "''") & "'"
        ds = conn.getqueryresult(str_get_deskcode)
        Dim str As String
        str = ""
        i = 0
        If ds.Tables(0).Rows.Count > 0 Then

            If ds.Tables(0).Rows(0).ItemArray(0).ToString = "" Then
                GoTo BHv

            Else
                str_deskcode = ds.Tables(0).Rows(0).ItemArray(0).ToString
                str_deskcode = DeskCodeList(str_deskcode)
                str = "Select firstname + ' ' + lastname as name,employeecode,dbo.LoginCheck(employeecode)as EMP" & " from employee where DeskCode in (" & str_deskcode & ") order by name"
            End If

        Else
BHv:        str = "Select firstname + ' ' + lastname as name,employeecode,dbo.LoginCheck(employeecode)as EMP" & " from employee where DeskCode=" & userdeskcode & " and CenterCode=" & usercentercode & " and publicationcode='" & Replace(publicationcode, "'", "''") & "'order by name"
        End If
        ds = Nothing
        If db_name = "mysql" Then
            str = convertquery.changequery(str)
        End If

        ds = conn.getqueryresult(str)
        For i = 0 To ds.Tables(0).Rows.Count - 1
            Dim eee As New System.Windows.Forms.ToolStripMenuItem
            eee.Name = ds.Tables(0).Rows(i).ItemArray(1).ToString
            eee.Text = ds.Tables(0).Rows(i).ItemArray(0).ToString
            ' The third column is the result of dbo.LoginCheck. Exactly 'Yes' gives the green
            ' icon; anything else, NULL included, gives the red one. The item's Name carries the
            ' employee code to HandleMenuItemEmpClick.
            If ds.Tables(0).Rows(i).ItemArray(2).ToString = "Yes" Then

                eee.Image = My.Resources._1400007600_circle_green
            Else
                eee.Image = My.Resources._1400007835_circle_red
            End If

            AddHandler eee.Click, AddressOf HandleMenuItemEmpClick
            ToolStripMenuassign.DropDownItems.Add(eee)
        Next
        str = ""
        i = 0
        ds = Nothing
    End Sub

    ''' <summary>
    ''' Splits on '~', trims each part and drops blank ones. A part that parses as a whole number,
    ''' sign allowed, is written back as plain digits without quotes; any other part is quoted, with
    ''' inner quotes doubled. For " +07~~ab'c" the result is 7,'ab''c'. Criteria with no non-blank
    ''' part gives an empty string.
    ''' </summary>
    Private Function DeskCodeList(ByVal criteria As String) As String
        Dim items As New System.Collections.Generic.List(Of String)
        For Each part As String In criteria.Split("~"c)
            Dim code As String = part.Trim()
            If code = "" Then Continue For
            Dim num As Long
            If Long.TryParse(code, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, num) Then
                items.Add(num.ToString(System.Globalization.CultureInfo.InvariantCulture))
            Else
                items.Add("'" & Replace(code, "'", "''") & "'")
            End If
        Next
        Return String.Join(",", items)
    End Function

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        frm_online_users.Show()
    End Sub

    ''' <summary>
    ''' Opens the PDF from the startup folder only if it exists, so a missing file gives no message.
    ''' The Catch shows the error with the expected path. The reporter help below works the same
    ''' way.
    ''' </summary>
    Private Sub DeskInchargeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeskInchargeToolStripMenuItem.Click
        Dim temp As Integer
        Try
            If IO.File.Exists(Application.StartupPath & "\DeskIn.pdf") Then
                temp = shellexecute(1, "", Application.StartupPath & "\DeskIn.pdf", "", "", 1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & Application.StartupPath & "\DeskIn.pdf")
        End Try
    End Sub

    Private Sub ReporterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReporterToolStripMenuItem.Click
        Dim temp As Integer
        Try
            If IO.File.Exists(Application.StartupPath & "\Reporter.pdf") Then
                temp = shellexecute(1, "", Application.StartupPath & "\Reporter.pdf", "", "", 1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & Application.StartupPath & "\Reporter.pdf")
        End Try
    End Sub

    ''' <summary>
    ''' PrintPage resumes from mRowv and prints a header line whenever newpagev is set. Both are
    ''' therefore reset before every print job.
    ''' </summary>
    Private Sub ToolStripprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripprint.Click
        newpagev = True
        mRowv = 0
        PrintDialog2.Document = PrintDocument2

        If PrintDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PrintDocument2.Print()
        End If
    End Sub
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        ' Mono draws a printer's text in points whatever the page unit: points, scaled to hundredths of an inch.
        e.Graphics.PageUnit = GraphicsUnit.Point
        ' Scaling by 0.72 lets the drawing code keep working in hundredths of an inch, the unit of
        ' MarginBounds. A left margin of 100 lands at 72 points, which is one inch.
        e.Graphics.Transform = New Drawing2D.Matrix(0.72, 0, 0, 0.72, 0, 0)

        Dim ds As New Data.DataSet
        Dim colsiz As String = ""
        Dim values As Object()
        ' Print widths come from the gridprep row for employee 'default' and this basket, as a
        ' comma-separated list by column position. With no row, values stays Nothing and every
        ' column uses its on-screen width.
        ds = conn.getqueryresult("select isnull(colsizes,'') as colsizes  from gridprep where EMPLOYEECODE='default' and cavar='" & Replace(cavarcode, "'", "''") & "'")
        If ds.Tables(0).Rows.Count > 0 Then
            colsiz = ds.Tables(0).Rows(0).Item(0).ToString
            values = colsiz.Split(",")
        End If

        Dim strFormat As New StringFormat(StringFormatFlags.LineLimit)
        strFormat.LineAlignment = StringAlignment.Center
        strFormat.Trimming = StringTrimming.EllipsisCharacter
        With DataGridViewStory
            Dim topMargin As Single = e.MarginBounds.Top
            Do While mRowv < .RowCount
                Dim dR As DataGridViewRow = .Rows(mRowv)
                Dim cellX As Single = e.MarginBounds.Left
                Dim cellY As Single = 0
                Dim colIdx As Integer = 0
                For Each dgvCell As DataGridViewCell In dR.Cells
                    Dim width As Integer
                    ' A numeric entry at this column's position wins; otherwise the cell's width
                    ' is used. With '0,120,x', column 1 gets 120 and column 2 its grid width. Any
                    ' width of 300 or more is then cut to 250.
                    If values IsNot Nothing AndAlso (colIdx <= values.Length - 1) AndAlso IsNumeric(values(colIdx)) Then
                        width = values(colIdx)
                    Else
                        width = dgvCell.Size.Width
                    End If
                    If width >= 300 Then
                        width = 250
                    End If
                    ' Column 0 and any width of 0 or less are skipped without advancing cellX, so
                    ' a 0 in colsizes drops that column without leaving a gap.
                    If width > 0 And colIdx <> 0 Then
                        Dim rectf As RectangleF = New RectangleF(cellX, topMargin, width, dgvCell.Size.Height)
                        e.Graphics.DrawRectangle(Pens.Black, rectf.Left, rectf.Top, rectf.Width, rectf.Height)
                        ' On a fresh page the current row supplies only the column headers. mRowv
                        ' is not advanced for that line, so the same row prints again as data on
                        ' the next line.
                        If (newpagev = True) Then
                            e.Graphics.DrawString(Me.DataGridViewStory.Columns(dgvCell.ColumnIndex).HeaderText, .Font, Brushes.Black, rectf, strFormat)
                        Else
                            ' Mono gives an image cell without a picture no formatted value (Nothing).
                            e.Graphics.DrawString(Convert.ToString(Me.DataGridViewStory.Rows(dgvCell.RowIndex).Cells(dgvCell.ColumnIndex).FormattedValue), .Font, Brushes.Black, rectf, strFormat)

                        End If
                        cellX += rectf.Width
                        cellY = Math.Max(cellY, rectf.Height)

                    End If
                    colIdx += 1
                Next
                If Not newpagev Then mRowv += 1
                newpagev = False
                ' Each line advances by its tallest drawn cell. The page ends when one more line
                ' of that height would pass the bottom margin. HasMorePages then asks for another
                ' page, and newpagev makes that page start with headers.
                topMargin += cellY
                If topMargin + cellY > e.MarginBounds.Bottom Then
                    e.HasMorePages = True
                    newpagev = True
                    Exit Sub

                End If
            Loop
            mRowv = 0
        End With
    End Sub

    ''' <summary>
    ''' Needs a selected story in sty_code_for_com. The heading and the first 200 characters of
    ''' StoryViewer are joined by '~' into one N-prefixed literal. The start date is now and the end
    ''' date one day later, both in dformat.
    ''' </summary>
    Private Sub ToolStripNewslist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripNewslist.Click
        If sty_code_for_com = "" Then
            MsgBox("Please select the story", MsgBoxStyle.Information, "Galvevo")
            Exit Sub
        End If

        Dim strquery As String
        Dim strstorydetail As String
        If StoryViewer.TextLength > 200 Then
            strstorydetail = StoryViewer.Text.Substring(0, 200)
        Else
            strstorydetail = StoryViewer.Text
        End If
        strquery = "insert into tbl_newslist(heading,start_date,enddate,deskcode,empcode,langcode,category,subcategory,centercode,status,refrencecode)values(N'" & Replace(txtheading.Text, "'", "''") & "~" & Replace(strstorydetail, "'", "''") & "','" & Format(Now, dformat) & "','" & Convert.ToDateTime(Now).AddDays(1).ToString(dformat) & "','" & Replace(userdeskcode, "'", "''") & "','" & Replace(Empcode, "'", "''") & "','3','','','" & Replace(usercentercode, "'", "''") & "','New','')"
        strquery = convertquery.changequery(strquery)
        conn.executenonquery1(strquery)
        MsgBox("Successfully Saved", MsgBoxStyle.Information, "Galvevo")

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

        ' The login name and password are URL-encoded, so spaces, & or = inside them do not split
        ' the query string.
        Dim intLibraryURL As String = fill_language.libraryURL & "?username=" & System.Net.WebUtility.UrlEncode(userlogin) & "&password=" & System.Net.WebUtility.UrlEncode(UserPass)
        shellexecute(0, "open", intLibraryURL, "", "", 1)

    End Sub

    Private Sub AdminToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdminToolStripMenuItem.Click

    End Sub

    Private Sub QueriesByUsersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QueriesByUsersToolStripMenuItem.Click
        Try
            frmadminques.Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AddWordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddWordsToolStripMenuItem.Click
        Try
            Frmaddwrd.Show()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub WordsRefrencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordsRefrencesToolStripMenuItem.Click
        Try
            refrenceebtryform.Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CenterWordDictionaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CenterWordDictionaryToolStripMenuItem.Click
        Try
            frmrightwrd.Show()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub AddAutoCorrectedWordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddAutoCorrectedWordsToolStripMenuItem.Click
        Try
            frmwordautocorrect.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+Left and Ctrl+Right only change the selection length, moving its end to the previous or
    ''' next space while its start stays put. In "the quick brown fox" with "quick" selected (start
    ''' 4, length 5), Ctrl+Right finds the space at 15 and selects "quick brown"; Ctrl+Left then
    ''' finds the space at 9 and returns to "quick". If no space is found, or the search starts past
    ''' the text end and throws, the key keeps its default behaviour.
    ''' </summary>
    Private Sub StoryViewer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles StoryViewer.KeyDown
        Try

            If e.Control And e.KeyCode = Keys.Left Then
                Dim endindex As Integer = StoryViewer.SelectionLength + StoryViewer.SelectionStart
                Dim spaceindex As Integer = StoryViewer.Text.Substring(0, endindex).LastIndexOf(" ")
                If spaceindex > 0 Then
                    Dim selectedtext As Integer = endindex - spaceindex
                    StoryViewer.SelectionLength = StoryViewer.SelectionLength - selectedtext
                    e.Handled = True
                End If
            End If
            If e.Control And e.KeyCode = Keys.Right Then
                Dim endindex As Integer = StoryViewer.SelectionLength + StoryViewer.SelectionStart
                Dim spaceindex As Integer = StoryViewer.Text.IndexOf(" ", endindex + 1)
                If spaceindex > 0 Then
                    Dim selectedtext As Integer = spaceindex - endindex
                    StoryViewer.SelectionLength = StoryViewer.SelectionLength + selectedtext
                    e.Handled = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub StoryViewer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StoryViewer.TextChanged

    End Sub


End Class
