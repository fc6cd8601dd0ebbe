' Event handlers of the picture form. The main path takes each checked grid picture from the
' agency store and copies it, with its LARGE and THUMB variants, into a folder named for the
' current working day under MAIN_PATH. It then inserts a Photoinfo row built from the matching
' photoinfo_agency row and writes a log entry. Other handlers change a picture's image_url and
' append to its photolog text, fill the desk and sub-source boxes from the chosen center, track
' sort direction, and resize thumbnail rows. They share form-level state: rowi, userdeskcode,
' usercentercode, publicationcode, EmployeeName, savecheck and the ordering/sorting pair. Text
' values have their single quotes doubled before they are concatenated into SQL.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports CallProcess.thumb
Imports System.Drawing.Imaging
Imports AxGdViewerPro3Lib
Imports GdViewerPro3Lib
Imports System.Math
Partial Public Class frmImage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks every grid row. Column 0 holds the check mark, 2 the file name, 3 the picture date and
    ''' 8 the thumbnail path. Each checked row is handled in this order: make the day folder, copy
    ''' the main file, copy LARGE then THUMB, insert the database row, write the log and clear the
    ''' check. Any exception ends up in the outer Catch, which shows and logs it and stops the loop.
    ''' Rows already handled stay pulled and unchecked.
    ''' </summary>
    Private Sub TSMenuworkflow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuworkflow.Click
        Try
            Dim blTagcheck As Boolean = False
            Dim datetim As Date
            Dim photopathaddress As String
            Dim toDay As String
            Dim fromdate As String
            Dim dateto As String
            Dim grabitem As String

            For i = 0 To DataGridViewPicture.Rows.Count - 1

                ' Only rows whose check cell compares equal to True are processed. Other rows are
                ' passed over untouched.
                If DataGridViewPicture.Rows(i).Cells.Item(0).Value = True Then
                    Dim imagenamepath As String = DataGridViewPicture.Rows(i).Cells(8).Value

                    datetim = DataGridViewPicture.Rows(i).Cells(3).Value
                    ' The pattern copies the literal 04:00:00 onto the row's date, so a picture
                    ' stamped 15:30 gives that day at 04:00 here, and dateto gives the next day at
                    ' 04:00. The '/' and ':' in the pattern are the culture's separators, so CDate
                    ' below has to read them back in the same culture.
                    fromdate = datetim.ToString("yyyy/MM/dd 04:00:00")
                    datetim = CDate(fromdate)
                    datetim = datetim.AddDays(1)
                    dateto = datetim.ToString("yyyy/MM/dd 04:00:00")
                    ' rowi is the form-level row index also used by Menunewfile_Click. Column 4 is
                    ' read from that row, whatever the loop index i is.
                    grabitem = DataGridViewPicture.Rows(rowi).Cells(4).Value


                    ' datefrom is form-level and is set to the start of the working day, which
                    ' begins at 04:00. At 04:30 Hour returns 4, so this test fails and the
                    ' previous day is used, while the toDay test below keeps today.
                    If Hour(Now) > 4 Then
                        datefrom = DateTime.Today.ToString("yyyy/MM/dd 04:00:00")
                    Else
                        datefrom = DateTime.Today.AddDays(-1).ToString("yyyy/MM/dd 04:00:00")
                    End If

                    ' toDay is the ddMMyy folder name. Before 04:00 the working day is still the
                    ' previous calendar day, so a pull at 02:15 goes into yesterday's folder.
                    If Hour(Now) < 4 Then
                        toDay = DateTime.Today.AddDays(-1).ToString("ddMMyy")
                    Else
                        toDay = DateTime.Today.ToString("ddMMyy")
                    End If

                    ' Folder tests and copies go through Add_ServerName. The path stored in the
                    ' database (photopathaddress) is built from the bare MAIN_PATH.
                    If Directory.Exists(changepath.Add_ServerName(MAIN_PATH) & "\" & toDay) = False Then

                        Directory.CreateDirectory(changepath.Add_ServerName(MAIN_PATH) & "\" & toDay)
                    End If

                    If Directory.Exists(changepath.Add_ServerName(MAIN_PATH) & "\" & toDay) = False Then
                        Directory.CreateDirectory(changepath.Add_ServerName(MAIN_PATH) & "\" & toDay)
                    End If

                    If Directory.Exists(changepath.Add_ServerName(MAIN_PATH) & "\" & toDay) = False Then
                        Directory.CreateDirectory(changepath.Add_ServerName(MAIN_PATH) & "\" & toDay)
                    End If


                    ' String.Replace is case-sensitive, so the path is upper-cased first to make
                    ' "\PICTURES\THUMB" match. The upper-cased path is also the value the INSERT
                    ' compares with photoinfo_agency.filepath and the key handed to photolog.
                    imagenamepath = UCase(imagenamepath)

                    ' The grid holds the thumbnail path. Swapping the folder gives the full-size
                    ' source, for example X\PICTURES\THUMB\A.JPG becomes X\CENTERSTORIES\A.JPG.
                    imagenamepath = imagenamepath.Replace("\PICTURES\THUMB", "\CENTERSTORIES")

                    ' The destination name is publication code, center code and file name joined
                    ' by hyphens: publication P, center 7 and file A.JPG give
                    ' MAIN_PATH\ddMMyy\P-7-A.JPG. It has no server prefix because this exact
                    ' string is written to Photoinfo.
                    photopathaddress = MAIN_PATH & "\" & toDay & "\" & publicationcode & "-" & usercentercode & "-" & DataGridViewPicture.Rows(i).Cells(2).Value

                    ' The same picture pulled again on the same working day by the same center
                    ' gets the same name, so an existing file means it was already pulled.
                    ' File.Copy with overwrite False would throw on an existing target anyway.
                    If File.Exists(changepath.Add_ServerName(photopathaddress)) = False Then
                        ''copy
                        File.Copy(changepath.Add_ServerName(imagenamepath), changepath.Add_ServerName(photopathaddress), False)


                        ' If this copy or the THUMB copy throws, the copies made above are removed
                        ' from disk. No database row or log entry is written for it.
                        Dim largecopied As Boolean = False
                        Try
                            ' The LARGE and THUMB targets come from replacing \CENTERSTORIES in
                            ' the server-qualified destination. That path is not upper-cased, so
                            ' the target only changes when it contains \CENTERSTORIES in exactly
                            ' that case.
                            File.Copy(changepath.Add_ServerName(imagenamepath.Replace("\CENTERSTORIES", "\PICTURES\LARGE")), changepath.Add_ServerName(photopathaddress).Replace("\CENTERSTORIES", "\PICTURES\LARGE"))
                            ' Set only after the LARGE copy succeeds, so the Catch deletes only
                            ' files that exist.
                            largecopied = True

                            File.Copy(changepath.Add_ServerName(imagenamepath.Replace("\CENTERSTORIES", "\PICTURES\THUMB")), changepath.Add_ServerName(photopathaddress).Replace("\CENTERSTORIES", "\PICTURES\THUMB"))
                        Catch
                            If largecopied Then
                                File.Delete(changepath.Add_ServerName(photopathaddress).Replace("\CENTERSTORIES", "\PICTURES\LARGE"))
                            End If
                            File.Delete(changepath.Add_ServerName(photopathaddress))
                            ' Rethrowing skips the INSERT and the log entry for this row and
                            ' reaches the outer Catch, which ends the whole loop.
                            Throw
                        End Try


                        ' This copies the agency row into Photoinfo in one INSERT ... SELECT. It
                        ' stamps the new path, the user's desk, center and publication, the puller
                        ' and getdate(). The source path goes into the last column. If no
                        ' photoinfo_agency row has this filepath, no row is inserted, but the
                        ' files are already copied and the log entry is still written.
                        ' userdeskcode and usercentercode are placed unquoted, so they must be
                        ' numeric. Text values get their single quotes doubled.
                        Dim alnewfilename As String() = {"insert into Photoinfo select 100, '", photopathaddress.Replace("'", "''"), "', CAPTION, FILESIZE, FORMAT, ", userdeskcode, ", SUBJECT, '", Replace(EmployeeName, "'", "''"), "', COMMENTS, getdate(), '", Replace(Empcode, "'", "''"), "', REFERENCEINFO, ISMULTIPLECENTER, 'Center', ", usercentercode, ", KEYWORDS, CONVERTED, CAPTION_WRITER, HEADLINE, SPECIAL_INSTRUCTIONS, CATEGORY, URGENCY, BYLINE, BYLINE_TITLE, CREDIT, OBJECT_NAME, DATE_CREATED, CITY, PROVINCE_STATE, COUNTRY_NAME, COPYRIGHT_NOTICE, IMAGE_URL, SUPPLEMENT_CATEGORY, TOSCANNER, photoopen, col, Scanned, ParentDeskcode, languagecode, place, event, personality, copyright, resolution, '", publicationcode.Replace("'", "''"), "', ", usercentercode, ", '", imagenamepath.Replace("'", "''"), "' from photoinfo_agency where filepath='", imagenamepath.Replace("'", "''"), "'"}

                        Dim Sqlstmnewfilename As String
                        ' String.Concat joins the pieces with no separators, so every space and
                        ' quote the SQL needs sits inside the literals.
                        Sqlstmnewfilename = String.Concat(alnewfilename)
                        conn.executenonquery1(Sqlstmnewfilename)
                        ' The log entry is keyed by the source path (imagenamepath), not the new
                        ' file, so it records the pull on the agency picture.
                        Dim descriptionnewfilename As String = "-> Pulled From Agency By : " & EmployeeName & " at :" & Now().ToLongTimeString
                        getfunction.photolog(imagenamepath, descriptionnewfilename)
                        ' Clearing the check keeps a second click from retrying this row.
                        ' blTagcheck records that at least one row was sent.
                        DataGridViewPicture.Rows(i).Cells(0).Value = False
                        blTagcheck = True

                    Else

                        ' Exit Sub leaves every later checked row unprocessed. Rows sent earlier
                        ' in this pass get no success message.
                        MsgBox("This picture has already been pulled..Please Check version details..", MsgBoxStyle.Information, "Galvevo")
                        DataGridViewPicture.Rows(i).Cells(0).Value = False
                        Exit Sub
                    End If

                End If

            Next
            ' "Select the picture first" also appears when no checked row reached a successful
            ' pull.
            If blTagcheck = True Then
                MsgBox("Picture sent successfully", MsgBoxStyle.Information, "Galvevo")
            Else
                MsgBox("Select the picture first", MsgBoxStyle.Information, "Galvevo")
            End If
        Catch ex As Exception
            MsgBox("TSMenuworkflow_Click :" & ex.Message)
            getfunction.createLogFile("TSMenuworkflow_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub txtcaption_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtcaption.MouseUp
    End Sub

    Private Sub menuenglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub menubangla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmColorlegend.Show()
    End Sub

    ''' <summary>
    ''' Works on the row at rowi. It only rewrites Photoinfo.image_url for that file path; nothing
    ''' on disk is renamed. The change is then recorded in photolog, either by appending to an
    ''' existing description or by inserting a new row.
    ''' </summary>
    Private Sub Menunewfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menunewfile.Click
        Try
            Dim photopathaddress As String
            Dim rowindex As Integer
            rowindex = rowi
            photopathaddress = DataGridViewPicture.Rows(rowindex).Cells(8).Value
            Dim newfilename As String
            newfilename = InputBox("Enter New Filename", "New FileName")
            ' InputBox returns an empty string on Cancel as well as on empty input, so both cases
            ' show the prompt and change nothing.
            If Not newfilename = "" Then
                conn.executenonquery1("Update photoinfo set image_url='" & newfilename.Replace("'", "''") & "' where filepath='" & photopathaddress.Replace("'", "''") & "'")
                Dim Sqlstr As String
                Dim Ds As DataSet = New DataSet
                Sqlstr = "select * from photolog where FILEPATH='" & photopathaddress.Replace("'", "''") & "'"
                Sqlstr = convertquery.changequery(Sqlstr)
                Ds = conn.getqueryresult(Sqlstr)
                Dim description As String
                If Ds.Tables(0).Rows.Count > 0 Then
                    ' Only the first photolog row for the path is read. The new line is appended
                    ' after its text as "Filename Change By : <name>-> On <now>" plus CRLF, and
                    ' the whole text is then written back to every row with that FILEPATH.
                    description = Ds.Tables(0).Rows(0).Item("description").ToString() & "Filename Change By : " & EmployeeName & "-> On " & Now & vbCrLf
                    Sqlstr = ""
                    Sqlstr = "update photolog set description='" & description.Replace("'", "''") & "'" & _
                   "where FILEPATH='" & photopathaddress.Replace("'", "''") & "'"
                    conn.executenonquery1(Sqlstr)

                Else
                    Sqlstr = ""
                    ' The first log line for a path uses " On " without the arrow, so the two
                    ' branches write slightly different text.
                    Sqlstr = "insert into photolog(filepath,description)values('" & photopathaddress.Replace("'", "''") & "','" & "Filename Change By : " & Replace(EmployeeName, "'", "''") & " On " & Now & vbCrLf & "')"
                    conn.executenonquery1(Sqlstr)

                End If
                ' The DataSet is released on both branches. The failure paths leave through the
                ' outer Catch.
                Ds.Dispose()
                Ds = Nothing

            Else
                MsgBox("Please enter the filename", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Menunewfile_Click :" & ex.Message)
            getfunction.createLogFile("Menunewfile_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the caption font by the language name chosen in comfontchange. The first matching
    ''' row supplies the font name and size, with the size converted through Convert.ToInt16. With
    ''' no match the caption falls back to Arial 10 regular.
    ''' </summary>
    Private Sub comfontchange_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim selectfontsql As String
        selectfontsql = "Select * from language where description='" & comfontchange.Text.Replace("'", "''") & "'"
        Dim dsfont As DataSet
        dsfont = conn.getqueryresult(selectfontsql)
        If dsfont.Tables(0).Rows.Count > 0 Then
            txtcaption.Font = New Font(dsfont.Tables(0).Rows(0).Item("fontname").ToString(), Convert.ToInt16(dsfont.Tables(0).Rows(0).Item("fontsize")), System.Drawing.FontStyle.Regular)
        Else
            txtcaption.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' The RichTextBox is found through the context menu's SourceControl, so one menu serves any
    ''' RichTextBox it is attached to.
    ''' </summary>
    Private Sub Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cut.Click
        Dim mi As ToolStripMenuItem
        Dim cms As ContextMenuStrip

        ' Cast the sender object to ToolStripMenuItem.
        mi = CType(sender, ToolStripMenuItem)

        ' Cast the Owner property of sender to ContextMenuStrip.
        cms = CType(mi.Owner, ContextMenuStrip)

        ' Determine which control is associated with the 
        ' context menu, and cast it to RichTextBox.
        CType(cms.SourceControl, RichTextBox).Cut()
        ' savecheck = False marks the caption text as changed. Copy does not alter the text and so
        ' leaves it as it is.
        savecheck = False
    End Sub

    Private Sub Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copy.Click
        Dim mi As ToolStripMenuItem
        Dim cms As ContextMenuStrip

        ' Cast the sender object to ToolStripMenuItem.
        mi = CType(sender, ToolStripMenuItem)

        ' Cast the Owner property of sender to ContextMenuStrip.
        cms = CType(mi.Owner, ContextMenuStrip)

        ' Determine which control is associated with the 
        ' context menu, and cast it to RichTextBox.
        CType(cms.SourceControl, RichTextBox).Copy()
    End Sub

    Private Sub Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Paste.Click
        Dim mi As ToolStripMenuItem
        Dim cms As ContextMenuStrip

        ' Cast the sender object to ToolStripMenuItem.
        mi = CType(sender, ToolStripMenuItem)

        ' Cast the Owner property of sender to ContextMenuStrip.
        cms = CType(mi.Owner, ContextMenuStrip)

        ' Determine which control is associated with the 
        ' context menu, and cast it to RichTextBox.
        CType(cms.SourceControl, RichTextBox).Paste()
        ' Paste changes the text, so, like Cut, it marks the caption as unsaved.
        savecheck = False
    End Sub

    ''' <summary>
    ''' The desk test compares in lower case, so "AGENCY" still sets the desk to Agencyphoto. The
    ''' sub-source lists below need exactly "Agency" or "Center", so "AGENCY" leaves cmbsubsource's
    ''' items unchanged and only resets its text to All.
    ''' </summary>
    Private Sub cmdcenter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcenter.SelectedIndexChanged
        If LCase(cmdcenter.Text) = "agency" Then
            cmddesk.Text = "Agencyphoto"
        Else
            Dim deskfromdept As String

            ' Takes the first description, in alphabetical order, of the user's own desk within
            ' the user's center and publication.
            deskfromdept = "select description from desks where deskcode='" & Replace(userdeskcode, "'", "''") & "' and centercode='" & Replace(usercentercode, "'", "''") & "' and publicationcode='" & Replace(publicationcode, "'", "''") & "' order by description"
            Dim dsdesk As DataSet
            dsdesk = conn.getqueryresult(deskfromdept)
            If dsdesk.Tables(0).Rows.Count > 0 Then
                cmddesk.Text = dsdesk.Tables(0).Rows(0).ItemArray(0).ToString
            Else
                cmddesk.Text = ""
            End If
            ' An empty result shows the placeholder "Desk" instead of a blank box.
            If cmddesk.Text = "" Then
                cmddesk.Text = "Desk"
            End If
            dsdesk.Clear()
        End If
        ''subsource

        If cmdcenter.Text = "Agency" Then
            Dim sqlsubsource As String
            sqlsubsource = "Select description from agency order by description"
            Dim dssubsource As DataSet
            dssubsource = conn.getqueryresult(sqlsubsource)
            ' The agency list is cleared and refilled only when agency rows exist, so an empty
            ' table keeps the old items. The Center branch clears the list and adds All even when
            ' no rows come back.
            If dssubsource.Tables(0).Rows.Count > 0 Then
                cmbsubsource.Items.Clear()
                Me.cmbsubsource.Items.Add("All")
                For i As Integer = 0 To dssubsource.Tables(0).Rows.Count - 1
                    Me.cmbsubsource.Items.Add(dssubsource.Tables(0).Rows(i)(0).ToString())
                Next
            End If
        ElseIf cmdcenter.Text = "Center" Then
            Dim sqlstrsubsource As String
            ' usercentercode is placed unquoted, so it must be numeric. The list holds every
            ' printing center plus the centers whose parent is the user's center.
            sqlstrsubsource = "select description from centers where isprintingcenter=1 or parentcentercode=" & usercentercode & ""
            Dim dssubsource As DataSet
            dssubsource = conn.getqueryresult(sqlstrsubsource)
            cmbsubsource.Items.Clear()
            Me.cmbsubsource.Items.Add("All")
            If dssubsource.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To dssubsource.Tables(0).Rows.Count - 1
                    Me.cmbsubsource.Items.Add(dssubsource.Tables(0).Rows(i)(0).ToString())
                Next
            End If
        End If

        cmbsubsource.Text = "All"

    End Sub

    Private Sub comassign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtsearchtext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Resets the form-level checkPrint counter to 0 each time a print job begins.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        checkPrint = 0
    End Sub

    Private Sub OptionsTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub comgo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Records the direction of the latest sort in ordering and its column header in sorting. The
    ''' first sort on a column gives "asc", sorting the same column again gives "desc", then "asc"
    ''' again, and moving to another column starts over at "asc". An empty grid leaves both values
    ''' unchanged.
    ''' </summary>
    Private Sub DataGridViewPicture_Sorted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewPicture.Sorted
        Try

            If DataGridViewPicture.Rows.Count > 0 Then
                If ordering = "" Or ordering = Nothing Or Not sorting = DataGridViewPicture.SortedColumn.HeaderText Then
                    ordering = "asc"
                ElseIf ordering = "desc" Then
                    ordering = "asc"
                ElseIf ordering = "asc" Then
                    ordering = "desc"
                Else
                    ordering = "asc"
                End If
                sorting = DataGridViewPicture.SortedColumn.HeaderText
            End If
        Catch ex As Exception
            MsgBox("DataGridViewPicture_Sorted," & ex.Message)
            getfunction.createLogFile("DataGridViewPicture_Sorted :" & ex.Message)
        End Try
    End Sub

    Private Sub comfontchange_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comfontchange.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Leaves caption edit mode: the pending edit text is cleared, the edit controls are hidden and
    ''' the caption becomes read-only again.
    ''' </summary>
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        txtchangecaption.Text = ""
        comfontchange.Visible = False
        txtcaption.ReadOnly = True
        btncancel.Visible = False
        txtchangecaption.Visible = False
        Btn_cap_save.Visible = False
    End Sub
    ''' <summary>
    ''' Formats the From date with the pattern dformat1 followed by definetime. The return type is
    ''' Object. After an exception the message is shown and logged and the function returns Nothing.
    ''' </summary>
    Private Function startingdate()
        Try


            Dim todffmt As String
            If Hour(Now) >= definetime1 Then
                todffmt = Format(DTPpicturefromdate.Value, dformat1 & definetime)
                Return todffmt
            Else
                todffmt = Format(DTPpicturefromdate.Value, dformat1 & definetime)
                Return todffmt
            End If

        Catch ex As Exception
            MsgBox("startingdate," & ex.Message)
            getfunction.createLogFile("startingdate :" & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Same as startingdate but for the To picker. It also returns Nothing after a logged
    ''' exception.
    ''' </summary>
    Private Function endingdate()
        Try

            Dim todffmt As String
            If Hour(Now) >= definetime1 Then
                todffmt = Format(DTPpicturetodate.Value, dformat1 & definetime)
                Return todffmt
            Else
                todffmt = Format(DTPpicturetodate.Value, dformat1 & definetime)
                Return todffmt
            End If
        Catch ex As Exception
            MsgBox("endingdate, " & ex.Message)
            getfunction.createLogFile("endingdate :" & ex.Message)
        End Try
    End Function
    Private Sub DataGridViewPicture_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridViewPicture.MouseDown
    End Sub
    ''' <summary>
    ''' Resets the search state. ToolStrip3 shows the user's desk description, or All when the desk
    ''' is not found. Center and sort boxes are cleared, the search box gets its "Text Search"
    ''' prompt back, and the grid is reloaded through fillpictures with an empty string.
    ''' </summary>
    Private Sub btnclearsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclearsearch.Click
        Try
            Dim sqlstr As String
            Dim dsdeskst As DataSet


            sqlstr = "Select description from desks where deskcode='" & Replace(userdeskcode, "'", "''") & "'"
            dsdeskst = conn.getqueryresult(sqlstr)
            If dsdeskst.Tables(0).Rows.Count > 0 Then
                ToolStrip3.Text = dsdeskst.Tables(0).Rows(0).Item("description").ToString()

            Else
                ToolStrip3.Text = "All"
            End If

            cmdcenter.Text = ""
            txtsearch.Text = "Text Search"
            cmdadvsorting.Text = ""

            fillpictures("")
        Catch ex As Exception
            MsgBox("btnclearsearch_Click," & ex.Message)
            getfunction.createLogFile("btnclearsearch_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The column width is first set to the raw slider value, then each row overrides it by 20-wide
    ''' bands. Values 50 to 69 add 20 to the thumbnail height and width, and each later band adds 20
    ''' more, up to 140 for 170 to 200. For example a value of 95 gives Thumbviewheightsize + 60.
    ''' Below 50, row heights stay as they are and the width stays at the raw value, as it also does
    ''' when the grid has no rows.
    ''' </summary>
    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        Try


            DataGridViewPicture.Columns(1).Width = TrackBar2.Value

            For rowindex As Integer = 0 To DataGridViewPicture.RowCount - 1
                If TrackBar2.Value >= 50 And TrackBar2.Value < 70 Then
                    DataGridViewPicture.Rows(rowindex).Height = Thumbviewheightsize + 20
                    DataGridViewPicture.Columns(1).Width = Thumbviewwidthsize + 20
                ElseIf TrackBar2.Value >= 70 And TrackBar2.Value < 90 Then
                    DataGridViewPicture.Rows(rowindex).Height = Thumbviewheightsize + 40
                    DataGridViewPicture.Columns(1).Width = Thumbviewwidthsize + 40
                ElseIf TrackBar2.Value >= 90 And TrackBar2.Value < 110 Then
                    DataGridViewPicture.Rows(rowindex).Height = Thumbviewheightsize + 60
                    DataGridViewPicture.Columns(1).Width = Thumbviewwidthsize + 60
                ElseIf TrackBar2.Value >= 110 And TrackBar2.Value < 130 Then
                    DataGridViewPicture.Rows(rowindex).Height = Thumbviewheightsize + 80
                    DataGridViewPicture.Columns(1).Width = Thumbviewwidthsize + 80
                ElseIf TrackBar2.Value >= 130 And TrackBar2.Value < 150 Then
                    DataGridViewPicture.Rows(rowindex).Height = Thumbviewheightsize + 100
                    DataGridViewPicture.Columns(1).Width = Thumbviewwidthsize + 100
                ElseIf TrackBar2.Value >= 150 And TrackBar2.Value < 170 Then
                    DataGridViewPicture.Rows(rowindex).Height = Thumbviewheightsize + 120
                    DataGridViewPicture.Columns(1).Width = Thumbviewwidthsize + 120
                ElseIf TrackBar2.Value >= 170 And TrackBar2.Value <= 200 Then
                    DataGridViewPicture.Rows(rowindex).Height = Thumbviewheightsize + 140
                    DataGridViewPicture.Columns(1).Width = Thumbviewwidthsize + 140
                End If

            Next
        Catch ex As Exception
            MsgBox("TrackBar1_Scroll" & ex.Message)
            getfunction.createLogFile("Frmpictures_TrackBar1_Scroll :" & ex.Message)

        End Try
    End Sub

    Private Sub Browse1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Browse1.DragDrop
    End Sub
End Class
