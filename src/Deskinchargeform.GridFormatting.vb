' Formats the story grid row by row from its bound cell values. Heading fonts follow the language
' code and the current cavarcode, and heading back colours follow status, flow, assignment or
' password values, depending on which routine the caller runs for the active tab. FillHeadertab
' builds the tabs and Options menu from the permissioncavar rows and sets cavarcode from the first
' row, which setGridFont later reads. Each routine walks every grid row by index inside one Try.
' The first exception goes to a message box and to getfunction.createLogFile, so formatting stops
' at that row and earlier rows keep their styles.
Imports System.Windows.Forms
Imports System.Drawing
Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form-level DataSet; the formatting routines declare their own local ds, which hides this
    ''' field inside them.
    ''' </summary>
    Dim ds As DataSet = New DataSet
    Dim clsfuc As functionclass = New functionclass
    Dim xPos As Integer = 0
    Dim YPos As Integer = 0
    Dim mRowv As Integer = 0
    Dim newpagev As Boolean = True
    ''' <summary>
    ''' The listeners are only constructed here and accept no connections until Start is called on
    ''' them.
    ''' </summary>
    Dim Listener As New System.Net.Sockets.TcpListener(65535)
    Dim Client As New System.Net.Sockets.TcpClient()
    Dim Message As String = ""
    Dim Listener1 As New System.Net.Sockets.TcpListener(65534)
    Dim Client1 As New System.Net.Sockets.TcpClient()
    Dim Message1 As String = ""
    Dim clnt As New UNOLibs.Net.ClientClass
    Dim clnt2 As New UNOLibs.Net.ClientClass
    ''' <summary>
    ''' Sets per-row fonts on the Heading cell and, for some cavarcode values, on the symbol
    ''' columns. A cell whose Value is Nothing throws on ToString, and the Catch reports it, ending
    ''' the loop at that row.
    ''' </summary>
    Private Sub setGridFont()
        Dim row As System.Windows.Forms.DataGridViewRow
        Try

            For i = 0 To DataGridViewStory.Rows.Count - 1
                row = New System.Windows.Forms.DataGridViewRow
                ' Codes 3 and 5 both use regionalfont at 14 pt. Only code 3 also left-aligns the
                ' heading and sets the row height to 25. Any other code, including an empty
                ' string, gets agencyfont at 12 pt.
                If DataGridViewStory.Rows(i).Cells("LanguageCode").Value.ToString = "1" Then
                    DataGridViewStory.Rows(i).Cells("Heading").Style.Font = New Font(englishfont, 12, FontStyle.Regular)
                ElseIf DataGridViewStory.Rows(i).Cells("LanguageCode").Value.ToString = "3" Then
                    DataGridViewStory.Rows(i).Cells("Heading").Style.Font = New Font(regionalfont, 14, FontStyle.Regular)
                    DataGridViewStory.Rows(i).Cells("Heading").Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    DataGridViewStory.Rows(i).Height = 25
                ElseIf DataGridViewStory.Rows(i).Cells("LanguageCode").Value.ToString = "5" Then
                    DataGridViewStory.Rows(i).Cells("Heading").Style.Font = New Font(regionalfont, 14, FontStyle.Regular)
                Else
                    DataGridViewStory.Rows(i).Cells("Heading").Style.Font = New Font(agencyfont, 12, FontStyle.Regular)
                End If
                ' Webdings draws the stored characters as symbols. Trim removes surrounding spaces
                ' so that only the symbol characters are shown.
                If cavarcode = "Str_Ass" Or cavarcode = "App_bas" Or cavarcode = "My_Bas" Then
                    DataGridViewStory.Rows(i).Cells("pic").Style.Font = New Font("Webdings", 12, FontStyle.Regular)
                    DataGridViewStory.Rows(i).Cells("pic").Value = DataGridViewStory.Rows(i).Cells("pic").Value.ToString.Trim
                End If
                If cavarcode = "Str_Ass" Then
                    DataGridViewStory.Rows(i).Cells("media").Style.Font = New Font("Webdings", 12, FontStyle.Regular)
                End If
                If cavarcode = "My_Bas" Then
                    DataGridViewStory.Rows(i).Cells("status").Style.Font = New Font("Webdings", 12, FontStyle.Regular)
                    DataGridViewStory.Rows(i).Cells("status").Value = DataGridViewStory.Rows(i).Cells("status").Value.ToString.Trim
                End If
            Next

        Catch ex As Exception
            MsgBox("setGridFont :" & ex.Message)
            getfunction.createLogFile("setGridFont :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' For tab 0 it colours each heading by status, lets openstatus override that colour, then sets
    ''' a media icon from the media rows. For tab 6 only Transfer is highlighted. Any other tab
    ''' changes nothing.
    ''' </summary>
    Private Sub font_col()
        Dim row As System.Windows.Forms.DataGridViewRow
        Dim ds As DataSet = New DataSet
        Try
            ' Loads the media rows dated from startingdate() onward in one query. Each grid row is
            ' then matched against all of them by story code.
            ds = conn.getqueryresult("select storycode,Media_Type from media where mediadate>='" & startingdate() & "'")
            ' The icons go in the image column "vedio", which the bound grid does not have (empty
            ' for a story without media).
            If Not DataGridViewStory.Columns.Contains("vedio") Then
                vedio.DefaultCellStyle.NullValue = Nothing
                DataGridViewStory.Columns.Add(vedio)
            End If
            For i = 0 To DataGridViewStory.Rows.Count - 1
                row = New System.Windows.Forms.DataGridViewRow
                If CustTabStory.SelectedIndex = 0 Then
                    If DataGridViewStory.Rows(i).Cells("Status").Value.ToString = "Approved" Then
                        DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.LightGreen
                    ElseIf DataGridViewStory.Rows(i).Cells("Status").Value.ToString = "Submit" Then
                        DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.Yellow
                    ElseIf DataGridViewStory.Rows(i).Cells("Status").Value.ToString = "Reject" Then
                        DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.LightGray
                    ElseIf DataGridViewStory.Rows(i).Cells("Status").Value.ToString = "Modify" Then
                        DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.SkyBlue
                    ElseIf DataGridViewStory.Rows(i).Cells("Status").Value.ToString = "Transfer" Then
                        DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.Plum
                    ElseIf DataGridViewStory.Rows(i).Cells("Status").Value.ToString = "Delete" Then
                        DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.Gray
                    ElseIf DataGridViewStory.Rows(i).Cells("Status").Value.ToString = "TempSave" Then
                        DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.SkyBlue
                    ElseIf DataGridViewStory.Rows(i).Cells("Status").Value.ToString = "New" And DataGridViewStory.Rows(i).Cells("Assigned").Value.ToString = "Y" Then
                        DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.SkyBlue
                    Else
                        DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.White
                    End If

                    ' Runs after the status colour, so an open story shows Olive whatever its
                    ' status is.
                    If DataGridViewStory.Rows(i).Cells("openstatus").Value.ToString = "Yes" Then
                        DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.Olive


                    End If
                    If ds.Tables(0).Rows.Count > 0 Then
                        For k = 0 To ds.Tables(0).Rows.Count - 1
                            ' Every media row with the same story code writes the icon cell. For a
                            ' story with a .jpg row and then an .mp3 row, the cell ends with
                            ' My_Basket because the later match replaces the earlier one.
                            If ds.Tables(0).Rows(k)("storycode").ToString = DataGridViewStory.Rows(i).Cells("StoryCode").Value.ToString Then
                                ' The extensions are compared exactly, leading dot and case
                                ' included, so ".JPG" or an empty Media_type gets the _event icon.
                                If ds.Tables(0).Rows(k)("Media_type").ToString = ".jpg" Or ds.Tables(0).Rows(k)("Media_type").ToString = ".tif" Then
                                    DataGridViewStory.Rows(i).Cells("vedio").Value = My.Resources.picture
                                ElseIf ds.Tables(0).Rows(k)("Media_type").ToString = ".mp3" Or ds.Tables(0).Rows(k)("Media_type").ToString = ".wav" Then
                                    DataGridViewStory.Rows(i).Cells("vedio").Value = My.Resources.My_Basket
                                Else
                                    DataGridViewStory.Rows(i).Cells("vedio").Value = My.Resources._event
                                End If
                            End If
                        Next
                    End If
                ElseIf CustTabStory.SelectedIndex = 6 Then
                    If DataGridViewStory.Rows(i).Cells("Status").Value.ToString = "Transfer" Then
                        DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.LightPink
                    Else
                        DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.White
                    End If
                End If
            Next

        Catch ex As Exception
            MsgBox("font_col " & ex.Message)
            getfunction.createLogFile("font_col :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Colours the heading from Flow: "N" gives LightGreen, "Y" gives Red, and any other value
    ''' gives White.
    ''' </summary>
    Private Sub font_col_app()
        Dim row As System.Windows.Forms.DataGridViewRow
        Dim ds As DataSet = New DataSet
        Try
            For i = 0 To DataGridViewStory.Rows.Count - 1
                row = New System.Windows.Forms.DataGridViewRow
                If DataGridViewStory.Rows(i).Cells("Flow").Value.ToString = "N" Then
                    DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.LightGreen
                ElseIf DataGridViewStory.Rows(i).Cells("Flow").Value.ToString = "Y" Then
                    DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.Red
                Else
                    DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.White
                End If
            Next

        Catch ex As Exception
            MsgBox("font_col_wire " & ex.Message)
            getfunction.createLogFile("font_col_wire :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Two independent checks per row. Sta "1" colours the heading, and mark "1" colours only the
    ''' Time cell red; otherwise each cell is reset to White.
    ''' </summary>
    Private Sub font_col_wire()
        Dim row As System.Windows.Forms.DataGridViewRow
        Dim ds As DataSet = New DataSet
        Try
            For i = 0 To DataGridViewStory.Rows.Count - 1
                row = New System.Windows.Forms.DataGridViewRow
                If DataGridViewStory.Rows(i).Cells("Sta").Value.ToString = "1" Then
                    DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.LightBlue
                Else
                    DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.White
                End If
                If DataGridViewStory.Rows(i).Cells("mark").Value.ToString = "1" Then
                    DataGridViewStory.Rows(i).Cells("Time").Style.BackColor = Color.Red
                Else
                    DataGridViewStory.Rows(i).Cells("Time").Style.BackColor = Color.White
                End If
            Next

        Catch ex As Exception
            MsgBox("font_col_wire " & ex.Message)
            getfunction.createLogFile("font_col_wire :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A heading turns LightBlue only when assigned is exactly "Y"; otherwise it is White.
    ''' </summary>
    Private Sub font_col_bureau()
        Dim row As System.Windows.Forms.DataGridViewRow
        Dim ds As DataSet = New DataSet
        Try

            For i = 0 To DataGridViewStory.Rows.Count - 1
                row = New System.Windows.Forms.DataGridViewRow
                If DataGridViewStory.Rows(i).Cells("assigned").Value.ToString = "Y" Then
                    DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.LightBlue
                Else
                    DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.White
                End If
            Next

        Catch ex As Exception
            MsgBox("font_col_Bureau " & ex.Message)
            getfunction.createLogFile("font_col_bureau :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Colours password rows, then replaces the status text with a single character, which
    ''' setGridFont draws in Webdings when cavarcode is My_Bas. After one run no status still reads
    ''' "Password". A second run over the same rows therefore turns every heading White and sets
    ''' every status to the second character.
    ''' </summary>
    Private Sub font_col_myass()
        Dim row As System.Windows.Forms.DataGridViewRow
        Dim ds As DataSet = New DataSet
        Try

            For i = 0 To DataGridViewStory.Rows.Count - 1
                row = New System.Windows.Forms.DataGridViewRow
                ' The colour test must come before the text replacement below, because the
                ' replacement removes the "Password" value it checks.
                If DataGridViewStory.Rows(i).Cells("status").Value.ToString = "Password" Then
                    DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.Goldenrod
                Else
                    DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.White
                End If
                If DataGridViewStory.Rows(i).Cells("status").Value = "Password" Then
                    DataGridViewStory.Rows(i).Cells("status").Value = "Ï"
                Else
                    DataGridViewStory.Rows(i).Cells("status").Value = "Ð"
                End If
            Next

        Catch ex As Exception
            MsgBox("font_col_wire " & ex.Message)
            getfunction.createLogFile("font_col_wire :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' When tab 2 is selected, column 0 keeps whatever visibility it already has. Every other tab
    ''' index sets it visible.
    ''' </summary>
    Private Sub hidegrid()
        Try
            If (CustTabStory.SelectedIndex = 0 Or CustTabStory.SelectedIndex = 1) Then
                DataGridViewStory.Columns(0).Visible = True

            ElseIf CustTabStory.SelectedIndex = 2 Then
                Exit Sub
            Else
                DataGridViewStory.Columns(0).Visible = True
            End If
        Catch ex As Exception
            MsgBox("hidegrid " & ex.Message)
            getfunction.createLogFile("hidegrid :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' InitializeComponent creates the designer controls. The field initializers above run before
    ''' it, so they cannot refer to those controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Asks for confirmation and calls getfunction.exitcms only on Yes. No returns with nothing
    ''' changed.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Try
            If MessageBox.Show("Do you want to exit from GalveVo?", "Galvevo", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                getfunction.exitcms()
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("ExitToolStripMenuItem_Click " & ex.Message)
            getfunction.createLogFile("ExitToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the tab strip and the Options menu from permission rows ordered by Priorty. It uses
    ''' the employee's rows first and the group's rows only when the employee has none. For example,
    ''' rows (Str_Ass, A), (Pho_Man, P) and (My_Bas, M) rename tab 0 to "A" and set cavarcode to
    ''' Str_Ass. They add menu items A, P and M, show ts_picTure, and add a tab keyed My_Bas with
    ''' text "M".
    ''' </summary>
    Public Sub FillHeadertab()
        Dim ds As DataSet
        Dim i As Integer
        Try
            ds = New DataSet
            ' Single quotes in the code are doubled so the value stays inside the SQL string
            ' literal.
            ds = conn.getqueryresult("Select rtrim(shortname) as shortname,rtrim(cavarname) as cavarname from permissioncavar where  Applicable_To='" & Replace(Empcode, "'", "''") & "' order by Priorty")
            If ds.Tables(0).Rows.Count = 0 Then
                ds.Clear()
                ds = conn.getqueryresult("Select rtrim(shortname) as shortname,rtrim(cavarname) as cavarname from permissioncavar where  Applicable_To='" & Replace(GroupCode, "'", "''") & "' order by Priorty")
            End If
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' The first row renames the existing first tab instead of adding one, and it alone
                ' sets cavarcode. Its name is trimmed in code, while later rows rely on the rtrim
                ' in the query.
                If i = 0 Then
                    CustTabStory.TabPages(0).Text = ds.Tables(0).Rows(i).Item("Cavarname").ToString.Trim
                    OptionsTool.DropDownItems.Add(ds.Tables(0).Rows(i).Item("Cavarname").ToString.Trim)
                    ' Every branch adds exactly one menu item per row, so Item(i) is the item just
                    ' added. This holds only when OptionsTool had no items before the loop.
                    OptionsTool.DropDownItems.Item(i).DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                    cavarcode = ds.Tables(0).Rows(i).Item("shortname").ToString.Trim
                Else
                    ' These four shortnames get a menu item and show their toolbar button but
                    ' never get a tab of their own.
                    If ds.Tables(0).Rows(i).Item("shortname").ToString = "Pho_Man" Or ds.Tables(0).Rows(i).Item("shortname").ToString = "Str_evn" Or ds.Tables(0).Rows(i).Item("shortname").ToString = "Page_prev" Or ds.Tables(0).Rows(i).Item("shortname").ToString = "Aud_Bas" Then
                        OptionsTool.DropDownItems.Add(ds.Tables(0).Rows(i).Item("Cavarname").ToString)
                        OptionsTool.DropDownItems.Item(i).DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                        If ds.Tables(0).Rows(i).Item("shortname").ToString = "Pho_Man" Then
                            ts_picTure.Visible = True
                        ElseIf ds.Tables(0).Rows(i).Item("shortname").ToString = "Aud_Bas" Then
                            btnmedia.Visible = True
                        ElseIf ds.Tables(0).Rows(i).Item("shortname").ToString = "Page_prev" Then
                            btnpageprogress.Visible = True
                        ElseIf ds.Tables(0).Rows(i).Item("shortname").ToString = "Str_evn" Then
                            ToolStripbuttonevent.Visible = True
                        End If
                    Else

                        ' The new tab's key is the shortname and its text is the cavarname.
                        CustTabStory.TabPages.Add(ds.Tables(0).Rows(i).Item("Shortname").ToString, ds.Tables(0).Rows(i).Item("Cavarname").ToString)
                        OptionsTool.DropDownItems.Add(ds.Tables(0).Rows(i).Item("Cavarname").ToString)
                        OptionsTool.DropDownItems.Item(i).DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                    End If
                End If
            Next
            ' Runs after the menu is filled, so it sees every item added in the loop.
            menuimage()
            ds.Dispose()

        Catch ex As Exception
            MsgBox("FillHeadertab " & ex.Message)
            getfunction.createLogFile("FillHeadertab :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Toggles the check value in column 0 of the selected row, but only when that row's column 0
    ''' cell is itself selected.
    ''' </summary>
    Private Sub gridfill()
        Try
            If DataGridViewStory.Rows.Count > 0 Then
                ' With several cells selected, mrow ends as the row of the last cell in
                ' SelectedCells. With none selected, mrow keeps whatever value it already had.
                For Each cell As DataGridViewCell In DataGridViewStory.SelectedCells
                    mrow = cell.RowIndex
                Next
                If DataGridViewStory.Rows(mrow).Cells(0).Selected = True Then
                    If DataGridViewStory.Rows(mrow).Cells(0).Value = True Then
                        DataGridViewStory.Rows(mrow).Cells(0).Value = False
                    Else
                        DataGridViewStory.Rows(mrow).Cells(0).Value = True
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("gridfill" & ex.Message)
            getfunction.createLogFile("gridfill :" & ex.Message)
        End Try
    End Sub


End Class
