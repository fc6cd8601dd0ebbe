' Event handlers for a form that lists agency pictures and stories. The largest handler pulls each
' checked agency picture into the user's centre. It copies the main, large and thumbnail files
' into a folder named for the working day, inserts a Photoinfo row built from the photoinfo_agency
' row and writes a photo log entry. The other handlers rename a picture's image URL and log it,
' pick the caption font, run clipboard commands on whichever rich text box opened the context
' menu, and print a story page by page. They also password-protect stories and toggle and preview
' rows in the multi-version story grid. The handlers share form-level state such as rowi, mrow,
' storycode, savecheck and checkPrint.
Imports System.Data.SqlClient
Imports System.Object
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.IO
Imports System.Net.NetworkInformation
Imports AxGdViewerPro3Lib
Imports GdViewerPro3Lib
Imports AxWMPLib
Imports WMPLib
Imports RichTextBoxPrintCtrl2.RichTextBoxPrintCtrl
Imports System.Drawing.Printing
Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows are processed top to bottom. Each row stands alone: files are copied, then the database
    ''' row is inserted, then the log entry is written. An exception or an already-pulled row stops
    ''' the loop, and rows pulled before that point stay pulled.
    ''' </summary>
    Private Sub TSMenuworkflow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuworkflow.Click
        Try
            Dim IsPulled As Boolean
            Dim agencyPath As String, DeskCenterPicturePath As String, PictureFolderName As String, dateto As String, pictureDate As String
            Dim galvevoPath As String, sqlstring As String, comment As String
            Dim mtime As Date
            IsPulled = False
            For i = 0 To DataGridViewPicture.Rows.Count - 1
                ' Column 0 holds the selection checkbox, column 8 the agency thumbnail path,
                ' column 3 the picture time and column 2 the file name used in the destination.
                If DataGridViewPicture.Rows(i).Cells(0).Value = True Then
                    agencyPath = DataGridViewPicture.Rows(i).Cells(8).Value
                    mtime = DataGridViewPicture.Rows(i).Cells(3).Value
                    ' Moves the picture time to 04:00 of its own day, so a picture timed 13:25
                    ' gives 04:00:00 that day and dateto gives 04:00:00 the next day.
                    pictureDate = mtime.ToString("yyyy/MM/dd 04:00:00")
                    mtime = pictureDate
                    dateto = mtime.AddDays(1).ToString("yyyy/MM/dd 04:00:00")
                    galvevoPath = DataGridViewPicture.Rows(rowi).Cells(4).Value
                    ' The working day starts at 04:00. At 05:00 datefrom is today at 04:00, and at
                    ' 02:00 it is yesterday at 04:00. During the 04:xx hour this test picks
                    ' yesterday while the folder test below picks today.
                    If Hour(Now) > 4 Then
                        datefrom = Date.Today.ToString("yyyy/MM/dd 04:00:00")
                    Else
                        mtime = Date.Today
                        datefrom = mtime.AddDays(-1).ToString("yyyy/MM/dd 04:00:00")
                    End If
                    ' The folder is named ddMMyy for the working day. At 02:30 it uses yesterday's
                    ' date, and from 04:00 on it uses today's.
                    If Hour(Now) < 4 Then
                        mtime = Date.Today
                        PictureFolderName = mtime.AddDays(-1).ToString("ddMMyy")
                    Else
                        mtime = Date.Today
                        PictureFolderName = mtime.ToString("ddMMyy")
                    End If
                    ' The dated folder is created under MAIN_PATH before any copy, because
                    ' File.Copy does not create missing directories.
                    If Not System.IO.Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(Module1.MAIN_PATH) & "\" & PictureFolderName)) Then
                        System.IO.Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(Module1.MAIN_PATH) & "\" & PictureFolderName))
                    End If
                    If Not System.IO.Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(Module1.MAIN_PATH) & "\" & PictureFolderName)) Then
                        System.IO.Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(Module1.MAIN_PATH) & "\" & PictureFolderName))
                    End If
                    If Not System.IO.Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(Module1.MAIN_PATH) & "\" & PictureFolderName)) Then
                        System.IO.Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(Module1.MAIN_PATH) & "\" & PictureFolderName))
                    End If
                    ' UCase comes first because Replace is case-sensitive. A path such as
                    ' ...\Pictures\Thumb\a.jpg becomes ...\CENTERSTORIES\A.JPG, and this
                    ' upper-cased path is also what goes into the SQL and the log.
                    agencyPath = UCase(agencyPath).Replace("\PICTURES\THUMB", "\CENTERSTORIES")
                    ' Destination is MAIN_PATH\ddMMyy\publicationcode-usercentercode-filename. It
                    ' is kept without the server name because it is stored in the database, and
                    ' Add_ServerName/pathchnage are applied only for file operations.
                    DeskCenterPicturePath = Module1.MAIN_PATH & "\" & PictureFolderName & "\" & Module1.publicationcode & "-" & Module1.usercentercode & "-" & DataGridViewPicture.Rows(i).Cells(2).Value
                    ' An existing destination file means the picture was already pulled for this
                    ' centre.
                    If Not System.IO.File.Exists(changepath.pathchnage(changepath.Add_ServerName(DeskCenterPicturePath))) Then
                        ' The overwrite flag False makes the copy throw if the file appeared in
                        ' the meantime.
                        System.IO.File.Copy(changepath.pathchnage(changepath.Add_ServerName(agencyPath)), changepath.pathchnage(changepath.Add_ServerName(DeskCenterPicturePath)), False)
                        Dim largecopied As Boolean = False
                        Try
                            ' The large and thumbnail copies reuse the main paths with
                            ' \CENTERSTORIES swapped for \PICTURES\LARGE or \PICTURES\THUMB. The
                            ' destination changes only if its path contains \CENTERSTORIES in that
                            ' exact case.
                            System.IO.File.Copy(changepath.pathchnage(changepath.Add_ServerName(agencyPath.Replace("\CENTERSTORIES", "\PICTURES\LARGE"))), changepath.pathchnage(changepath.Add_ServerName(DeskCenterPicturePath).Replace("\CENTERSTORIES", "\PICTURES\LARGE")))
                            largecopied = True
                            System.IO.File.Copy(changepath.pathchnage(changepath.Add_ServerName(agencyPath.Replace("\CENTERSTORIES", "\PICTURES\THUMB"))), changepath.pathchnage(changepath.Add_ServerName(DeskCenterPicturePath).Replace("\CENTERSTORIES", "\PICTURES\THUMB")))
                        Catch
                            ' Undoes the copies in reverse order: the large file only if it was
                            ' copied, then the main file. The rethrow sends the error to the outer
                            ' handler, which ends the whole loop.
                            If largecopied Then
                                System.IO.File.Delete(changepath.pathchnage(changepath.Add_ServerName(DeskCenterPicturePath).Replace("\CENTERSTORIES", "\PICTURES\LARGE")))
                            End If
                            System.IO.File.Delete(changepath.pathchnage(changepath.Add_ServerName(DeskCenterPicturePath)))
                            Throw
                        End Try
                        ' Copies the agency row and overrides the desk, user, time, centre,
                        ' publication and source path. userdeskcode and usercentercode go in
                        ' unquoted, so they must be numeric text. If no
                        ' agency row has this filepath, nothing is inserted although the files are
                        ' already copied.
                        sqlstring = ("insert into Photoinfo select 100, '" & DeskCenterPicturePath.Replace("'", "''") & "', CAPTION, FILESIZE, FORMAT, " & userdeskcode & ", SUBJECT, " _
                                & "'" & EmployeeName.Replace("'", "''") & "', COMMENTS, now(), '" & Convert.ToString(Empcode).Replace("'", "''") & "', REFERENCEINFO, ISMULTIPLECENTER, 'Center', " & usercentercode & ", KEYWORDS, " _
                                & "CONVERTED, CAPTION_WRITER, HEADLINE, SPECIAL_INSTRUCTIONS, CATEGORY, URGENCY, BYLINE, BYLINE_TITLE, CREDIT, OBJECT_NAME, DATE_CREATED, " _
                                & "CITY, PROVINCE_STATE, COUNTRY_NAME, COPYRIGHT_NOTICE, IMAGE_URL, SUPPLEMENT_CATEGORY, TOSCANNER, photoopen, col, Scanned, ParentDeskcode, languagecode, place, event, personality, copyright, resolution, '" & publicationcode.Replace("'", "''") & "', " & usercentercode & ", '" & agencyPath.Replace("'", "''") & "' from photoinfo_agency where filepath='" & agencyPath.Replace("'", "''") & "'")
                        ' Runs only after all three files exist. If it fails, the copied files
                        ' remain and the outer handler reports the error.
                        conn.executenonquery1(sqlstring)
                        comment = "-> Pulled From Agency By : " + EmployeeName + " at :" & Now.ToLongTimeString()
                        ' The log entry is keyed by the upper-cased agency path, not by the new
                        ' centre path.
                        getfunction.photolog(agencyPath, comment)
                        ' Unchecking the row keeps a second click from trying it again.
                        DataGridViewPicture.Rows(i).Cells(0).Value = False
                        IsPulled = True
                    Else
                        ' Leaves the whole handler. Rows checked further down are not processed,
                        ' and no success message is shown for rows already pulled in this click.
                        MsgBox("This Picture Already Pulled..Please Check Version Detail..", MsgBoxStyle.Information, "Galvevo")
                        DataGridViewPicture.Rows(i).Cells(0).Value = False
                        Exit Sub
                    End If

                End If
            Next
            ' IsPulled is set only when at least one row finished all steps, so a click with
            ' nothing checked gives the selection prompt.
            If IsPulled = True Then
                MsgBox("Picture send successfully", MsgBoxStyle.Information, "Galvevo")
            Else
                MsgBox("Kindly select the picture first", MsgBoxStyle.Information, "Galvevo")
            End If
        Catch ex As Exception
            ' Every failure lands here, including the rethrown copy error; the message is shown
            ' and also written to the log file.
            MsgBox("TSMenuworkflow_Click :" + ex.Message)
            getfunction.createLogFile("TSMenuworkflow_Click :" + ex.Message)
        End Try
    End Sub
    Private Sub txtcaption_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtcaption.MouseUp

    End Sub
    Private Sub menuenglish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click
        ' Loads control captions from the language file for the menu item clicked; this item uses
        ' the file prefixed 2.
        fillLanuageOfControls("2Controlcaption.xml")
    End Sub
    Private Sub menubangla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HindiToolStripMenuItem.Click
        ' This item uses the caption file prefixed 1.
        fillLanuageOfControls("1Controlcaption.xml")
    End Sub
    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        frmColorlegend.Show()
    End Sub
    ''' <summary>
    ''' Acts on the grid row held in rowi, not on checked rows. It sets image_url and then records
    ''' the change in photolog.
    ''' </summary>
    Private Sub Menunewfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menunewfile.Click
        Try
            Dim filename As String, filepath As String
            filepath = DataGridViewPicture.Rows(rowi).Cells(8).Value
            filename = InputBox("Enter New Filename", "New FileName")
            ' InputBox returns an empty string on Cancel too, so cancelling ends with the same
            ' prompt and nothing is changed.
            If filename <> "" Then
                conn.executenonquery1("Update photoinfo set image_url='" & filename.Replace("'", "''") & "' where filepath='" & filepath.Replace("'", "''") & "'")
                Dim dsedition As New DataSet
                Dim sql As String, description As String
                sql = "select * from photolog where FILEPATH='" & filepath.Replace("'", "''") & "'"
                ' Only this select goes through convertquery.changequery; the update and insert
                ' below are sent as written.
                sql = convertquery.changequery(sql)
                dsedition = conn.getqueryresult(sql)
                If dsedition.Tables(0).Rows.Count > 0 Then
                    ' Appends directly to the first matching log row with no separator before it.
                    ' For example, a description "X" becomes "XFilename Change By : name-> On
                    ' <now>" followed by CRLF.
                    description = dsedition.Tables(0).Rows(0).Item("description").ToString + "Filename Change By : " + EmployeeName + "-> On " & Now & vbCrLf
                    sql = ""
                    sql = "update photolog set description='" & description.Replace("'", "''") & "'where FILEPATH='" & filepath.Replace("'", "''") & "'"
                    conn.executenonquery1(sql)
                Else
                    sql = ""
                    ' The first log text for a file omits the arrow that appended entries use.
                    sql = "insert into photolog(filepath,description)values('" & filepath.Replace("'", "''") & "','Filename Change By : " + EmployeeName.Replace("'", "''") + " On " & Now & vbCrLf + "')"
                    conn.executenonquery1(sql)
                End If
                dsedition.Dispose()
                dsedition = Nothing
            Else
                MsgBox("Please enter the filename", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Menunewfile_Click :" + ex.Message)
            getfunction.createLogFile("Menunewfile_Click :" + ex.Message)
        End Try
    End Sub
    Private Sub comfontchange_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comfontchange.SelectedIndexChanged
        Dim dslanguage As DataSet
        Dim sql As String
        sql = "Select * from language where description='" & comfontchange.Text.Replace("'", "''") & "'"
        dslanguage = conn.getqueryresult(sql)
        If dslanguage.Tables(0).Rows.Count > 0 Then
            ' Uses the first language row whose description matches the combo text. fontsize must
            ' convert to Int16, and a missing row falls back to Arial 10.
            txtcaption.Font = New System.Drawing.Font(dslanguage.Tables(0).Rows(0)("fontname").ToString(), Convert.ToInt16(dslanguage.Tables(0).Rows(0)("fontsize")), FontStyle.Regular)
        Else
            txtcaption.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        End If
    End Sub
    Private Sub Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cut.Click
        Dim Toolstrip1 As ToolStripMenuItem
        Toolstrip1 = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        ' The menu works on whichever RichTextBox opened the context menu. The casts throw if the
        ' owner is not a ContextMenuStrip or the source control is not a RichTextBox.
        DirectCast(DirectCast((Toolstrip1.Owner), System.Windows.Forms.ContextMenuStrip).SourceControl, System.Windows.Forms.RichTextBox).Cut()
        ' Cut and Paste change the text, so savecheck is cleared to mark unsaved edits; Copy
        ' leaves it alone.
        savecheck = False
    End Sub
    Private Sub Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copy.Click
        Dim Toolstrip1 As ToolStripMenuItem
        Toolstrip1 = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        DirectCast(DirectCast((Toolstrip1.Owner), System.Windows.Forms.ContextMenuStrip).SourceControl, System.Windows.Forms.RichTextBox).Copy()
    End Sub
    Private Sub Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Paste.Click
        Dim Toolstrip1 As ToolStripMenuItem
        Toolstrip1 = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        DirectCast(DirectCast((Toolstrip1.Owner), System.Windows.Forms.ContextMenuStrip).SourceControl, System.Windows.Forms.RichTextBox).Paste()
        savecheck = False
    End Sub

    Private Sub cmdcenter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcenter.SelectedIndexChanged
        Dim dsdesk As DataSet, i As Integer, sql As String
        ' The agency centre always maps to the fixed desk name Agencyphoto, and no query is run.
        If LCase(cmdcenter.Text) = "agency" Then
            cmddesk.Text = "Agencyphoto"
            Exit Sub
        Else
            ' Unlike the Photoinfo insert, the codes here are quoted as text.
            sql = "select description from desks where deskcode='" & Module1.userdeskcode & "' and centercode='" & Module1.usercentercode & "' and publicationcode='" & Module1.publicationcode & "' order by description"
            dsdesk = conn.getqueryresult(sql)
            If dsdesk.Tables(0).Rows.Count > 0 Then
                ' i is not assigned in this method, so it stays 0 and the first description in
                ' sort order is used.
                cmddesk.Text = dsdesk.Tables(0).Rows(i).ItemArray(0).ToString()
            Else
                cmddesk.Text = ""
            End If
            ' An empty description is also replaced by the default Desk.
            If cmddesk.Text = "" Then cmddesk.Text = "Desk"
            dsdesk.Clear()
        End If
    End Sub
    Private Sub comassign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comassign.Click

    End Sub
    Private Sub txtsearchtext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsearchtext.Click

    End Sub
    Private Sub Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print.Click
        ' Printing is allowed only when the agencyprint setting is Y, in any case.
        agencyprint = configurationAppSettings.GetValue("agencyprint", GetType(String))

        If agencyprint.ToUpper = "Y" Then
            RichTextBoxPrintCtrl1.Text = ""
            RichTextBoxPrintCtrl1.SelectionFont = New Font("Arial", 14, FontStyle.Bold)
            ' Assigning Text replaces the content, including any earlier formatting, with the
            ' header line. The next two lines put the caret at the end so the story is appended
            ' after it.
            RichTextBoxPrintCtrl1.Text = "Print By:- " + EmployeeName + "      DateTime:- " & Now.ToString("dd/MM/yyyy HH:mm:ss") + vbCrLf + vbCrLf
            RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
            RichTextBoxPrintCtrl1.SelectionLength = 0
            RichTextBoxPrintCtrl1.SelectionFont = New Font("Arial", 14, FontStyle.Bold)
            ' Arial story text prints at 14 points; any other font prints at 16, both bold.
            If Me.StoryViewer.Font.Name.ToLower = "arial" Then
                RichTextBoxPrintCtrl1.SelectionFont = New Font(StoryViewer.Font.Name, 14, FontStyle.Bold)
            Else
                RichTextBoxPrintCtrl1.SelectionFont = New Font(StoryViewer.Font.Name, 16, FontStyle.Bold)
            End If
            ' SelectedText inserts at the caret using the SelectionFont set just above.
            RichTextBoxPrintCtrl1.SelectedText = "Story" & vbNewLine & StoryViewer.Text

            If PrintDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                PrintDocument1.Print()
            End If
        Else
            MsgBox("You do not have permission to take print", MsgBoxStyle.Information, "Galvevo")
        End If
    End Sub
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Each print job starts again from the first character.
        checkPrint = 0
    End Sub
    Private Sub PrintDocument1_PrintPage_1(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Print draws from checkPrint to the end as far as the page allows. It returns the index
        ' of the first character it did not print, and the next page resumes from there.
        checkPrint = RichTextBoxPrintCtrl1.Print(checkPrint, RichTextBoxPrintCtrl1.TextLength, e)

        ' Check for more pages to print...
        If checkPrint < RichTextBoxPrintCtrl1.TextLength Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub
    Private Sub assigntool_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles assigntool.ItemClicked

    End Sub
    Private Sub ts_picTure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_picTure.Click
        ShowPictureGroup()
    End Sub
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    End Sub

    Private Sub GalveVoRunDownToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GalveVoRunDownToolStripMenuItem.Click
        frmtvad.Show()
    End Sub

    Private Sub PasswordProtectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasswordProtectToolStripMenuItem.Click
        Dim status As String
        ' The story is taken from the story grid row in mrow. comgo_Click is then called to reload
        ' the list so the new status shows.
        storycode = getfunction.getgridval(DataGridViewStory, "Storycode", mrow)
        status = "update storyinfo set status='Password' where storycode='" & storycode.Replace("'", "''") & "'"
        conn.executenonquery1(status)
        comgo_Click(sender, e)
    End Sub

    Private Sub PasswordUnprotectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasswordUnprotectToolStripMenuItem.Click
        Dim status As String
        storycode = getfunction.getgridval(DataGridViewStory, "Storycode", mrow)
        ' Unprotecting sets the status to TempSave.
        status = "update storyinfo set status='TempSave' where storycode='" & storycode.Replace("'", "''") & "'"
        conn.executenonquery1(status)
        comgo_Click(sender, e)
    End Sub

    Private Sub DGVmultyversionstory_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVmultyversionstory.CellContentClick

        Try
            Dim rowindex As String
            ' The last selected cell decides the row, and its index is held in a String that
            ' converts implicitly when used as a row index.
            For Each c As DataGridViewCell In DGVmultyversionstory.SelectedCells
                rowindex = c.RowIndex
            Next
            ' Toggles the checkbox in column 0 for that row.
            If DGVmultyversionstory.Rows(rowindex).Cells(0).Value = False Then
                DGVmultyversionstory.Rows(rowindex).Cells(0).Value = True
            Else
                DGVmultyversionstory.Rows(rowindex).Cells(0).Value = False
            End If
        Catch ex As Exception
            MsgBox("DGVmultyversionstory_CellContentClick," & ex.Message)
            getfunction.createLogFile("DGVmultyversionstory_CellContentClick :" & ex.Message)
        End Try

    End Sub

    Private Sub DGVmultyversionstory_CellStateChanged1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles DGVmultyversionstory.CellStateChanged
        ' Static keeps the last previewed story code between events, so the preview is reloaded
        ' only when the selected story changes.
        Static oldstorycode As String

        Try

            mrow = 0
            For Each c As DataGridViewCell In DGVmultyversionstory.SelectedCells
                mrow = c.RowIndex
            Next
            ' A selection change on the checkbox cell itself does not trigger a preview.
            If DGVmultyversionstory.Rows(mrow).Cells(0).Selected = True Then
                Exit Sub
            End If
            If mrow = Nothing Then
                Exit Sub
            Else
                storycode = getfunction.getgridval(DGVmultyversionstory, "Storycode", mrow)
                ' For a String, = Nothing is also true for an empty string, so an empty code is
                ' previewed on every event without checking oldstorycode.
                If storycode = Nothing Then
                    Storypreview(storycode)
                    oldstorycode = storycode
                Else
                    If oldstorycode <> storycode Then
                        Storypreview(storycode)
                        oldstorycode = storycode
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("DGVmultyversionstory_CellStateChanged1," & ex.Message)
            getfunction.createLogFile("DGVmultyversionstory_CellStateChanged1 :" & ex.Message)
        End Try
    End Sub


End Class
