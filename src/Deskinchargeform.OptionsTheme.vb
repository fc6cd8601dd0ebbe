' Handles the desk form's Options drop-down and colour-theme menu, and opens editor windows for
' stories. A click on an Options item looks up the item's caption in the permissioncavar table,
' first for the current employee and then for the user's group. The short name returned decides
' whether a story tab is selected, a tool form is shown or the photo view opens. Each theme item
' writes colours and a header image into shared Module1 fields and then calls formtheem, which
' applies them to the form. A colour that a theme does not set keeps the value left by the theme
' applied before it.
Imports System.IO
Imports System.Xml
Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when any Options drop-down item is clicked; it finds the clicked item by its Selected
    ''' flag rather than through the event arguments. Any exception is shown in a message box and
    ''' written to the log, so a failed lookup never propagates to the menu.
    ''' </summary>
    Private Sub optiontool_selectshenged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionsTool.DropDownItemClicked
        Dim ds As New DataSet
        Dim ds1 As New DataSet

        Dim i As Integer
        Dim tabselectedindex As Integer
        Try
            ' Scans every item in order and acts on the first selected one that has a permission
            ' row; items without a row are skipped and the scan continues.
            For j As Integer = 0 To OptionsTool.DropDownItems.Count - 1

                If OptionsTool.DropDownItems.Item(j).Selected = True Then
                    ' The employee code and the caption have single quotes doubled before being
                    ' spliced into the SQL text, so a caption such as "Editor's Desk" still forms
                    ' a valid literal. The shortname column is right-trimmed so padded values
                    ' compare equal to the codes below.
                    Dim st As String = "select rtrim(shortname) as shortname,cavarname from permissioncavar where applicable_to='" + Replace(Module1.Empcode, "'", "''") + "' and cavarname='" + Replace(OptionsTool.DropDownItems.Item(j).Text, "'", "''") + "'"
                    ds = conn.getqueryresult(st)

                    ' An empty result for the employee falls back to the same lookup keyed by the
                    ' group code, so a personal permission row takes precedence over the group's
                    ' row.
                    If ds.Tables(0).Rows.Count > 0 Then

                    Else
                        ds.Dispose()
                        st = "select rtrim(shortname) as shortname,cavarname from permissioncavar where applicable_to='" + Replace(Module1.GroupCode, "'", "''") + "' and cavarname='" + Replace(OptionsTool.DropDownItems.Item(j).Text, "'", "''") + "'"
                        ds = conn.getqueryresult(st)
                    End If
                    ' Nothing happens for this item when neither the employee nor the group has a
                    ' matching row; the loop goes on to the next item.
                    If ds.Tables(0).Rows.Count > 0 Then
                        ' Only the first returned row is used. Its shortname picks the action, and
                        ' the comparisons are exact and case-sensitive, so "App_bas" and "Arc_Bas"
                        ' must match the stored text character for character.
                        If ds.Tables(0).Rows(0).Item("shortname").ToString = "Str_Ass" Then

                            ' Select_CustTabStory receives the tab control and the stored
                            ' cavarname and returns the tab index to show. ShowStoryGroup then
                            ' refreshes the story view for that tab. Example: a group row with
                            ' shortname "My_Bas" selects the tab returned for that cavarname, and
                            ' the method returns.
                            tabselectedindex = Module1.Select_CustTabStory(CustTabStory, ds.Tables(0).Rows(0).Item("cavarname").ToString)
                            Me.CustTabStory.SelectedIndex = tabselectedindex
                            ShowStoryGroup()
                            Exit Sub
                        ElseIf ds.Tables(0).Rows(0).Item("shortname").ToString = "My_Bas" Then

                            tabselectedindex = Module1.Select_CustTabStory(CustTabStory, ds.Tables(0).Rows(0).Item("cavarname").ToString)
                            Me.CustTabStory.SelectedIndex = tabselectedindex
                            ShowStoryGroup()
                            Exit Sub

                        ElseIf ds.Tables(0).Rows(0).Item("shortname").ToString = "App_bas" Then

                            tabselectedindex = Module1.Select_CustTabStory(CustTabStory, ds.Tables(0).Rows(0).Item("cavarname").ToString)
                            Me.CustTabStory.SelectedIndex = tabselectedindex
                            ShowStoryGroup()
                            Exit Sub
                        ElseIf ds.Tables(0).Rows(0).Item("shortname").ToString = "For_App" Then

                            tabselectedindex = Module1.Select_CustTabStory(CustTabStory, ds.Tables(0).Rows(0).Item("cavarname").ToString)
                            Me.CustTabStory.SelectedIndex = tabselectedindex
                            ShowStoryGroup()
                            Exit Sub
                        ElseIf ds.Tables(0).Rows(0).Item("shortname").ToString = "Rej_bas" Then

                            tabselectedindex = Module1.Select_CustTabStory(CustTabStory, ds.Tables(0).Rows(0).Item("cavarname").ToString)
                            Me.CustTabStory.SelectedIndex = tabselectedindex
                            ShowStoryGroup()
                            Exit Sub
                        ElseIf ds.Tables(0).Rows(0).Item("shortname").ToString = "Wir_bas" Then
                            tabselectedindex = Module1.Select_CustTabStory(CustTabStory, ds.Tables(0).Rows(0).Item("cavarname").ToString)
                            Me.CustTabStory.SelectedIndex = tabselectedindex
                            ShowStoryGroup()
                            Exit Sub
                        ElseIf ds.Tables(0).Rows(0).Item("shortname").ToString = "Wire_Bas" Then
                            tabselectedindex = Module1.Select_CustTabStory(CustTabStory, ds.Tables(0).Rows(0).Item("cavarname").ToString)
                            Me.CustTabStory.SelectedIndex = tabselectedindex
                            ShowStoryGroup()
                            Exit Sub
                        ElseIf ds.Tables(0).Rows(0).Item("shortname").ToString = "Arc_Bas" Then

                            ' This branch selects the tab without calling ShowStoryGroup. The Exit
                            ' Sub after the If block still ends the handler.
                            tabselectedindex = Module1.Select_CustTabStory(CustTabStory, ds.Tables(0).Rows(0).Item("cavarname").ToString)
                            Me.CustTabStory.SelectedIndex = tabselectedindex

                        ElseIf ds.Tables(0).Rows(0).Item("shortname").ToString = "Bak_Bas" Then

                            ' The remaining codes open a separate form or the picture view instead
                            ' of changing the story tab.
                            BackUp.Show()
                            Exit Sub
                        ElseIf ds.Tables(0).Rows(0).Item("shortname").ToString = "Pho_Man" Then

                            ShowPictureGroup()
                            Exit Sub
                        ElseIf ds.Tables(0).Rows(0).Item("shortname").ToString = "Str_evn" Then

                            EventViewer.Show()
                            Exit Sub
                        ElseIf ds.Tables(0).Rows(0).Item("shortname").ToString = "Page_prev" Then

                            frmpagemanager.Show()
                            Exit Sub
                        ElseIf ds.Tables(0).Rows(0).Item("shortname").ToString = "User_pref" Then

                            Prefrence.Show()
                            Exit Sub

                        ElseIf ds.Tables(0).Rows(0).Item("shortname").ToString = "Aud_Bas" Then


                            ' The audio and video codes both open frmaudiovideo and then leave
                            ' through the Exit Sub that follows the If block.
                            frmaudiovideo.Show()

                        ElseIf ds.Tables(0).Rows(0).Item("shortname").ToString = "Vid_bas" Then


                            frmaudiovideo.Show()


                        Else

                            ' An unrecognised short name falls back to using the item's position
                            ' as a tab index, but only for the first six items (j = 0 to 5).
                            ' Example: the item at j = 2 selects tab page 2, while the item at j =
                            ' 7 changes nothing.
                            If j < 6 Then
                                Me.CustTabStory.SelectedTab = CustTabStory.TabPages.Item(j)
                            End If

                        End If
                        ' Once a permitted item has been handled, the scan stops even if a later
                        ' item is also selected.
                        Exit Sub

                    End If
                End If



            Next

        Catch ex As Exception
            MsgBox("optiontool_selectshenged," & ex.Message())
            getfunction.createLogFile("optiontool_selectshenged :" & ex.Message())
        End Try


    End Sub
    ''' <summary>
    ''' Applies the grey theme. It acts only when the item is checked after the click, so unchecking
    ''' the current theme leaves the colours unchanged.
    ''' </summary>
    Private Sub GrayShadeToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrayShadeToolStripMenuItem.Click
        Try
            If GrayShadeToolStripMenuItem.Checked = True Then
                Module1.col = My.Resources.TitleGray()
                ' The other five theme items are unchecked, so at most one theme shows a check
                ' mark.
                YellowShadeToolStripMenuItem.Checked = False
                BlueShadeToolStripMenuItem.Checked = False
                PanicShadeToolStripMenuItem.Checked = False
                LightGreenToolStripMenuItem.Checked = False
                SkyBlueToolStripMenuItem.Checked = False
                ' The form background, control colour and light field colour are kept in Module1
                ' so the values outlast this call. The grid and selection colours are left as the
                ' previous theme set them.
                Module1.bg = Color.Silver
                Module1.controlcolor = Color.Gray
                Module1.lightcolor = Color.Gainsboro

                ' formtheem reads the Module1 colours written above, so it must run after they are
                ' assigned.
                Call formtheem()


            End If


        Catch ex As Exception
            MsgBox("GrayShadeToolStripMenuItem_Click," & ex.Message())
            getfunction.createLogFile("GrayShadeToolStripMenuItem_Click :" & ex.Message())
        End Try
    End Sub
    ''' <summary>
    ''' Applies the yellow theme with a header image from the FormBgColor resource. It follows the
    ''' same pattern as the grey handler: clear the other checks, set four shared values, then
    ''' repaint.
    ''' </summary>
    Private Sub YellowShadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles YellowShadeToolStripMenuItem.Click
        Try

            If YellowShadeToolStripMenuItem.Checked = True Then
                Module1.col = My.Resources.FormBgColor
                BlueShadeToolStripMenuItem.Checked = False
                GrayShadeToolStripMenuItem.Checked = False
                PanicShadeToolStripMenuItem.Checked = False


                LightGreenToolStripMenuItem.Checked = False
                SkyBlueToolStripMenuItem.Checked = False

                Module1.bg = Color.LightGoldenrodYellow
                Module1.controlcolor = Color.Gold
                Module1.lightcolor = Color.LemonChiffon
                Call formtheem()
            End If
        Catch ex As Exception
            MsgBox("YellowShadeToolStripMenuItem_Click," & ex.Message())
            getfunction.createLogFile("YellowShadeToolStripMenuItem_Click :" & ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the item labelled blue shade is checked. It sets the yellow1 header image with
    ''' NavajoWhite, Orange and BlanchedAlmond colours, then repaints through formtheem.
    ''' </summary>
    Private Sub BlueShadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BlueShadeToolStripMenuItem.Click
        Try
            If BlueShadeToolStripMenuItem.Checked = True Then
                GrayShadeToolStripMenuItem.Checked = False
                YellowShadeToolStripMenuItem.Checked = False
                PanicShadeToolStripMenuItem.Checked = False


                LightGreenToolStripMenuItem.Checked = False
                SkyBlueToolStripMenuItem.Checked = False


                Dim red_str As Integer
                Dim green_str As Integer
                Dim blue_str As Integer


                red_str = Module1.configurationAppSettings.GetValue("red", GetType(Int32))
                green_str = Module1.configurationAppSettings.GetValue("green", GetType(Int32))
                blue_str = Module1.configurationAppSettings.GetValue("blue", GetType(Int32))


                ' Only col, bg, controlcolor and lightcolor are set here, so the grid colours keep
                ' their earlier values.
                Module1.col = My.Resources.yellow1
                Module1.bg = Color.NavajoWhite
                Module1.controlcolor = Color.Orange
                Module1.lightcolor = Color.BlanchedAlmond
                Call formtheem()

            End If
        Catch ex As Exception
            MsgBox("BlueShadeToolStripMenuItem_Click," & ex.Message())
            getfunction.createLogFile("BlueShadeToolStripMenuItem_Click :" & ex.Message())
        End Try
    End Sub
    ''' <summary>
    ''' Applies the pink theme with the top_icon_bg1 header image. It follows the same uncheck,
    ''' assign and repaint sequence as the other theme handlers.
    ''' </summary>
    Private Sub PanicShadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanicShadeToolStripMenuItem.Click
        Try
            If PanicShadeToolStripMenuItem.Checked = True Then
                Module1.col = My.Resources.top_icon_bg1
                GrayShadeToolStripMenuItem.Checked = False
                YellowShadeToolStripMenuItem.Checked = False
                BlueShadeToolStripMenuItem.Checked = False


                LightGreenToolStripMenuItem.Checked = False
                SkyBlueToolStripMenuItem.Checked = False

                Module1.bg = Color.LightPink
                Module1.controlcolor = Color.HotPink
                Module1.lightcolor = Color.Pink
                Call formtheem()
            End If
        Catch ex As Exception
            MsgBox("PanicShadeToolStripMenuItem_Click," & ex.Message())
            getfunction.createLogFile("PanicShadeToolStripMenuItem_Click :" & ex.Message())
        End Try
    End Sub
    ''' <summary>
    ''' Applies the sky-blue theme. It is the only theme that also sets the grid, selected-grid and
    ''' selected-row colours.
    ''' </summary>
    Private Sub SkyBlueToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SkyBlueToolStripMenuItem.Click
        Try

            If SkyBlueToolStripMenuItem.Checked = True Then
                GrayShadeToolStripMenuItem.Checked = False
                YellowShadeToolStripMenuItem.Checked = False
                PanicShadeToolStripMenuItem.Checked = False


                LightGreenToolStripMenuItem.Checked = False
                BlueShadeToolStripMenuItem.Checked = False

                Module1.col = My.Resources.blue_bg
                ' Background (227, 236, 249) is the same colour backcol always gives the bottom
                ' bar, so under this theme the bar blends with the panels.
                Module1.bg = Color.FromArgb(227, 236, 249)
                Module1.controlcolor = Color.FromArgb(84, 149, 249)
                Module1.lightcolor = Color.FromArgb(197, 220, 252)
                Module1.selectgridcolor = Color.FromArgb(197, 220, 252)
                Module1.selectrowcolor = Color.FromArgb(255, 255, 192)
                Module1.gridcolor = Color.FromArgb(254, 254, 254)
                Call formtheem()

            End If
        Catch ex As Exception
            MsgBox("SkyBlueToolStripMenuItem_Click," & ex.Message())
            getfunction.createLogFile("SkyBlueToolStripMenuItem_Click :" & ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Applies the light-green theme. It sets selectgridcolor as well, but not selectrowcolor or
    ''' gridcolor, so those keep whatever an earlier sky-blue selection stored.
    ''' </summary>
    Private Sub LightGreenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LightGreenToolStripMenuItem.Click
        Try
            If LightGreenToolStripMenuItem.Checked = True Then
                GrayShadeToolStripMenuItem.Checked = False
                YellowShadeToolStripMenuItem.Checked = False
                PanicShadeToolStripMenuItem.Checked = False

                SkyBlueToolStripMenuItem.Checked = False
                BlueShadeToolStripMenuItem.Checked = False


                Module1.bg = Color.FromArgb(193, 251, 192)
                Module1.col = My.Resources.lightgreen
                Module1.controlcolor = Color.FromArgb(104, 214, 102)
                Module1.lightcolor = Color.FromArgb(200, 245, 219)
                Module1.selectgridcolor = Color.FromArgb(200, 245, 219)
                Call formtheem()
            End If
        Catch ex As Exception
            MsgBox("LightGreenToolStripMenuItem_Click," & ex.Message())
            getfunction.createLogFile("LightGreenToolStripMenuItem_Click :" & ex.Message())
        End Try
    End Sub
    Private Sub buttomimage()


    End Sub
    ''' <summary>
    ''' Shows the MDIEDITOR container first, then creates a fresh editor child for the story inside
    ''' it. The new instance is stored in a Module1 field, replacing any previous reference.
    ''' </summary>
    Public Sub showeditor(ByVal storycode As String)
        MDIEDITOR.Show()
        ' A TV script (language code 5, the code editortv saves it with) opens in the TV editor.
        If conn.getqueryresult("select languagecode from storyinfo where storycode=@p0 order by version desc limit 1", storycode).Tables(0).Select("languagecode='5'").Length > 0 Then
            Module1.edittv = New editortv
            Module1.edittv.MdiParent = MDIEDITOR
            ' The child form's name is built from the story code, for example "edittvST123" for
            ' code "ST123", which ties each window to its story.
            edittv.Name = "edittv" + storycode
            Module1.edittv.Show()
            Exit Sub
        End If
        ' The standard editor is created only when the TV check above did not return.
        Module1.edit = New editor
        Module1.edit.MdiParent = MDIEDITOR

        edit.Name = "edit" + storycode
        Module1.edit.Show()
    End Sub
    ''' <summary>
    ''' Returns False when a window for the story is already open; before returning, it maximises
    ''' and focuses that window and MDIEDITOR. Returns True when no open form's title contains the
    ''' code, which signals that a new editor may be created.
    ''' </summary>
    Public Function check_editor(ByVal edit_storycode As String) As Boolean
        Dim i As Integer

        ' Open forms are walked from the last index down to 0, and the first match ends the
        ' search.
        For i = Application.OpenForms.Count - 1 To 0 Step -1

            If Application.OpenForms(i).Text.IndexOf(edit_storycode) > 0 Then
                ' frm_focus is a shared field that keeps the matched form after this method
                ' returns.
                frm_focus = Application.OpenForms(i)
                Application.OpenForms(i).WindowState = FormWindowState.Maximized
                Application.OpenForms(i).Focus()
                MDIEDITOR.Focus()
                MDIEDITOR.WindowState = FormWindowState.Maximized

                Return False
            End If
        Next
        Return True

    End Function
    ''' <summary>
    ''' Assigns an icon to each Options item by comparing its caption with fixed, case-sensitive
    ''' texts. An item whose text matches none of them keeps its current image.
    ''' </summary>
    Private Sub menuimage()
        Dim i As Integer

        Try
            For i = 0 To OptionsTool.DropDownItems.Count - 1

                If OptionsTool.DropDownItems.Item(i).Text = "Approved Basket" Then
                    OptionsTool.DropDownItems.Item(i).Image = My.Resources.approved

                ElseIf OptionsTool.DropDownItems.Item(i).Text = "Archive Basket" Then
                    OptionsTool.DropDownItems.Item(i).Image = My.Resources.archive

                ElseIf OptionsTool.DropDownItems.Item(i).Text = "Backup" Or _
                       OptionsTool.DropDownItems.Item(i).Text = "Back file" Then

                    OptionsTool.DropDownItems.Item(i).Image = My.Resources.backup

                ElseIf OptionsTool.DropDownItems.Item(i).Text = "For Approval" Or _
                        OptionsTool.DropDownItems.Item(i).Text = "Submit" Then

                    OptionsTool.DropDownItems.Item(i).Image = My.Resources.forapprovel

                ElseIf OptionsTool.DropDownItems.Item(i).Text = "My Assignment" Or _
                       OptionsTool.DropDownItems.Item(i).Text = "My Basket" Then

                    OptionsTool.DropDownItems.Item(i).Image = My.Resources.My_Basket
                ElseIf OptionsTool.DropDownItems.Item(i).Text = "Photo Manager" Then
                    OptionsTool.DropDownItems.Item(i).Image = My.Resources.picture
                ElseIf OptionsTool.DropDownItems.Item(i).Text = "Rejected" Then
                    OptionsTool.DropDownItems.Item(i).Image = My.Resources.reject
                ElseIf OptionsTool.DropDownItems.Item(i).Text = "Story Assigner" Then
                    OptionsTool.DropDownItems.Item(i).Image = My.Resources.storyassignment
                ElseIf OptionsTool.DropDownItems.Item(i).Text = "Story Basket" Then
                    ' "Story Basket" reuses the story-assignment icon shown for "Story Assigner".
                    OptionsTool.DropDownItems.Item(i).Image = My.Resources.storyassignment
                ElseIf OptionsTool.DropDownItems.Item(i).Text = "EventViewer" Then
                    OptionsTool.DropDownItems.Item(i).Image = My.Resources._event
                ElseIf OptionsTool.DropDownItems.Item(i).Text = "Page Preview" Then
                    OptionsTool.DropDownItems.Item(i).Image = My.Resources.page_icon

                End If





            Next

        Catch ex As Exception
            MsgBox("menuimage," & ex.Message())
            getfunction.createLogFile("menuimage :" & ex.Message())
        End Try
    End Sub
    ''''form theeming codes
    Public Sub formtheem()
        ' Order matters. removebackground clears images and resets two container colours, backcol
        ' repaints panels and grids with Module1.bg and reloads captions and colours, and
        ' controlbackground then colours labels and fields. Each step catches its own exceptions,
        ' so a failure in one still lets the later steps run.
        Try

            removebackground()
            backcol()
            controlbackground()


        Catch ex As Exception
            MsgBox("formtheem," & ex.Message())
            getfunction.createLogFile("formtheem :" & ex.Message())
        End Try

    End Sub
    ''' <summary>
    ''' Metadata captions take the stronger controlcolor and their matching text boxes take
    ''' lightcolor, which gives each label and field pair two shades of the current theme.
    ''' </summary>
    Private Sub controlbackground()
        Try
            ' The caption-change panel and the search and assign tool strips use the same control
            ' colour as the labels.
            Pnl_capchange.BackColor = Module1.controlcolor
            searchingtool.BackColor = Module1.controlcolor
            assigntool.BackColor = Module1.controlcolor
            lblheading.BackColor = Module1.controlcolor
            lbldesk.BackColor = Module1.controlcolor
            lblwords.BackColor = Module1.controlcolor
            lblcharater.BackColor = Module1.controlcolor
            lbldepth.BackColor = Module1.controlcolor
            lblauthor.BackColor = Module1.controlcolor
            lblsource.BackColor = Module1.controlcolor
            lbllines.BackColor = Module1.controlcolor
            lbldateline.BackColor = Module1.controlcolor
            lblmsc.BackColor = Module1.controlcolor

            txtheading.BackColor = Module1.lightcolor
            txtdesk.BackColor = Module1.lightcolor
            txtwords.BackColor = Module1.lightcolor
            txtchar.BackColor = Module1.lightcolor
            txtdepth.BackColor = Module1.lightcolor
            txtAuthor.BackColor = Module1.lightcolor
            txtsource.BackColor = Module1.lightcolor
            txtlines.BackColor = Module1.lightcolor
            txtdateline.BackColor = Module1.lightcolor
            txtmsc.BackColor = Module1.lightcolor
            lblcaption.BackColor = Module1.controlcolor
            lblpersonality.BackColor = Module1.controlcolor
            lblphotographer.BackColor = Module1.controlcolor
            lblpublishdate.BackColor = Module1.controlcolor
            lblcopyright.BackColor = Module1.controlcolor
            lblcity.BackColor = Module1.controlcolor
            lblfilename.BackColor = Module1.controlcolor
            lblfilesize.BackColor = Module1.controlcolor
            lbledition.BackColor = Module1.controlcolor
            lblsource1.BackColor = Module1.controlcolor
            lblpage.BackColor = Module1.controlcolor
            lblcountry.BackColor = Module1.controlcolor


            ' The photo metadata fields follow the same rule: labels above use controlcolor and
            ' these boxes use lightcolor.
            txtpersonality.BackColor = Module1.lightcolor
            txtphotographer.BackColor = Module1.lightcolor
            txtpublishdate.BackColor = Module1.lightcolor
            txtcopyright.BackColor = Module1.lightcolor
            txtcity.BackColor = Module1.lightcolor
            txtcountry.BackColor = Module1.lightcolor
            txtcaption.BackColor = Module1.lightcolor
            txtfilename.BackColor = Module1.lightcolor
            txtfilesize.BackColor = Module1.lightcolor
            txtedition.BackColor = Module1.lightcolor
            txtsource1.BackColor = Module1.lightcolor
            txtpage.BackColor = Module1.lightcolor

        Catch ex As Exception
            MsgBox("controlbackground," & ex.Message())
            getfunction.createLogFile("controlbackground :" & ex.Message())
        End Try
    End Sub
    ''' <summary>
    ''' Removes the background images from every split panel and from the story tab control, so the
    ''' theme's solid colours are not covered by a leftover image.
    ''' </summary>
    Private Sub removebackground()

        Try
            Splitertoobar.Panel1.BackgroundImage = Nothing
            Splitertoobar.Panel2.BackgroundImage = Nothing
            Splitmetadata.Panel1.BackgroundImage = Nothing
            Splitmetadata.Panel2.BackgroundImage = Nothing
            Splittools.Panel1.BackgroundImage = Nothing
            Splittools.Panel2.BackgroundImage = Nothing
            Splitstoryview.Panel1.BackgroundImage = Nothing
            Splitstoryview.Panel2.BackgroundImage = Nothing
            Splittreeview.Panel1.BackgroundImage = Nothing
            Splittreeview.Panel2.BackgroundImage = Nothing

            CustTabStory.BackgroundImage = Nothing

            ' An unassigned Color structure is Color.Empty. The two containers are reset to it
            ' here and receive the theme background again in backcol.
            Dim c As Color

            Splitstoryview.BackColor = c
            groupmetadata.BackColor = c

        Catch ex As Exception
            MsgBox("removebackground," & ex.Message())
            getfunction.createLogFile("removebackground :" & ex.Message())
        End Try
    End Sub
    ''' <summary>
    ''' Paints the split panels, story tabs and grids with Module1.bg, then reloads control captions
    ''' and colours.
    ''' </summary>
    Private Sub backcol()

        Try

            Splitmetadata.Panel1.BackColor = Module1.bg
            ' The bottom bar and TrackBar2 get fixed colours that do not change with the selected
            ' theme.
            Panelbottombar.BackColor = System.Drawing.Color.FromArgb(227, 236, 249)
            Splitmetadata.Panel2.BackColor = Module1.bg

            Splittools.Panel1.BackColor = Module1.bg
            Splittools.Panel2.BackColor = Module1.bg
            Splitstoryview.Panel1.BackColor = Module1.bg
            Splitstoryview.Panel2.BackColor = Module1.bg
            Splittreeview.Panel1.BackColor = Module1.bg
            Splittreeview.Panel2.BackColor = Module1.bg
            CustTabStory.BackColor = Module1.bg
            DGVmultyversionstory.BackColor = Module1.bg
            ' Data grids take the theme through BackgroundColor, the area behind their rows.
            ' DGVmultyversionstory gets both BackColor and BackgroundColor.
            DataGridViewStory.BackgroundColor = Module1.bg
            DataGridViewPicture.BackgroundColor = Module1.bg
            Me.TrackBar2.BackColor = Color.FromArgb(140, 189, 255)
            DGVmultyversionstory.BackgroundColor = Module1.bg
            Splitstoryview.BackColor = Module1.bg
            groupmetadata.BackColor = Module1.bg
            ' Only the first story tab page is repainted here. Other pages keep their own
            ' BackColor.
            Me.CustTabStory.TabPages(0).BackColor = Module1.bg
            Multitakeframe.BackColor = Module1.bg
            pbattachpic.BackColor = Module1.bg
            ' Captions and control colours are reloaded only after the theme's background colours
            ' are in place, and this happens on every theme change because backcol runs inside
            ' formtheem.
            fillLanuageOfControls("2Controlcaption.xml")
            fillColorOfControls()
        Catch ex As Exception
            MsgBox("backcol," & ex.Message())
            getfunction.createLogFile("backcol :" & ex.Message())
        End Try
    End Sub

End Class
