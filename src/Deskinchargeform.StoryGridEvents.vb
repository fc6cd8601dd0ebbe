' Handles the story grid's mouse, selection, sort and column-resize events, and switches the
' right-hand area between story and picture layouts. A selection change in DataGridViewStory
' copies the row's story code, version and language into form fields, refreshes the preview and
' picks a multi-version, attached-picture or collapsed layout. The right-click handler then reads
' that stored storycode to fetch the story's latest status and decide which ContextMenuStrip1
' entries to show. Most menu and colour choices branch on the form field cavarcode, and sorting
' toggles the shared ordering and sorting fields. ShowPictureSplit and ShowStorySplit swap the two
' views, and each calls its own toolbar setup.
Imports System.Net.Mail
Imports Microsoft.Office.Interop
Imports Galvevo.Galvevo1


Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Right-click on a column header (RowIndex -1) shows the header menu; right-click on a row
    ''' shows ContextMenuStrip1 and then sets which entries are visible. The blocks run in sequence
    ''' and later blocks overwrite earlier ones, so the Del_bas and Hold_bas loops at the end
    ''' override everything set above them. Left clicks do nothing here.
    ''' </summary>
    Private Sub DataGridViewStory_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewStory.CellMouseClick
        Try
            Dim ds As DataSet
            Dim sql, aspx, status As String
            If e.Button = Windows.Forms.MouseButtons.Right Then

                If e.RowIndex = -1 Then

                    mnuStrip_SGridHeader.Show(Me, PointToClient(Cursor.Position))

                Else
                    ContextMenuStrip1.Show(Me, PointToClient(Cursor.Position))
                    ds = New DataSet
                    ' storycode is the form field that DataGridViewStory_CellStateChanged fills
                    ' from the selected row, and this handler reads it rather than e.RowIndex.
                    ' Single quotes are doubled so the code stays inside the SQL literal, and
                    ' getmaxversion restricts the lookup to the story's newest version.
                    sql = "Select status from storyinfo where storycode='" & Replace(storycode, "'", "''") & "' and version=getmaxversion('" & Replace(storycode, "'", "''") & "')"
                    aspx = convertquery.changequery(sql)
                    ds = conn.getqueryresult(aspx)

                    ' An empty result gives status "", which matches neither "new" nor
                    ' "reject"/"delete", so in the Str_Ass branch both items 0 and 15 end up
                    ' hidden.
                    If ds.Tables(0).Rows.Count > 0 Then
                        status = ds.Tables(0).Rows(0).Item("status").ToString
                    Else
                        status = ""
                    End If

                    ' The hold entry appears only for these three codes, and change-category
                    ' starts visible here but is hidden again further down for Wir_bas and
                    ' Bue_bas.
                    If cavarcode = "My_Bas" Or cavarcode = "App_bas" Or cavarcode = "For_App" Then
                        HoldStoryToolStripMenuItem.Visible = True
                    Else
                        HoldStoryToolStripMenuItem.Visible = False
                    End If
                    ChangeCategoryToolStripMenuItem.Visible = True

                    ' Items are addressed by index, so these lines depend on the order of entries
                    ' in ContextMenuStrip1, and reordering the menu changes which entries they
                    ' toggle. Status checks are case-insensitive, so for Str_Ass a status of
                    ' "Reject" lowers to "reject" and shows item 15.
                    If cavarcode = "Str_Ass" Then
                        If status.ToLower = "new" Then
                            ContextMenuStrip1.Items(0).Visible = True
                        Else
                            ContextMenuStrip1.Items(0).Visible = False
                        End If
                        If status.ToLower = "reject" Or status.ToLower = "delete" Then
                            ContextMenuStrip1.Items(15).Visible = True
                        Else
                            ContextMenuStrip1.Items(15).Visible = False
                        End If

                        ' This branch does not set RecoverRejectStoryToolStripMenuItem, so that
                        ' entry keeps whatever visibility the previous right-click left it with.
                        ContextMenuStrip1.Items(1).Visible = True
                        ContextMenuStrip1.Items(2).Visible = True
                        ContextMenuStrip1.Items(3).Visible = True
                        ContextMenuStrip1.Items(4).Visible = True
                        ContextMenuStrip1.Items(5).Visible = False
                        ContextMenuStrip1.Items(6).Visible = True
                        ContextMenuStrip1.Items(7).Visible = False
                        ContextMenuStrip1.Items(8).Visible = False
                        PasswordProtectToolStripMenuItem.Visible = False
                        PasswordUnprotectToolStripMenuItem.Visible = False

                    ElseIf cavarcode = "My_Bas" Then
                        ContextMenuStrip1.Items(0).Visible = False
                        ContextMenuStrip1.Items(1).Visible = True
                        ContextMenuStrip1.Items(2).Visible = True
                        ContextMenuStrip1.Items(3).Visible = True
                        ContextMenuStrip1.Items(4).Visible = True
                        ContextMenuStrip1.Items(5).Visible = True
                        ContextMenuStrip1.Items(6).Visible = True
                        ContextMenuStrip1.Items(7).Visible = False
                        ContextMenuStrip1.Items(8).Visible = False
                        PasswordProtectToolStripMenuItem.Visible = True
                        PasswordUnprotectToolStripMenuItem.Visible = True
                        RecoverRejectStoryToolStripMenuItem.Visible = False

                    ElseIf cavarcode = "App_bas" Then
                        ContextMenuStrip1.Items(0).Visible = False
                        ContextMenuStrip1.Items(1).Visible = True
                        ContextMenuStrip1.Items(2).Visible = True
                        ContextMenuStrip1.Items(3).Visible = True
                        ContextMenuStrip1.Items(4).Visible = True
                        ContextMenuStrip1.Items(5).Visible = True
                        ContextMenuStrip1.Items(6).Visible = True
                        ContextMenuStrip1.Items(7).Visible = False
                        ContextMenuStrip1.Items(8).Visible = False
                        PasswordProtectToolStripMenuItem.Visible = False
                        PasswordUnprotectToolStripMenuItem.Visible = False
                        RecoverRejectStoryToolStripMenuItem.Visible = False

                    ElseIf cavarcode = "For_App" Then
                        ContextMenuStrip1.Items(0).Visible = False
                        ContextMenuStrip1.Items(1).Visible = True
                        ContextMenuStrip1.Items(2).Visible = True
                        ContextMenuStrip1.Items(3).Visible = True
                        ContextMenuStrip1.Items(4).Visible = True
                        ContextMenuStrip1.Items(5).Visible = True
                        ContextMenuStrip1.Items(6).Visible = True
                        ContextMenuStrip1.Items(7).Visible = False
                        ContextMenuStrip1.Items(8).Visible = False
                        PasswordProtectToolStripMenuItem.Visible = False
                        PasswordUnprotectToolStripMenuItem.Visible = False
                        RecoverRejectStoryToolStripMenuItem.Visible = False

                    ElseIf cavarcode = "Wir_Ass" Then
                        ContextMenuStrip1.Items(0).Visible = True
                        ContextMenuStrip1.Items(1).Visible = True
                        ContextMenuStrip1.Items(2).Visible = True
                        ContextMenuStrip1.Items(3).Visible = True
                        ContextMenuStrip1.Items(4).Visible = True
                        ContextMenuStrip1.Items(5).Visible = False
                        ContextMenuStrip1.Items(6).Visible = True
                        ContextMenuStrip1.Items(7).Visible = False
                        ContextMenuStrip1.Items(8).Visible = False
                        PasswordProtectToolStripMenuItem.Visible = False
                        PasswordUnprotectToolStripMenuItem.Visible = False
                        RecoverRejectStoryToolStripMenuItem.Visible = False
                    Else
                        ContextMenuStrip1.Items(0).Visible = True
                        ContextMenuStrip1.Items(1).Visible = True
                        ContextMenuStrip1.Items(2).Visible = True
                        ContextMenuStrip1.Items(3).Visible = True
                        ContextMenuStrip1.Items(4).Visible = True
                        ContextMenuStrip1.Items(5).Visible = False
                        ContextMenuStrip1.Items(6).Visible = True
                        ContextMenuStrip1.Items(7).Visible = False
                        ContextMenuStrip1.Items(8).Visible = False
                        PasswordProtectToolStripMenuItem.Visible = False
                        PasswordUnprotectToolStripMenuItem.Visible = False
                        RecoverRejectStoryToolStripMenuItem.Visible = False
                    End If

                    ' Wir_bas and Bue_bas rows get a reduced menu with only the mark-story entry
                    ' turned on, while every other code gets the media, history and publishing
                    ' entries and loses mark-story.
                    If cavarcode = "Wir_bas" Or cavarcode = "Bue_bas" Then
                        PicturesToolStripMenuItem.Visible = False
                        VideosToolStripMenuItem.Visible = False
                        VersionDetailsToolStripMenuItem.Visible = False
                        CommentsToolStripMenuItem.Visible = False
                        StoryEditorToolStripMenuItem.Visible = False
                        StoryLogToolStripMenuItem.Visible = False
                        ToWebToolStripMenuItem.Visible = False
                        TransferToOtherPublicationToolStripMenuItem.Visible = False
                        FacebookCommentToolStripMenuItem.Visible = False
                        MarkStoryToolStripMenuItem.Visible = True
                        ToolStripMenuItem4.Visible = False
                        ToolStripMenuItem2.Visible = False
                        ToolStripMenuItem3.Visible = False
                        ChangeCategoryToolStripMenuItem.Visible = False

                    Else
                        PicturesToolStripMenuItem.Visible = True
                        VideosToolStripMenuItem.Visible = True
                        VersionDetailsToolStripMenuItem.Visible = True
                        CommentsToolStripMenuItem.Visible = True
                        StoryEditorToolStripMenuItem.Visible = False
                        StoryLogToolStripMenuItem.Visible = True
                        ToWebToolStripMenuItem.Visible = True
                        TransferToOtherPublicationToolStripMenuItem.Visible = True
                        FacebookCommentToolStripMenuItem.Visible = True
                        MarkStoryToolStripMenuItem.Visible = False
                        ToolStripMenuItem4.Visible = True
                        ToolStripMenuItem2.Visible = True
                        ToolStripMenuItem3.Visible = True
                    End If


                    If cavarcode = "My_Bas" Or cavarcode = "For_App" Then

                        MergeStoryToolStripMenuItem.Visible = True
                    Else
                        MergeStoryToolStripMenuItem.Visible = False
                    End If
                    ' The loop stops at Count - 2, so the last entry in ContextMenuStrip1 keeps
                    ' its current visibility while all others are hidden before the recover entry
                    ' is turned back on.
                    If cavarcode = "Del_bas" Then
                        For i As Integer = 0 To ContextMenuStrip1.Items.Count - 2

                            ContextMenuStrip1.Items.Item(i).Visible = False
                        Next
                        RecoverToolStripMenuItem.Visible = True
                    Else
                        RecoverToolStripMenuItem.Visible = False
                    End If

                    ' Hold_bas uses the same hide-all-but-last loop and then shows only
                    ' self-assign. The Else branch shows ToolStripMenuassign for every other code.
                    If cavarcode = "Hold_bas" Then
                        For i As Integer = 0 To ContextMenuStrip1.Items.Count - 2
                            ContextMenuStrip1.Items.Item(i).Visible = False
                        Next
                        SelfassignToolStripMenuItem.Visible = True
                    Else
                        ToolStripMenuassign.Visible = True
                    End If

                    If cavarcode = "For_App" Or cavarcode = "My_Bas" Or cavarcode = "Str_Ass" Then
                        ToolStripMenutransfer.Visible = True
                    Else
                        ToolStripMenutransfer.Visible = False
                    End If
                    ' This runs after the Del_bas and Hold_bas loops, so ToolStripMenuItem7 is
                    ' visible on every row right-click, whatever the code.
                    ToolStripMenuItem7.Visible = True
                End If
            End If

        Catch ex As Exception

            ' Errors are shown to the user and logged, and are not rethrown, so a failed status
            ' query still leaves the menu on screen.
            MsgBox("DataGridViewStory_CellMouseClick," & ex.Message)
            getfunction.createLogFile("DataGridViewStory_CellMouseClick :" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on every cell state change, so it first stops any pending picture load by clearing
    ''' arr_pic_load and disabling tmrloadpic before it works out the new row.
    ''' </summary>
    Private Sub DataGridViewStory_CellStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles DataGridViewStory.CellStateChanged
        Try
            Dim lancode As Integer
            Dim take, StoryHead, PicVal As String

            arr_pic_load = Nothing
            tmrloadpic.Enabled = False

            ' When several cells are selected, mrow ends up as the row index of the last cell
            ' enumerated in SelectedCells.
            For Each Dr As DataGridViewCell In DataGridViewStory.SelectedCells
                mrow = Dr.RowIndex
            Next

            ' A selected cell in column 0 ends the handler before the story fields or layout are
            ' touched.
            If DataGridViewStory.Rows(mrow).Cells(0).Selected Then

                Exit Sub
            End If
            If mrow = Nothing Then
                Exit Sub
            End If

            ' These values become form state: storycode feeds the right-click status query, and
            ' sty_code_for_com, comm_ver and comm_lancod hold the selected row's code, version and
            ' language for the other handlers that read them.
            storycode = getfunction.getgridval(DataGridViewStory, "Storycode", mrow)
            sty_code_for_com = storycode
            comm_ver = getfunction.getgridval(DataGridViewStory, "version", mrow)
            comm_lancod = getfunction.getgridval(DataGridViewStory, "languagecode", mrow)
            ' oldSelectedStoryCode caches the last previewed code, so Storypreview runs only when
            ' the selection moves to a different story and not on each state change within the
            ' same row.
            If oldSelectedStoryCode = Nothing Then

                Storypreview(storycode)
                oldSelectedStoryCode = storycode

            ElseIf Not oldSelectedStoryCode = storycode Then

                Storypreview(storycode)
                oldSelectedStoryCode = storycode

            End If
            PicVal = ""

            take = ""
            take = getfunction.getgridval(DataGridViewStory, "Take", mrow)
            PicVal = getfunction.getgridval(DataGridViewStory, "Pic", mrow)

            ' The Take and Pic column markers choose one of three layouts: "+" shows the
            ' multi-version grid filled by setversion, "{" or "4" shows the attached picture via
            ' get_attachpic, and anything else pushes the splitter to the far edge.
            If take = "+" Then
                Multitakeframe.Visible = True
                DGVmultyversionstory.Visible = True
                Panel1.Visible = True
                pbattachpic.Visible = False
                If SplitContainer1.Orientation = Windows.Forms.Orientation.Vertical Then
                    ' SplitterDistance is an Integer, so the Double from the division is rounded
                    ' on assignment. For example, a width of 1001 gives 800.8, which becomes 801.
                    SplitContainer1.SplitterDistance = SplitContainer1.Width * 80 / 100
                Else
                    SplitContainer1.SplitterDistance = SplitContainer1.Height * 60 / 100
                End If
                StoryHead = getfunction.getgridval(DataGridViewStory, "heading", mrow)
                lancode = getfunction.getgridval(DataGridViewStory, "languagecode", mrow)
                setversion(StoryHead, CStr(lancode), storycode)

            ElseIf PicVal = "{" Or PicVal = "4" Then
                Multitakeframe.Visible = True
                DGVmultyversionstory.Visible = False
                If SplitContainer1.Orientation = Windows.Forms.Orientation.Vertical Then
                    SplitContainer1.SplitterDistance = SplitContainer1.Width * 80 / 100
                Else
                    SplitContainer1.SplitterDistance = SplitContainer1.Height * 60 / 100
                End If

                Dim StoryHeading As String = getfunction.getgridval(DataGridViewStory, "heading", mrow)
                Dim lang_code As Integer = getfunction.getgridval(DataGridViewStory, "languagecode", mrow)
                Panel1.Visible = False
                pbattachpic.Visible = True
                get_attachpic(storycode)
            Else
                DGVmultyversionstory.Visible = True
                If SplitContainer1.Orientation = Windows.Forms.Orientation.Vertical Then
                    ' This places the splitter as far right as Panel2MinSize allows. For example,
                    ' a width of 1000, a Panel2MinSize of 25 and a SplitterWidth of 4 give 971,
                    ' leaving panel 2 at its minimum.
                    SplitContainer1.SplitterDistance = SplitContainer1.Width - SplitContainer1.Panel2MinSize - SplitContainer1.SplitterWidth
                Else
                    SplitContainer1.SplitterDistance = SplitContainer1.Height - SplitContainer1.Panel2MinSize - SplitContainer1.SplitterWidth
                End If
                ' Clearing the data source drops the version rows of the previously selected
                ' story.
                DGVmultyversionstory.DataSource = Nothing
                Multitakeframe.Visible = True
            End If
        Catch ex As Exception

            MsgBox("DataGridViewStory_CellStateChanged," & ex.Message)
            getfunction.createLogFile("DataGridViewStory_CellStateChanged :" & ex.Message)

        End Try
    End Sub

    Private Sub DataGridViewStory_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridViewStory.ColumnWidthChanged
        Try
            ' In VB string comparisons Nothing equals the empty string, so both tests reduce to
            ' cavarcode being non-empty. Together with Gridmouseclick, this limits saving column
            ' widths through setgridvaluesindatabase to when both conditions hold.
            If (cavarcode <> "" Or cavarcode <> Nothing) And Gridmouseclick = True Then
                setgridvaluesindatabase()
            End If
        Catch ex As Exception
            MsgBox("DataGridViewStory_ColumnWidthChanged," & ex.Message)
            getfunction.createLogFile("DataGridViewStory_ColumnWidthChanged :" & ex.Message)
        End Try
    End Sub

    Private Sub DataGridViewStory_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewStory.MouseHover

    End Sub

    ''' <summary>
    ''' After each sort the grid font and row colours are reapplied, using the colour routine that
    ''' matches cavarcode. Any code not listed falls back to font_col_app.
    ''' </summary>
    Private Sub DataGridViewStory_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewStory.Sorted
        Try
            If DataGridViewStory.Rows.Count > 0 Then

                If cavarcode = "Arc_Bas" Then
                    setGridFont()
                    Fill_Color_Archive()

                ElseIf cavarcode = "Str_Ass" Then
                    setGridFont()

                    font_col()
                ElseIf cavarcode = "Wir_bas" Then
                    setGridFont()

                    font_col_wire()

                ElseIf cavarcode = "Bue_bas" Then
                    setGridFont()

                    font_col_bureau()

                Else
                    setGridFont()
                    font_col_app()
                End If

                ' This keeps ordering as the direction of the latest sort. A header different from
                ' the previous one starts at "asc", and repeat clicks on the same header
                ' alternate. For example, clicking Heading three times gives asc, desc, asc.
                If ordering = "" Or ordering = Nothing Or Not sorting = DataGridViewStory.SortedColumn.HeaderText Then
                    ordering = "asc"

                ElseIf ordering = "desc" Then
                    ordering = "asc"

                ElseIf ordering = "asc" Then
                    ordering = "desc"

                Else
                    ordering = "asc"

                End If
                ' Storing the header text here is what lets the next sort tell a repeat click from
                ' a new column.
                sorting = DataGridViewStory.SortedColumn.HeaderText
            End If
        Catch ex As Exception

            MsgBox("DataGridViewStory_Sorted," & ex.Message)
            getfunction.createLogFile("DataGridViewStory_Sorted :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This is a re-entry guard: clearing Items and setting SelectedIndex inside the handler raise
    ''' SelectedIndexChanged again, and the flag makes those nested calls return at once.
    ''' </summary>
    Private comcategory_filling As Boolean

    Private Sub comcategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comcategory.SelectedIndexChanged
        If comcategory_filling Then Exit Sub
        Try
            Dim ds As DataSet
            Dim str As String
            ' The list source depends on comsource: Wire reads agency descriptions, Centers reads
            ' centers descriptions, and any other source leaves the list unchanged.
            If comsource.Text = "Wire" Then
                str = "Select description from agency order by description"
                ds = conn.getqueryresult(str)
            ElseIf comsource.Text = "Centers" Then
                str = "Select description from centers order by description"
                ds = conn.getqueryresult(str)

            Else
                Exit Sub

            End If

            ' When the query returns no rows, the current items and selection stay as they are.
            If ds.Tables(0).Rows.Count > 0 Then
                Dim picked As String = comcategory.Text
                comcategory_filling = True
                comcategory.Items.Clear()

                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    comcategory.Items.Add(ds.Tables(0).Rows(i).ItemArray(0).ToString)
                Next
                ' IndexOf returns -1 when the previously typed or selected text is not in the
                ' reloaded list, and setting SelectedIndex to -1 clears the selection.
                comcategory.SelectedIndex = comcategory.Items.IndexOf(picked)
            End If

        Catch ex As Exception

            MsgBox("comcategory_SelectedIndexChanged," & ex.Message)
            getfunction.createLogFile("comcategory_SelectedIndexChanged :" & ex.Message)

        Finally
            ' Finally resets the guard even when the query or list fill throws, so later
            ' selections are still handled.
            comcategory_filling = False
        End Try
    End Sub

    ''' <summary>
    ''' This method has no Handles clause, so it runs only if attached with AddHandler or called
    ''' directly. It flips the Boolean in column 0 of the last selected row, using row (a String
    ''' holding the index) to address the row.
    ''' </summary>
    Private Sub DGVmultyversionstory_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim row As String
        Dim j As Integer
        Try
            For Each dr As DataGridViewCell In DGVmultyversionstory.SelectedCells
                row = dr.RowIndex


            Next
            If DGVmultyversionstory.Rows(row).Cells(0).Value = False Then
                DGVmultyversionstory.Rows(row).Cells(0).Value = True
            Else
                DGVmultyversionstory.Rows(row).Cells(0).Value = False
            End If

        Catch ex As Exception

            MsgBox("DGVmultyversionstory_CellContentClick," & ex.Message)
            getfunction.createLogFile("DGVmultyversionstory_CellContentClick :" & ex.Message)

        End Try

    End Sub

    Private Sub DGVmultyversionstory_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVmultyversionstory.CellEnter

    End Sub

    Private Sub DGVmultyversionstory_CellStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs)
        Dim j As Integer
        Dim msg As String
        Try

        Catch ex As Exception

            MsgBox("DGVmultyversionstory_CellStateChanged," & ex.Message)
            getfunction.createLogFile("DGVmultyversionstory_CellStateChanged :" & ex.Message)
        End Try
    End Sub




    ''' <summary>
    ''' Declared as a Function with no return type or Return, so callers receive Nothing. It
    ''' overlays SplitPicture on the exact bounds of Splitstoryview, then adds the caption toolbar.
    ''' </summary>
    Public Function ShowPictureSplit()

        Try
            Splitstoryview.Visible = False
            SplitPicture.Visible = True
            SplitPicture.Top = Splitstoryview.Top
            SplitPicture.Left = Splitstoryview.Left
            SplitPicture.Width = Splitstoryview.Width
            SplitPicture.Height = Splitstoryview.Height
            addcaptiontoolbar()
        Catch ex As Exception
            MsgBox("ShowPictureSplit," & ex.Message)
            getfunction.createLogFile("ShowPictureSplit :" & ex.Message)
        End Try
    End Function

    Public Function addcaptiontoolbar()
        Try
            Pnl_capchange.Dock = DockStyle.Bottom
            Pnl_capchange.BackColor = Color.DodgerBlue
            Pnl_capchange.Visible = True
            ' The buttons are laid out left to right from half the caption box width with 5-pixel
            ' gaps. For example, a txtcaption width of 400 and 75-pixel buttons give Left values
            ' of 200, 280 and 360.
            btn_history.Left = (txtcaption.Width / 2)
            Btn_Ccaption.Left = btn_history.Left + btn_history.Width + 5
            Btn_cap_save.Left = Btn_Ccaption.Left + Btn_Ccaption.Width + 5
            ' Adding Pnl_capchange to splitPicview.Panel1 moves it there, because a WinForms
            ' control has only one parent. Its Bottom dock then applies inside that panel.
            splitPicview.Panel1.Controls.Add(Pnl_capchange)
        Catch ex As Exception
            MsgBox("addcaptiontoolbar :" & ex.Message)
            getfunction.createLogFile("addcaptiontoolbar :" & ex.Message)
        End Try
    End Function
    Public Function ShowPicturetools()
        Try
            Splittools.Visible = False
            Spliterpicturestools.Visible = True
            Splitertoobar.Panel1MinSize = 15
            Splitertoobar.Panel2MinSize = 15
            Splitertoobar.Width = Splitstoryview.Width
            Splitertoobar.SplitterDistance = 50
            ' The string "30" is converted to an Integer on assignment. The 15-pixel minimums must
            ' fit inside the toolbar width for SplitterDistance 50 to be accepted.
            Splitertoobar.Height = "30"

        Catch ex As Exception
            MsgBox("ShowPicturetools," & ex.Message)
            getfunction.createLogFile("ShowPicturetools :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' This reverses ShowPictureSplit: the story view is shown again, the story toolbar is restored
    ''' and fillstoryassigner is called.
    ''' </summary>
    Public Function ShowStorySplit()
        Try
            Splitstoryview.Visible = True
            SplitPicture.Visible = False

            showstorytools()
            fillstoryassigner()

        Catch ex As Exception
            MsgBox("ShowStorySplit," & ex.Message)
            getfunction.createLogFile("ShowStorySplit :" & ex.Message)
        End Try
    End Function
    Public Function showstorytools()
        Try
            Splittools.Visible = True
            Splitertoobar.Visible = True
            Spliterpicturestools.Visible = False
            ' Hiding Pnl_capchange here removes the caption toolbar that addcaptiontoolbar showed
            ' in picture mode.
            Pnl_capchange.Visible = False
            Splittools.Panel1MinSize = 38
            Splittools.Panel2MinSize = 30
            Splitertoobar.SplitterDistance = 76
            Splittools.Height = "72"
        Catch ex As Exception
            MsgBox("showstorytools," & ex.Message)
            getfunction.createLogFile("showstorytools :" & ex.Message)
        End Try
    End Function



End Class
