' Handles the desk-in-charge toolbar, search boxes and story grid. The source choice fills the
' category list. The saved-search handler turns a MASTER_QUERIES template and the filter boxes
' into a SQL fragment and stores it in savesearch. Go reloads the grid through fillstoryassigner
' and resets every box when nothing comes back. Ticked story rows can be rejected, and the
' selected row can be recovered from the reject basket. The handlers share form and module state,
' chiefly cavarcode, storycode, mrow, Empcode, userdeskcode and usercentercode, and clearData's
' placeholder captions stand for "no filter" in the search builder.
Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    Private Sub ch_pass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ch_pass.Click
        Frmchange_pass.Show()
    End Sub

    Private Sub tmrfocus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrfocus.Tick
        ' The timer is turned off before the form is shown, so each enable opens frm_focus once.
        ' Any exception from Show is caught and ignored.
        tmrfocus.Enabled = False
        Try
            frm_focus.Show()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' it loads preferences
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdpreferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdpreferences.Click
        ' TopMost keeps the preferences window above this form while it is open.
        Prefrence.TopMost = True
        Prefrence.Show()
    End Sub

    Private Sub TSCh_desk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSCh_desk.Click
        ' The desk value travels to frmchangedesk through TSCh_desk.Tag and that form's TextBox1,
        ' and the window opens at a fixed position of 100 from the top and 550 from the left.
        frmchangedesk.TextBox1.Text = TSCh_desk.Tag
        frmchangedesk.TopMost = True
        frmchangedesk.Top = 100
        frmchangedesk.Left = 550
        frmchangedesk.Show()

    End Sub

    ''' <summary>
    ''' this reject the article from storyassigner
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TsReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsReject.Click
        ' Rejection is allowed only while cavarcode is "For_App". Every other value only shows the
        ' warning.
        If cavarcode = "For_App" Then
            ' Each row ticked in column 0 is rejected through getfunction.rejectStory and then
            ' unticked.
            For i = 0 To DataGridViewStory.Rows.Count - 1
                If DataGridViewStory.Rows.Item(i).Cells(0).Value = True Then
                    storycode = getfunction.getgridval(DataGridViewStory, "Storycode", i)
                    getfunction.rejectStory(storycode)
                    DataGridViewStory.Rows(i).Cells(0).Value = False
                End If
            Next i
            ' The grid is reloaded once, after the loop, so the rows walked by index stay in place
            ' until every ticked story has been handled.
            fillstoryassigner()
        Else
            MsgBox("You can't reject this story", MsgBoxStyle.Exclamation, "Galvevo")
        End If
    End Sub

    Private Sub OpenFIleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFIleToolStripMenuItem.Click
        callsave = True
        ' Val reads leading digits only, so "12A" gives 12 and text that does not start with a
        ' number gives 0.
        centerd = Val(CenterCode)
        frmtestvb.Show()
    End Sub

    Private Sub CloseEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseEditorToolStripMenuItem.Click
    End Sub

    Private Sub CreateSuchiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateSuchiToolStripMenuItem.Click, cmdnewslist.Click
        Dim newsListForm As New frmNewslist
        newsListForm.Show()
    End Sub
    Private Sub txtsearchtext_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsearchtext.KeyDown
        ' Enter in the search box runs the same search as the Go button, passing the key event on
        ' as its EventArgs.
        If e.KeyCode = Keys.Enter Then
            comgo_Click(sender, e)

        End If
    End Sub

    Private Sub txtsearchtext_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearchtext.KeyPress
    End Sub

    Private Sub comsource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsource.Click
    End Sub

    Private Sub comsource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsource.SelectedIndexChanged

        Dim i As Integer, sqlst As String
        Dim ds1 As DataSet
        ' For Agency the category list is cleared only when the query returns rows, so an empty
        ' agency table leaves the old items in place. For Center the list is always cleared first.
        If comsource.Text = "Agency" Then
            sqlst = "Select description from agency order by description"
            ds1 = conn.getqueryresult(sqlst)
            If ds1.Tables(0).Rows.Count > 0 Then
                comcategory.Items.Clear()
                For i = 0 To ds1.Tables(0).Rows.Count - 1
                    comcategory.Items.Add(ds1.Tables(0).Rows(i).Item(0).ToString)
                Next
            End If
        ElseIf comsource.Text = "Center" Then
            ' Lists printing centres plus the children of the user's centre. usercentercode goes
            ' in unquoted, so it must be numeric text.
            sqlst = "select description from centers where isprintingcenter=1 or parentcentercode=" & usercentercode & " order by description"
            ds1 = conn.getqueryresult(sqlst)
            comcategory.Items.Clear()
            If ds1.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds1.Tables(0).Rows.Count - 1
                    comcategory.Items.Add(ds1.Tables(0).Rows(i).Item(0).ToString)
                Next
            End If
        End If
        ' After a refill the category shows its placeholder again, so the user has to pick a new
        ' entry.
        comcategory.Text = "Desk-Agency"
    End Sub

    Private Sub comcategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comcategory.Click
    End Sub

    Private Sub comsavesearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsavesearch.Click
    End Sub

    Private Sub cmdsavesearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsavesearch.Click
        Try
            Dim search As String = ""
            Dim ds1 As DataSet
            ' datefrom and enddate fill the date placeholders of the template below.
            datefrom = startingdate()
            enddate = endingdate()
            ' The template named by cavarcode is looked up for the employee first and for the
            ' group only when the employee has none. With an empty cavarcode there is no template,
            ' and the saved string starts with the first " and" filter.
            If cavarcode <> "" Then
                Dim strs As String = "select query from MASTER_QUERIES where name='" & cavarcode & "' and applicable_to='" & Empcode & "'"
                ds1 = conn.getqueryresult(strs)
                If ds1.Tables(0).Rows.Count = 0 Then
                    ds1 = Nothing
                    strs = "select query from MASTER_QUERIES where name='" & cavarcode & "' and applicable_to='" & GroupCode & "'"

                    search = ""
                    ds1 = conn.getqueryresult(strs)
                    If ds1.Tables(0).Rows.Count > 0 Then
                        str = ds1.Tables(0).Rows(0).Item(0).ToString
                        search = ds1.Tables(0).Rows(0)("query").ToString
                        ' The quoted placeholders are replaced together with their quotes, so
                        ' '#$Datefrm$#' becomes the quoted datefrom. Desk, publication and centre
                        ' go in bare, and the edition is always 1.
                        search = Replace(search, "'#$Datefrm$#'", "'" & datefrom & "'")
                        search = Replace(search, "'#$Dateto$#'", "'" & enddate & "'")
                        search = Replace(search, "#$Desk$#", "" & userdeskcode & "")
                        search = Replace(search, "'#$empcode$#'", "'" & Empcode & "'")
                        search = Replace(search, "#$publicationcode$#", "" & publicationcode & "")
                        search = Replace(search, "#$centercode$#", "" & usercentercode & "")
                        search = Replace(search, "#$editioncode$#", "1")
                    End If
                Else
                    search = ""
                    search = ds1.Tables(0).Rows(0)("query").ToString
                    search = Replace(search, "'#$empcode$#'", "'" & Empcode & "'")
                    search = Replace(search, "'#$Datefrm$#'", "'" & datefrom & "'")
                    search = Replace(search, "'#$Dateto$#'", "'" & enddate & "'")
                    search = Replace(search, "#$Desk$#", "" & userdeskcode & "")
                    search = Replace(search, "#$publicationcode$#", "" & publicationcode & "")
                    search = Replace(search, "#$centercode$#", "" & usercentercode & "")
                    search = Replace(search, "#$editioncode$#", "1")

                End If
            End If
            ' Each filter is added as an AND condition after the template text. A source that is
            ' neither agency nor center (in any case), such as the "Source" placeholder, adds
            ' nothing.
            If LCase(comsource.Text) = "agency" Then
                ' Single quotes in user text are doubled before it is embedded in the SQL literal.
                search = search & " and sourcecode=(select agencycode from agency where description='" & comcategory.Text.Replace("'", "''") & "')"
            ElseIf LCase(comsource.Text) = "center" Then
                search = search & " and sourcecode=(select centercode from centers where description='" & comcategory.Text.Replace("'", "''") & "')"
            End If
            ' The placeholders "Loginby" and "Status" (in any case) and empty boxes add no filter.
            ' The employee is matched on first name, a space, then last name.
            If comemployee.Text <> "" And LCase(comemployee.Text) <> "loginby" Then
                search = search & " and author=(select employeecode from employee where (firstname + ' ' + lastname)='" & comemployee.Text.Replace("'", "''") & "')"
            End If
            If comstatus.Text <> "" And LCase(comstatus.Text) <> "status" Then
                search = search & " and status='" & comstatus.Text.Replace("'", "''") & "'"
            End If
            If txtsearchtext.Text <> "" Then
                ' The search text is matched as a substring of either the heading or the story
                ' body.
                search = search & " and (heading like '%" & txtsearchtext.Text.Replace("'", "''") & "%' or story like '%" & txtsearchtext.Text.Replace("'", "''") & "%')"
            End If
            ' An empty name, which is also what Cancel returns, skips the insert, but the
            ' saved-search list below is still reloaded.
            Dim searchName As String = InputBox("Name of the search", "Search Name")
            If searchName <> "" Then
                ' The whole built query is stored as text with its quotes doubled, tagged with the
                ' employee, the desk and APPLICATION 'N'.
                Dim sqlstr As String = "insert into savesearch(serchcategory,serchstring,searchrefrence,empcode,deskcode,APPLICATION)values('" & cavarcode & "','" & search.Replace("'", "''") & "','" & searchName.Replace("'", "''") & "','" & Empcode & "','" & userdeskcode & "','N')"
                conn.executenonquery1(sqlstr)

            End If
            ds = Nothing
            ' The saved-search combo is cleared and refilled only when this employee has at least
            ' one saved search.
            Dim sqlst As String = "select searchrefrence from savesearch where empcode='" & Empcode & "' order by searchrefrence"
            ds = conn.getqueryresult(sqlst)
            If ds.Tables(0).Rows.Count > 0 Then
                comsavesearch.Items.Clear()
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    comsavesearch.Items.Add(ds.Tables(0).Rows(i)("searchrefrence").ToString)
                Next
            End If
        Catch ex As Exception
            MsgBox("cmdsavesearch_Click," & ex.Message)
            getfunction.createLogFile("cmdsavesearch_Click :" & ex.Message)

        End Try


    End Sub

    Public Sub comgo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comgo.Click
        Try
            fillstoryassigner()
            ' An empty result resets the filters and the detail boxes through clearData.
            If DataGridViewStory.RowCount > 0 Then
            Else
                clearData()
            End If

        Catch ex As Exception
            MsgBox("comgo_Click," & ex.Message)
            getfunction.createLogFile("comgo_Click :" & ex.Message)

        End Try
    End Sub


    Private Sub fillPictureTools()
        Dim strr As String = ""
        Dim ds1 As DataSet
        Try

            ' The list always begins with "All", followed by each nextstatus in prioryty order.
            strr = "SELECT * FROM picturestatusinfo order by prioryty"
            ds1 = conn.getqueryresult(strr)

            cmdadvsorting.Items.Clear()
            cmdadvsorting.Items.Add("All")
            If ds1.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds1.Tables(0).Rows.Count - 1
                    cmdadvsorting.Items.Add(ds1.Tables(0).Rows(i).Item("nextstatus").ToString)
                Next
            End If

        Catch ex As Exception
            MsgBox("fillPictureTools," & ex.Message)
            getfunction.createLogFile("fillPictureTools :" & ex.Message)
        End Try
    End Sub

    Private Sub fillEdition()
        Dim strr As String = ""
        Dim ds1 As DataSet, defaultEdition As String
        Try
            ' textindent is reloaded from the application settings every time the editions are
            ' filled.
            textindent = CStr(configurationAppSettings.GetValue("textindent", GetType(System.String)))
            ' Gives one description per edition the employee holds in quarkcomposingright, limited
            ' to the user's centre and publication. An edition code with no match in editions
            ' yields an empty entry.
            strr = "select distinct (select Description from editions where editioncode=quarkcomposingright.edorsupcode and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "') as Editions from quarkcomposingright where cperson='" & Empcode & "' "
            ds1 = conn.getqueryresult(strr)
            ToolStripcmbEdition.Items.Clear()
            If ds1.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds1.Tables(0).Rows.Count - 1
                    ToolStripcmbEdition.Items.Add(ds1.Tables(0).Rows(i).Item("Editions").ToString)
                Next
                ' The configured default edition is applied only when at least one edition was
                ' found and the setting is not empty.
                defaultEdition = configurationAppSettings.GetValue("defaultedition", GetType(System.String))
                If defaultEdition <> "" Then
                    ToolStripcmbEdition.Text = defaultEdition
                End If
            End If

        Catch ex As Exception
            MsgBox("fillEdition," & ex.Message)
            getfunction.createLogFile("fillEdition :" & ex.Message)
        End Try
    End Sub

    Private Sub cmddesk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddesk.Click
    End Sub


    Private Sub cmddesk_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddesk.SelectedIndexChanged

        Try
            ' Empty text, "text search" or "all" (in any case) mean no text filter. Any other text
            ' is trimmed, and its quotes are doubled, before it goes to fillpictures.
            If LCase(txtsearch.Text) = "" Or LCase(txtsearch.Text) = "text search" Or LCase(txtsearch.Text) = "all" Then
                fillpictures("")
            Else
                fillpictures(Trim(Replace(txtsearch.Text, "'", "''")))
            End If
        Catch ex As Exception
            MsgBox("cmddesk_SelectedIndexChanged :" & ex.Message)
            getfunction.createLogFile("cmddesk_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub

    Private Sub RecoverRejectStoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecoverRejectStoryToolStripMenuItem.Click

    End Sub
    'Rececover the news from reject basket
    Private Sub RecoverRejectedStoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecoverRejectedStoryToolStripMenuItem.Click, RecoverToolStripMenuItem.Click
        Try
            ' mrow ends up as the row of the last cell in SelectedCells. With no selection it
            ' keeps whatever value it had before.
            For Each cell As DataGridViewCell In DataGridViewStory.SelectedCells
                mrow = cell.RowIndex
            Next
            storycode = ""
            storycode = getfunction.getgridval(DataGridViewStory, "Storycode", mrow)
            Dim msgval As Object = MsgBox("Do you want to recover this article?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Galvevo")
            Dim strr As String = ""
            If msgval = vbYes Then
                ' Recovery sets the story back to New and unassigned, then adds a timed line to
                ' the story log and unticks the row.
                strr = "Update storyinfo set status='New', assigned='N' where storycode='" & storycode & "'"
                conn.executenonquery1(strr)
                Dim strlog As String = "->" & EmployeeName & " has recovered from rejected basket at " & Date.Now.ToLongTimeString & vbNewLine
                getfunction.Storylog(storycode, strlog)
                DataGridViewStory.Rows(CInt(mrow)).Cells(0).Value = False
            End If

        Catch ex As Exception
            MsgBox("RecoverRejectedStoryToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("RecoverRejectedStoryToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub
    Public Sub clearData()
        ' These placeholder captions are the values the search handlers treat as unset, for
        ' example "Loginby" for the employee box.
        comassign.Text = "Employee"
        cmbpriorty.Text = "Priority"
        comtransfer.Text = "Desk"

        comsource.Text = "Source"
        comcategory.Text = "Desk-Agency"
        ToolStripcmbEdition.Text = "Edition"
        txtsearchtext.Text = ""
        comsavesearch.Text = "Save Search"
        cmdadvsource.Text = "Advanced Search"
        comemployee.Text = "Loginby"
        comsource.Text = "Source"
        comcategory.Text = "Desk-Agency"
        txtsearchtext.Text = ""
        comsavesearch.Text = "Save Search"
        comemployee.Text = "Loginby"
        ' The story detail boxes and StoryViewer are emptied as well, so no stale story stays on
        ' screen after an empty search.
        txtheading.Text = ""
        txtdesk.Text = ""
        txtwords.Text = ""
        txtchar.Text = ""
        txtdepth.Text = ""
        txtAuthor.Text = ""
        txtsource.Text = ""
        txtlines.Text = ""
        txtdateline.Text = ""
        txtmsc.Text = ""
        StoryViewer.Text = ""
    End Sub

    Private Sub MerageAssignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MerageAssignToolStripMenuItem.Click
    End Sub
End Class
