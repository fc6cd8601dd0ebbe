' Loads and captions the story grid of the desk form. fillstoryassigner is the main path. It takes
' the view code in cavarcode, builds a SQL query from a stored template in MASTER_QUERIES, or
' reuses the saved query in savesearchstr, and adds filters from the toolbar combos. It runs the
' query through convertquery.changequery and conn.getqueryresult, then binds the result to
' DataGridViewStory behind a checkbox column. Afterwards it restores the selection, styles the
' grid for the view and sets the window caption. The three changeCaption helpers replace the text
' of menu items, grid headers and toolstrip items with values from an XML file. Each one matches a
' row whose controlName equals the item's normalized current text.
Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the XML file into a DataSet and scans every row of every table. The first row whose
    ''' controlName matches the normalized caption supplies the new Text, and Exit Try then leaves
    ''' both loops. For example, "&amp;Save btn" loses "&amp;" and "btn", giving "Save ", which
    ''' becomes "SAVE" after upper-casing and trimming. It then matches a row with controlName
    ''' "save". A missing file, or a table without a controlName or Text column, raises an error
    ''' that is shown and logged.
    ''' </summary>
    Private Sub changeCaptionMenu(ByVal aa As ToolStripMenuItem, ByVal filename As String)
        Try
            Dim vm As DataSet = New DataSet

            ' The path is the startup folder, then filepathspretor, then filename.
            vm.ReadXml(Application.StartupPath & filepathspretor & filename)


            Dim j As Integer
            If vm.Tables.Count <> 0 Then
                For i = 0 To vm.Tables.Count - 1

                    If vm.Tables(i).Rows.Count <> 0 Then
                        For j = 0 To vm.Tables(i).Rows.Count - 1


                            ' Replace is case-sensitive here, so only lower-case "txt", "lbl" and
                            ' "btn" are removed, and they are removed wherever they appear in the
                            ' text. A single pass turns four spaces into two, so longer runs of
                            ' spaces are not fully collapsed.
                            If vm.Tables(i).Rows(j).Item("controlName").ToString.ToUpper = Replace(Replace(Replace(Replace(Replace(aa.Text, "&", ""), "txt", ""), "lbl", ""), "btn", ""), "  ", " ").ToUpper.Trim Then
                                aa.Text = vm.Tables(i).Rows(j).Item("Text").ToString
                                Exit Try

                            End If

                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("changeCaptionMenu " & ex.Message)
            getfunction.createLogFile("changeCaptionMenu :" & ex.Message)
        End Try

    End Sub
    Public Sub fillColorOfControls()

    End Sub
    ''' <summary>
    ''' Uses the same lookup and normalization rule as the menu version, but applies them to a
    ''' column's HeaderText and changes the column in place.
    ''' </summary>
    Private Sub changeCaptionGridHeader(ByVal aa As DataGridViewColumn, ByVal filename As String)
        Dim vm As DataSet = New DataSet

        Dim j As Integer
        Try

            vm.ReadXml(Application.StartupPath & filepathspretor & filename)
            If vm.Tables.Count <> 0 Then
                For i = 0 To vm.Tables.Count - 1

                    If vm.Tables(i).Rows.Count <> 0 Then
                        For j = 0 To vm.Tables(i).Rows.Count - 1

                            If vm.Tables(i).Rows(j).Item("controlName").ToString.ToUpper = Replace(Replace(Replace(Replace(Replace(aa.HeaderText, "&", ""), "txt", ""), "lbl", ""), "btn", ""), "  ", " ").ToUpper.Trim Then
                                aa.HeaderText = vm.Tables(i).Rows(j).Item("Text").ToString
                                Exit Try

                            End If

                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("ChangeCaptionGridheader " & ex.Message)
            getfunction.createLogFile("ChangeCaptionGridheader :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A null item returns at once. A null or blank caption stops the lookup, so an empty caption
    ''' is never matched against the file. That check runs inside the row loop, so it only takes
    ''' effect when the file has at least one row.
    ''' </summary>
    Private Sub changeCaptionToolStrip(ByVal aa As ToolStripItem, ByVal filename As String)
        Dim vm As DataSet = New DataSet
        Dim j As Integer
        If aa Is Nothing Then Return
        Try

            vm.ReadXml(Application.StartupPath & filepathspretor & filename)
            If vm.Tables.Count <> 0 Then
                For i = 0 To vm.Tables.Count - 1

                    If vm.Tables(i).Rows.Count <> 0 Then
                        For j = 0 To vm.Tables(i).Rows.Count - 1
                            If aa.Text Is Nothing Then Return
                            If aa.Text.Trim <> "" Then
                                If vm.Tables(i).Rows(j).Item("controlName").ToString.ToUpper = Replace(Replace(Replace(Replace(Replace(aa.Text, "&", ""), "txt", ""), "lbl", ""), "btn", ""), "  ", " ").ToUpper.Trim Then
                                    aa.Text = vm.Tables(i).Rows(j).Item("Text").ToString
                                    Exit Try

                                End If

                            Else
                                Exit Try
                            End If
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("changeCaptionToolStrip " & ex.Message)
            getfunction.createLogFile("changeCaptionToolStrip :" & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the story grid for the view named in cavarcode, which is also compared against the
    ''' saved search, the edition and center placeholders, and the styling routines. The query is
    ''' either the saved full query or a template with placeholders replaced and filter clauses
    ''' appended. Every error ends in the catch block, which shows and logs the message and may
    ''' leave the grid partly loaded.
    ''' </summary>
    Sub fillstoryassigner()

        Dim centername, querystory, sql As String

        Try

            getfunction.hideall()

            getfunction.Storyassignerresize()

            Dim rowindex As Integer = 0

            rowx = 0

            gcol = 0
            Dim startdate As String = startingdate()
            Dim enddate As String = endingdate()

            ' A saved search is honored only for the str_ass view (case-insensitive), so any other
            ' view discards it rather than rerunning a stale query.
            If LCase(cavarcode) <> "str_ass" Then
                savesearchstr = ""
            End If
            If savesearchstr = "" Then
                If cavarcode <> "" Then

                    ' Looks for an employee-specific template first (applicable_to = Empcode) and
                    ' falls back to the group template (GroupCode). Quoted placeholders such as
                    ' '#$Datefrm$#' are replaced together with their quotes, so the template must
                    ' contain them quoted exactly like that.
                    sql = "select query from MASTER_QUERIES where name='" & cavarcode & "' and applicable_to='" & Empcode & "'"
                    Dim vm As DataSet = conn.getqueryresult(sql)
                    If vm.Tables(0).Rows.Count = 0 Then
                        vm = Nothing
                        sql = "select query from MASTER_QUERIES where name='" & cavarcode & "' and applicable_to='" & GroupCode & "'"
                        querystory = ""
                        vm = conn.getqueryresult(sql)
                        If vm.Tables(0).Rows.Count > 0 Then
                            str = vm.Tables(0).Rows(0).Item(0).ToString
                            querystory = vm.Tables(0).Rows(0).Item("query").ToString
                            ' Only the group-template branch widens Hold_bas. There the start of
                            ' the range moves 60 days earlier than startingdate and is reformatted
                            ' as yyyy/MM/dd HH:mm:ss. An employee-specific Hold_bas template gets
                            ' the plain start date.
                            If cavarcode = "Hold_bas" Then
                                querystory = Replace(querystory, "'#$Datefrm$#'", "'" & System.Convert.ToDateTime(startdate).AddDays(-60).ToString("yyyy/MM/dd HH:mm:ss") & "'")

                            Else

                                querystory = Replace(querystory, "'#$Datefrm$#'", "'" & startdate & "'")

                            End If
                            querystory = Replace(querystory, "'#$Dateto$#'", "'" & enddate & "'")
                            querystory = Replace(querystory, "#$Desk$#", "" & userdeskcode & "")
                            querystory = Replace(querystory, "'#$empcode$#'", "'" & Empcode & "'")
                            querystory = Replace(querystory, "#$publicationcode$#", "" & publicationcode & "")
                            querystory = Replace(querystory, "#$centercode$#", "" & usercentercode & "")
                        End If

                    Else
                        querystory = ""
                        querystory = vm.Tables(0).Rows(0).Item("query").ToString
                        querystory = Replace(querystory, "'#$empcode$#'", "'" & Empcode & "'")
                        querystory = Replace(querystory, "'#$Datefrm$#'", "'" & startdate & "'")
                        querystory = Replace(querystory, "'#$Dateto$#'", "'" & enddate & "'")
                        querystory = Replace(querystory, "#$Desk$#", "" & userdeskcode & "")
                        querystory = Replace(querystory, "#$publicationcode$#", "" & publicationcode & "")
                        querystory = Replace(querystory, "#$centercode$#", "" & usercentercode & "")
                    End If
                End If

                ' With an empty cavarcode, querystory is never assigned. VB compares Nothing as
                ' equal to "", so this check also returns early in that case, as it does when no
                ' template is found.
                If querystory = "" Then
                    Return
                End If
                ' For app_bas, #$editioncode$# becomes "1" when the edition combo shows its prompt
                ' "Edition" or is empty. Otherwise it becomes the editioncode whose description
                ' matches the combo text. If no edition matches, the placeholder is left in the
                ' query.
                If cavarcode.ToLower = "app_bas" Then
                    If ToolStripcmbEdition.Text = "Edition" Or ToolStripcmbEdition.Text = "" Then
                        querystory = Replace(querystory, "#$editioncode$#", "1")
                    Else
                        Dim sqledition As String = ""

                        Dim Editioncode As String = ""

                        Dim Editions As DataSet

                        sqledition = "select editioncode from editions where description='" & ToolStripcmbEdition.Text.Trim.Replace("'", "''") & "'"
                        Editions = conn.getqueryresult(sqledition)

                        If Editions.Tables(0).Rows.Count > 0 Then
                            Editioncode = Editions.Tables(0).Rows(0).Item("editioncode").ToString

                            querystory = Replace(querystory, "#$editioncode$#", "" & Editioncode & "")

                        End If
                    End If
                End If

                ' For bue_bas, the center list comes from the criteria of the employee's 'Ta'
                ' permission, with tildes turned into commas, so "3~7~9" becomes "3,7,9". Without
                ' that permission row, only the user's own center code is used.
                If cavarcode.ToLower = "bue_bas" Then

                    Dim editionDataset As New DataSet
                    Dim strquery As String = "select criteria from userpermissions where permissioncode='Ta' and employeecode='" & Empcode & "'"
                    editionDataset = conn.getqueryresult(strquery)
                    Dim centercodes As String
                    If editionDataset.Tables(0).Rows.Count > 0 Then
                        centercodes = editionDataset.Tables(0).Rows(0).Item(0).ToString.Replace("~", ",")
                    Else
                        centercodes = usercentercode

                    End If
                    querystory = Replace(querystory, "#$centercodes$#", "" & centercodes & "")
                End If
                ' Each filter is appended as " and ...", so the template must end inside a WHERE
                ' clause with no ORDER BY, since ordering is added last. User text has its single
                ' quotes doubled before it is embedded.
                If comsource.Text = "Agency" Then
                    querystory = querystory & " and sourcecode=(select agencycode from agency where description='" & comcategory.Text.Replace("'", "''") & "')"
                ElseIf comsource.Text = "Center" Then
                    querystory = querystory & " and sourcecode=(select centercode from centers where description='" & comcategory.Text.Replace("'", "''") & "')"
                End If

                ' The category filter is skipped for the prompt text, for "all" and for an empty
                ' combo.
                If LCase(comcategorylist.Text) <> "select category" And comcategorylist.Text <> "" And LCase(comcategorylist.Text) <> "all" Then
                    querystory = querystory & " and category='" & comcategorylist.Text.Replace("'", "''") & "'"
                End If
                ' The App_bas view qualifies author, heading and story with the approvedstory and
                ' storyinfo table names, while other views use bare column names. These
                ' comparisons are case-sensitive, unlike the lower-cased checks above, so the code
                ' must be exactly "App_bas".
                If cavarcode = "App_bas" Then
                    If comemployee.Text <> "" And LCase(comemployee.Text) <> "loginby" And LCase(comemployee.Text) <> "all" Then
                        ' The employee is resolved by matching firstname and lastname joined by
                        ' one space against the combo text.
                        querystory = querystory & " and approvedstory.author=(select employeecode from employee where (firstname + ' ' + lastname)='" & comemployee.Text.Replace("'", "''") & "')"
                    End If
                Else
                    If comemployee.Text <> "" And LCase(comemployee.Text) <> "loginby" And LCase(comemployee.Text) <> "all" Then
                        querystory = querystory & " and author=(select employeecode from employee where (firstname + ' ' + lastname)='" & comemployee.Text.Replace("'", "''") & "')"
                    End If
                End If

                If comstatus.Text <> "" And LCase(comstatus.Text) <> "status" Then
                    querystory = querystory & " and status='" & comstatus.Text.Replace("'", "''") & "'"
                End If
                If cavarcode = "App_bas" Then
                    If txtsearchtext.Text <> "" Then
                        querystory = querystory & " and (storyinfo.heading like N'%" & txtsearchtext.Text.Replace("'", "''") & "%' or storyinfo.story like N'%" & txtsearchtext.Text.Replace("'", "''") & "%')"
                    End If
                Else
                    If txtsearchtext.Text <> "" Then
                        querystory = querystory & " and (heading like N'%" & txtsearchtext.Text.Replace("'", "''") & "%' or story like N'%" & txtsearchtext.Text.Replace("'", "''") & "%')"
                    End If
                End If
                ' A non-empty sorting field overrides the default order and is appended verbatim
                ' along with ordering. Otherwise str_ass sorts by STATUS descending and every
                ' other view by Storydate descending.
                If sorting = "" Or sorting Is Nothing Then
                    If querystory <> "" Then
                        If LCase(cavarcode) = "str_ass" Then
                            querystory = querystory & " order by STATUS desc"
                        Else
                            querystory = querystory & " order by Storydate desc"
                        End If
                    End If
                Else
                    querystory = querystory & " order by " & sorting & " " & ordering
                End If
            Else


                ' A saved query is rerun as stored, with no placeholders or filters applied.
                querystory = savesearchstr


            End If
            Dim DsStorygrid As DataSet = New DataSet


            ' Both paths pass through changequery before execution. Clearing savesearchstr
            ' afterwards means a saved query is used for one load only.
            querystory = convertquery.changequery(querystory)

            DsStorygrid = conn.getqueryresult(querystory)
            savesearchstr = ""

            Dim NoOfRows As Integer = 0
            Dim noofrowsafterselection As Integer = 0

            ' Only for Wir_bas and Str_Ass, this records the row index of the last cell in
            ' SelectedCells and the old row count, so the selection can be restored after
            ' reloading.
            If cavarcode = "Wir_bas" Or cavarcode = "Str_Ass" Then
                For Each cell As DataGridViewCell In DataGridViewStory.SelectedCells
                    NoOfRows = cell.RowIndex
                Next
                noofrowsafterselection = DataGridViewStory.Rows.Count
            End If
            ' Clearing the columns drops the old bound columns. The checkbox column is then
            ' inserted at index 0 before binding, so the generated data columns follow it.
            DataGridViewStory.ClearSelection()

            DataGridViewStory.Columns.Clear()


            Dim checkBoxColumn As New DataGridViewCheckBoxColumn()
            checkBoxColumn.HeaderText = "Box"

            checkBoxColumn.Visible = True
            checkBoxColumn.Width = 40
            DataGridViewStory.Columns.Insert(0, checkBoxColumn)
            DataGridViewStory.DataSource = DsStorygrid.Tables(0)


            ' Selection is restored only for a selected row above 0. When rows were added, the
            ' index is shifted by the growth. For example, if the old count is 50, the selected
            ' row is 10 and the new count is 53, then (53-50)+10 selects row 13. This offset
            ' assumes new rows appear above the old selection.
            If (cavarcode = "Wir_bas" Or cavarcode = "Str_Ass") And NoOfRows > 0 And DataGridViewStory.Rows.Count > NoOfRows Then
                If noofrowsafterselection < DataGridViewStory.Rows.Count Then
                    DataGridViewStory.FirstDisplayedScrollingRowIndex = (DataGridViewStory.Rows.Count - noofrowsafterselection) + NoOfRows
                    DataGridViewStory.Rows((DataGridViewStory.Rows.Count - noofrowsafterselection) + NoOfRows).Selected = True
                Else
                    DataGridViewStory.FirstDisplayedScrollingRowIndex = NoOfRows
                    DataGridViewStory.Rows(NoOfRows).Selected = True
                End If
            End If
            DataGridViewStory.Focus()
            restoregridsize()
            ' Every view gets setGridFont, and the known views then get their own coloring
            ' routine.
            If cavarcode = "Arc_Bas" Then
                setGridFont()
                Fill_Color_Archive()
            ElseIf cavarcode = "Str_Ass" Then
                setGridFont()
                font_col()
            ElseIf cavarcode = "App_bas" Then
                setGridFont()
                font_col_app()
            ElseIf cavarcode = "Wir_bas" Then
                setGridFont()
                font_col_wire()
            ElseIf cavarcode = "Bue_bas" Then
                setGridFont()
                font_col_bureau()
            ElseIf cavarcode = "My_Bas" Then
                setGridFont()
                font_col_myass()
            Else
                setGridFont()

            End If
            ' Previews the first row's story. The result must contain a StoryCode column, or the
            ' lookup throws and control goes to the catch block.
            If DataGridViewStory.RowCount > 0 Then

                Storypreview(DataGridViewStory.Rows(0).Cells("StoryCode").Value.ToString)
            End If
            DsStorygrid.Dispose()
            Me.Text = ""

            Dim confobj As New clsReadXML

            ' The desk description is looked up by desk, center and publication, and is also
            ' stored in desk_description. If no row is found, discriptiondesk stays Nothing and
            ' adds nothing to the caption.
            sql = "Select description from desks where deskcode='" & userdeskcode & "'  and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "' "
            Dim discriptiondesk As String
            Dim dsdesk As DataSet = conn.getqueryresult(sql)
            If dsdesk.Tables(0).Rows.Count > 0 Then
                discriptiondesk = dsdesk.Tables(0).Rows(0).Item("description").ToString
                desk_description = dsdesk.Tables(0).Rows(0).Item("description").ToString
            End If

            Dim DsCentername As DataSet = conn.getqueryresult("select description from centers where centercode='" & usercentercode & "'")
            If DsCentername.Tables(0).Rows.Count > 0 Then
                centername = DsCentername.Tables(0).Rows(0).ItemArray(0).ToString
            End If

            If DataGridViewStory.Rows.Count > 0 Then
                ' The caption combines employee name, desk, center, headerlbl text and the grid
                ' row count, and shows (0) when the grid is empty.
                Me.Text = "Welcome " & EmployeeName & ". You are on " & discriptiondesk & " Desk - " & centername & " Center -Total Stories:- " & headerlbl.Text & " (" & DataGridViewStory.Rows.Count & ") "
            Else
                Me.Text = "Welcome " & EmployeeName & ". You are on " & discriptiondesk & " Desk - " & centername & " Center -Total Stories:- " & headerlbl.Text & " (0)  "
            End If
            ' After LoadColumnOrder, the first column named Heading or Headline gets an AliceBlue
            ' background, hidegrid runs and the loop stops. The gray header color is a grid-wide
            ' style, so it is set whenever any column before that match is visited, which includes
            ' the checkbox column at index 0.
            LoadColumnOrder()
            For col As Integer = 0 To DataGridViewStory.Columns.Count - 1
                If DataGridViewStory.Columns(col).Name = "Heading" Or DataGridViewStory.Columns(col).Name = "Headline" Then
                    DataGridViewStory.Columns(col).DefaultCellStyle.BackColor = Color.AliceBlue
                    hidegrid()
                    Exit For
                Else
                    DataGridViewStory.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(227, 227, 227)
                End If
            Next
        Catch ex As Exception
            MsgBox("fillstoryassigner " & ex.Message)
            getfunction.createLogFile("fillstoryassigner :" & ex.Message)
        End Try
    End Sub

End Class
