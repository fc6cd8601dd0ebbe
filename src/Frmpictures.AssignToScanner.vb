' Partial class code for the pictures form that checks grid pictures before assigning them to the
' scanner, and reacts to filter, sort, zoom and focus events. The scanner button walks the
' selected grid rows and passes each file name to assigntoscanner. That method looks up the stored
' size and path in PHOTOINFO, checks the width against the chosen column count, and then asks
' IsPictureAssignEarlier whether storypictures already holds the path. Each filter combo and each
' grid sort reloads the grid through fillpictures. Every handler catches its own exception, shows
' it in a message box and writes it to the log file.
Imports System.IO
Imports System.DateTime
Imports System.Windows
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data
Imports System.Drawing.Imaging

Partial Public Class Frmpictures
    Inherits System.Windows.Forms.Form


    Private Sub cmdtoscanner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Scaner.Click
        Dim i As Integer
        Dim filename, Status As String
        Try
            ' A blank column count or "0" means no column layout has been chosen, so nothing is
            ' processed.
            If comcolunm.Text = "" Or comcolunm.Text = "0" Then
                Exit Sub
            Else
                ' Each row whose first cell is selected is handed on by file name and status, and
                ' its first cell is reset to False so it is not handled again on the next click.
                For i = 0 To DataGridViewPicture.Rows.Count - 1
                    If DataGridViewPicture.Rows.Item(i).Cells(0).Selected = True Then
                        filename = getfunction.getgridval(DataGridViewPicture, "filename", i)
                        Status = getfunction.getgridval(DataGridViewPicture, "Status", i)
                        assigntoscanner(filename, Status)
                        DataGridViewPicture.Rows.Item(i).Cells(0).Value = False
                    End If
                Next
                ' Resetting the column combo to its first entry makes the user pick a column count
                ' again before the next assignment.
                comcolunm.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox("cmdtoscanner_Click" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmdtoscanner_Click :" & ex.Message)
        End Try
    End Sub


    Private Function assigntoscanner(ByVal picturename As String, ByVal picturestatus As String)
        Dim DA As New DataSet
        Dim sqlquery As String
        Dim photodetails() As String
        Dim widthph As String
        Dim heightph As String
        Dim totalgutterwidth As String
        Dim startingdate, endDate As String
        Dim ispicturealreadyassign As Boolean
        Try
            If Format(DTPtotime.Value, "hh:mm:ss") = definetime And Format(DTPfromtime.Value, "hh:mm:ss") = definetime Then
                startingdate = Me.startingdate
                endDate = Me.endingdate
            Else
                startingdate = Me.startingdate
                endDate = Me.endingdate
            End If
            ' RealPhotoPath is cleared first so a path left from an earlier picture is not reused
            ' when the lookup finds no row.
            RealPhotoPath = ""
            ' The leading % matches any stored path that ends with the picture name, and single
            ' quotes are doubled so the name cannot end the SQL string literal.
            sqlquery = "SELECT FILESIZE,filepath" & " FROM PHOTOINFO WHERE FILEPATH like '%" & Replace(picturename, "'", "''") & "' " & mysqllike() & ""
            DA = conn.getqueryresult(sqlquery)

            ' When no PHOTOINFO row matches, the size check is skipped and the already-assigned
            ' check runs with an empty path.
            If DA.Tables(0).Rows.Count > 0 Then
                If CStr(DA.Tables(0).Rows(0)("FILESIZE")) >= "0" Then
                    ' FILESIZE is stored either as "WIDTHxHEIGHT" or as "WIDTH-HEIGHT", so the
                    ' separator is chosen by whether an "x" is present, and element 0 is the width
                    ' in pixels.
                    If InStr(DA.Tables(0).Rows(0)("FILESIZE").ToString, "x") > 0 Then
                        RealPhotoPath = DA.Tables(0).Rows(0)("filepath").ToString
                        photodetails = Split(DA.Tables(0).Rows(0)("FILESIZE").ToString, "x")
                    Else
                        RealPhotoPath = DA.Tables(0).Rows(0)("filepath").ToString
                        photodetails = Split(DA.Tables(0).Rows(0)("FILESIZE").ToString, "-")
                    End If
                End If
                ' Pixels divided by DPISIZE give inches, and multiplying by 2.54 gives
                ' centimetres, so with a DPISIZE of 300 a 1200-pixel width becomes 4 inches and
                ' then 10.16.
                widthph = photodetails(0) / DPISIZE ' Convert from Pixel to inches
                heightph = widthph * 2.54 'CM convertion
                ' The space needed is n column widths plus n-1 gutters between them, so 3 columns
                ' need three Column_width values plus two Gutter_width values.
                totalgutterwidth = (comcolunm.Text * Column_width) + (Gutter_width * (comcolunm.Text - 1))
                ' Only a picture wider than the space the columns need goes on; otherwise the user
                ' is told and the picture is not checked further.
                If CDbl(heightph) > CDbl(totalgutterwidth) Then

                Else
                    MsgBox("This file size is not Sufficient for " & comcolunm.Text & " Column")
                    Exit Function
                End If
            End If
            ' A picture that storypictures already lists as assigned is rejected with a message.
            ispicturealreadyassign = IsPictureAssignEarlier(RealPhotoPath)
            If ispicturealreadyassign = True Then
                MsgBox("This Picture Already Assigned")
                Exit Function
            End If
        Catch ex As Exception
            MsgBox("assigntoscanner" & ex.Message)
            getfunction.createLogFile("Frmpictures_assigntoscanner :" & ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Returns True when storypictures holds a row for the path whose Scan value counts as already
    ''' assigned. No row, or a Scan of "0" or "1", gives False, and any other Scan text gives True.
    ''' Only the first matching row is examined. If an exception is caught, the function returns its
    ''' default of False.
    ''' </summary>
    Private Function IsPictureAssignEarlier(ByVal AssignedPicturePath As String) As Boolean
        Dim da As New DataSet
        Dim sqlquery As String
        Dim plannedDate As String
        Dim startingdate, endDate As String
        Try
            If Format(DTPtotime.Value, "hh:mm:ss") = definetime And Format(DTPfromtime.Value, "hh:mm:ss") = definetime Then
                startingdate = Me.startingdate
                endDate = Me.endingdate
            Else
                startingdate = Me.startingdate
                endDate = Me.endingdate
            End If
            ' The path is matched exactly, with single quotes doubled for the SQL literal.
            sqlquery = "Select scan,storycode,path,ProcessImagePath from storypictures where path='" & Replace(AssignedPicturePath, "'", "''") & "'"

            ' The query text goes through convertquery.changequery before it is run.
            sqlquery = convertquery.changequery(sqlquery)
            da = conn.getqueryresult(sqlquery)
            If da.Tables(0).Rows.Count = 0 Then
                IsPictureAssignEarlier = False
            ElseIf IsDBNull(da.Tables(0).Rows(0)("Scan").ToString) And da.Tables(0).Rows(0)("ProcessImagePath").ToString <> "" Then
                IsPictureAssignEarlier = False
            ElseIf IsDBNull(da.Tables(0).Rows(0)("Scan").ToString) Then
                IsPictureAssignEarlier = True
            ElseIf Trim(da.Tables(0).Rows(0)("Scan").ToString) = "0" Then
                IsPictureAssignEarlier = False
            ElseIf Trim(da.Tables(0).Rows(0)("Scan").ToString) = "1" Then
                IsPictureAssignEarlier = False
            Else
                IsPictureAssignEarlier = True
            End If
        Catch ex As Exception
            MsgBox("IsPictureAssignEarlier" & ex.Message)
            getfunction.createLogFile("Frmpictures_IsPictureAssignEarlier :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The desk, centre and sorting combos each rebuild the grid with fillpictures, so a change to
    ''' any filter reloads the pictures at once.
    ''' </summary>
    Private Sub cmddesk_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddesk.SelectedIndexChanged
        Try
            fillpictures()
        Catch ex As Exception
            MsgBox("cmddesk_SelectedIndexChanged" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmddesk_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub

    Private Sub cmdcenter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcenter.SelectedIndexChanged
        Try
            fillpictures()
        Catch ex As Exception
            MsgBox("cmdcenter_SelectedIndexChanged" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmdcenter_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub


    Private Sub cmdsorting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsorting.SelectedIndexChanged
        Try
            fillpictures()

        Catch ex As Exception
            MsgBox("cmdsorting_SelectedIndexChanged" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmdsorting_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub

    Private Sub cmdsource_SelectedIndexChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            fillpictures()
        Catch ex As Exception
            MsgBox("cmdsource_SelectedIndexChanged1" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmdsource_SelectedIndexChanged1 :" & ex.Message)
        End Try
    End Sub

    Public Function getfileinfo(ByVal FileName As String, ByVal photoinfo As String)
        Try
        Catch ex As Exception
            MsgBox("getfileinfo" & ex.Message)
            getfunction.createLogFile("Frmpictures_getfileinfo :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Only the first button in the order Scaner, Refresh, PullBack, Transfer, today, Crop whose
    ''' CanSelect is True gets its caption back. When none can be selected, every item in ToolStrip2
    ''' has its text cleared.
    ''' </summary>
    Private Sub backimage()
        Dim i As Integer
        Try
            If Scaner.CanSelect = True Then
                Scaner.Text = "Scaner"
            ElseIf Refresh.CanSelect = True Then
                Refresh.Text = "Refresh"
            ElseIf PullBack.CanSelect = True Then
                PullBack.Text = "PullBack"
            ElseIf Transfer.CanSelect = True Then
                Transfer.Text = "Transfer"
            ElseIf today.CanSelect = True Then
                today.Text = "Today"
            ElseIf Crop.CanSelect = True Then
                Crop.Text = "Crop"
            Else
                For i = 0 To ToolStrip2.Items.Count - 1
                    ToolStrip2.Items(i).Text = ""
                Next
            End If
        Catch ex As Exception
            MsgBox("backimage" & ex.Message)
            getfunction.createLogFile("Frmpictures_backimage :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' When this form loses focus, the desk-in-charge form is maximized.
    ''' </summary>
    Private Sub Frmpictures_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        Try
            Deskinchargeform.WindowState = FormWindowState.Maximized
        Catch ex As Exception
            MsgBox("Frmpictures_LostFocus" & ex.Message)
            getfunction.createLogFile("Frmpictures_Frmpictures_LostFocus :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gives each listed advanced-panel button the same panal background image from the project
    ''' resources.
    ''' </summary>
    Private Sub buttomimage()
        Try
            Cmdadvsearch.BackgroundImage = My.Resources.panal
            cmdadvbrowse.BackgroundImage = My.Resources.panal
            cmdadvrefresh.BackgroundImage = My.Resources.panal
            cmdsave.BackgroundImage = My.Resources.panal
            cmdadvbrowse.BackgroundImage = My.Resources.panal
            cmdadvreport.BackgroundImage = My.Resources.panal
            cmdadvclose.BackgroundImage = My.Resources.panal
            Cmdsavecaption.BackgroundImage = My.Resources.panal
            cmdversionhistory.BackgroundImage = My.Resources.panal
        Catch ex As Exception
            MsgBox("buttomimage" & ex.Message)
            getfunction.createLogFile("Frmpictures_buttomimage :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' With the blue shade menu item checked, the background images are removed so the plain bg
    ''' colour shows. Otherwise the col image is drawn as the background, and the back colour is
    ''' left as it was.
    ''' </summary>
    Private Sub backgrnd()
        Try
            If Deskinchargeform.BlueShadeToolStripMenuItem.Checked = True Then
                ToolStrip1.BackgroundImage = Nothing
                ToolStrip2.BackgroundImage = Nothing
                GroupBox5.BackgroundImage = Nothing
                GroupBox6.BackgroundImage = Nothing
                ToolStrip1.BackColor = bg
                ToolStrip2.BackColor = bg
                GroupBox5.BackColor = bg
                GroupBox6.BackColor = bg
            Else
                ToolStrip1.BackgroundImage = col
                ToolStrip2.BackgroundImage = col
                GroupBox5.BackgroundImage = col
                GroupBox6.BackgroundImage = col
            End If
        Catch ex As Exception
            MsgBox("backgrnd" & ex.Message)
            getfunction.createLogFile("Frmpictures_backgrnd :" & ex.Message)
        End Try
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        Dim i As Integer
        Try
            ' The slider value becomes the pixel width of grid column 1, and each row height is
            ' then set from the 20-wide band that holds the value.
            DataGridViewPicture.Columns(1).Width = TrackBar1.Value
            For i = 0 To DataGridViewPicture.RowCount - 1
                ' The bands exclude their end points, so a value of exactly 70, 90, 110, 130, 150
                ' or 170, or one up to 50 or from 200 upward, leaves the row heights unchanged.
                ' For example, 85 gives a height of 50.
                If TrackBar1.Value > 50 And TrackBar1.Value < 70 Then
                    DataGridViewPicture.Rows(i).Height = 30
                ElseIf TrackBar1.Value > 70 And TrackBar1.Value < 90 Then
                    DataGridViewPicture.Rows(i).Height = 50
                ElseIf TrackBar1.Value > 90 And TrackBar1.Value < 110 Then
                    DataGridViewPicture.Rows(i).Height = 70
                ElseIf TrackBar1.Value > 110 And TrackBar1.Value < 130 Then
                    DataGridViewPicture.Rows(i).Height = 90
                ElseIf TrackBar1.Value > 130 And TrackBar1.Value < 150 Then
                    DataGridViewPicture.Rows(i).Height = 110
                ElseIf TrackBar1.Value > 150 And TrackBar1.Value < 170 Then
                    DataGridViewPicture.Rows(i).Height = 130
                ElseIf TrackBar1.Value > 170 And TrackBar1.Value < 200 Then
                    DataGridViewPicture.Rows(i).Height = 150
                End If
            Next
        Catch ex As Exception
            MsgBox("TrackBar1_Scroll" & ex.Message)
            getfunction.createLogFile("Frmpictures_TrackBar1_Scroll :" & ex.Message)
        End Try
    End Sub

    Private Sub DataGridViewPicture_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewPicture.Sorted
        Try
            ' A sort on an empty grid does nothing, and the saved ordering and column are left as
            ' they are.
            If DataGridViewPicture.Rows.Count > 0 Then
                fillpictures()
                ' Sorting on a new column, or having no previous ordering, starts at "asc".
                ' Sorting the same column again flips between "asc" and "desc", so two clicks on
                ' one header give "asc" and then "desc".
                If ordering = "" Or ordering = Nothing Or sorting <> DataGridViewPicture.SortedColumn.HeaderText Then
                    ordering = "asc"
                ElseIf ordering = "desc" Then
                    ordering = "asc"
                ElseIf ordering = "asc" Then
                    ordering = "desc"
                Else
                    ordering = "asc"
                End If
                ' The header text is stored so the next sort can tell whether the same column was
                ' clicked again.
                sorting = DataGridViewPicture.SortedColumn.HeaderText
            End If
        Catch ex As Exception
            MsgBox("DataGridViewPicture_Sorted," & ex.Message)
            getfunction.createLogFile("DataGridViewPicture_Sorted :" & ex.Message)
        End Try
    End Sub

End Class
