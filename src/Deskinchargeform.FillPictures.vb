' Switches the form between its story view and its picture view, and fills the picture grid from a
' query that the current filters shape. ShowPictureGroup either opens frmImage on its own or sets
' up the split view, hides controls the employee lacks rights for, fills the desk list and calls
' fillpictures with no search text. fillpictures builds its SQL through Create_Query (or
' Create_Query_agency when the center box reads "agency"), which reads cmddesk, the two date
' pickers and the search text. It then frees the old thumbnails before binding the new table and
' colours each row by status. The showpictures flag records which view is active.
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports System.IO
Imports galvevo.databaseconnection

Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    Public Function ShowPictureGroup()

        Try
            Dim conf As String
            conf = configurationAppSettings.GetValue("openpicinnewwindow", GetType(String))

            ' Only the exact string "1" opens the separate window. Any other value takes the
            ' split-view path, and that path alone reloads the grid.
            If conf = "1" Then
                frmImage.Show()
                frmImage.WindowState = FormWindowState.Maximized
                ' Mono maximizes nothing without a window manager (and scales the window past the screen).
                frmImage.Bounds = Screen.PrimaryScreen.WorkingArea
                frmImage.Focus()
            Else
                ShowPictureSplit()
                ShowPicturetools()
                Call setpicturemetadata()
                Call picPermission()
                Dim ds As DataSet
                ' Each row carries a desk description plus, as a second column, the description of
                ' the user's own desk. If the user's desk is "Sports" and the rows are "City" and
                ' "Sports", the loop below selects "Sports".
                Dim sql As String = "select description,(select description from desks where deskcode='" & userdeskcode & "') as userdeskname from desks where centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "' order by description"
                ds = conn.getqueryresult(sql)
                cmddesk.Items.Clear()
                ' "All" always sits first. Create_Query adds no desk filter for it.
                cmddesk.Items.Add("All")
                If ds.Tables(0).Rows.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        cmddesk.Items.Add(ds.Tables(0).Rows(i).ItemArray(0).ToString)
                        If ds.Tables(0).Rows(i).ItemArray(0).ToString = ds.Tables(0).Rows(i).ItemArray(1).ToString Then
                            cmddesk.Text = ds.Tables(0).Rows(i).ItemArray(0).ToString
                        End If
                    Next
                End If
                ' "Desk" marks that no listed desk matched the user's. Create_Query treats "desk",
                ' like "all" or empty, as no desk filter.
                If cmddesk.Text = "" Then
                    cmddesk.Text = "Desk"
                End If
                ds.Clear()
                ' An empty search string skips the whole text-match block in Create_Query, so the
                ' grid shows every picture in the date range.
                Call Me.fillpictures("")
                ' Only this branch sets the flag. The new-window branch leaves it unchanged.
                showpictures = True
            End If

        Catch ex As Exception
            MsgBox("ShowPictureGroup," & ex.Message)
            getfunction.createLogFile("ShowPictureGroup :" & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Shows the story split view and clears showpictures, undoing what ShowPictureGroup set.
    ''' </summary>
    Public Function ShowStoryGroup()
        Try
            ShowStorySplit()
            showpictures = False
        Catch ex As Exception
            MsgBox("ShowStoryGroup," & ex.Message)
            getfunction.createLogFile("ShowStoryGroup :" & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Each control is hidden when its permission query returns no rows. Nothing here shows them
    ''' again, so a control hidden on one call stays hidden on later calls.
    ''' </summary>
    Public Function picPermission()

        Dim dsPop As New DataSet
        Dim sql As String = "select criteria from userpermissions where permissioncode='Br' and employeecode='" & Empcode & "'"
        dsPop = conn.getqueryresult(sql)
        If dsPop.Tables(0).Rows.Count <= 0 Then
            Relese.Visible = False
            Transfer.Visible = False
        End If
        dsPop.Dispose()
        dsPop = Nothing
        sql = "select distinct edutitle from quarkcomposingright where cperson='" & Empcode & "'"

        dsPop = conn.getqueryresult(sql)
        If dsPop.Tables(0).Rows.Count <= 0 Then
            PageAssign.Visible = False

        End If
        dsPop.Dispose()
        dsPop = Nothing
    End Function


    Friend Shared Function LoadThumbnail(ByVal filePath As String) As Image
        ' A missing thumbnail leaves its cell empty, so the rows after it still get theirs.
        If Not File.Exists(filePath) Then Return Nothing
        ' Image.FromFile keeps the file locked while the image lives. Copying it into a new Bitmap
        ' lets the Using block release the file, and the copy lives on in the grid.
        Using img As Image = Image.FromFile(filePath)
            Return New Bitmap(img)
        End Using
    End Function

    ' Releases the thumbnails a picture grid shows in column 1, before the grid is filled again.
    Friend Shared Sub DisposeThumbnails(ByVal grid As DataGridView)
        For Each oldRow As DataGridViewRow In grid.Rows
            If Not oldRow.IsNewRow Then
                Dim oldImage As Image = TryCast(oldRow.Cells(1).Value, Image)
                oldRow.Cells(1).Value = Nothing
                If oldImage IsNot Nothing Then oldImage.Dispose()
            End If
        Next
    End Sub

#Region "Fill All Picture in Grid"
    ''' <summary>
    ''' Runs the picture query and rebinds DataGridViewPicture. Each row is then coloured by status
    ''' and given a thumbnail in cell 1 and a display file name in cell 2.
    ''' </summary>
    Public Function fillpictures(ByVal srchTxt As String)


        Dim pictureDS As New DataSet
        Dim sql As String
        Dim PathInfo As String
        ' The comparison ignores case, so "Agency" and "AGENCY" both pick the agency query.
        If LCase(cmdcenter.Text) = "agency" Then
            sql = Create_Query_agency(srchTxt)
        Else
            sql = Create_Query(srchTxt)
        End If

        sql = convertquery.changequery(sql)

        pictureDS = conn.getqueryresult(sql)

        ' This must run before the DataSource changes, while the old rows and their bitmaps can
        ' still be reached.
        DisposeThumbnails(DataGridViewPicture)


        If Not pictureDS.Tables(0).Rows.Count > 0 Then
            DataGridViewPicture.DataSource = Nothing
        End If
        ' From here a failing statement is skipped and the next one runs. A row whose thumbnail
        ' path cannot be built still gets its height and colour, and the loop continues.
        On Error Resume Next
        ' With no rows the function returns before the column widths and hiding below are applied.
        If pictureDS.Tables(0).Rows.Count = 0 Then
            Exit Function
        End If

            ' Grid row i is later addressed with table row index i. That pairing holds only while
            ' the grid shows rows in table order.
            DataGridViewPicture.DataSource = pictureDS.Tables(0)

            Dim status As String = ""

            Dim i As Integer
            For i = 0 To pictureDS.Tables(0).Rows.Count - 1
                status = pictureDS.Tables(0).Rows(i)("Status").ToString
                ' Status keeps only the text before the first space, so "Assigned Sports" becomes
                ' "Assigned". A leading space gives IndexOf 0, which fails the > 0 test, so the
                ' whole string is kept.
                If pictureDS.Tables(0).Rows(i)("Status").ToString.IndexOf(" ") > 0 Then
                    status = pictureDS.Tables(0).Rows(i)("Status").ToString.Substring(0, pictureDS.Tables(0).Rows(i)("Status").ToString.IndexOf(" "))
                Else
                    status = pictureDS.Tables(0).Rows(i)("Status").ToString
                End If


                ' And binds tighter than Or, so any "Assigned" row takes this branch whatever
                ' cmdadvsorting shows. The Scanned and Attached tests below work the same way.
                If status = "Assigned" And cmdadvsorting.Text = "Assigned" Or status = "Assigned" Then
                    PathInfo = Path.GetExtension(pictureDS.Tables(0).Rows(i)("filename").ToString)
                    DataGridViewPicture.Rows(i).Height = 50
                    DataGridViewPicture.Rows(i).Cells("Status").Style.BackColor = Color.LightBlue
                    ' The extension is swapped for ".JPG" after Convert_PicThumb, so "p.tif" looks
                    ' for a "p.JPG" thumbnail. Replace changes every occurrence of the extension
                    ' text in the path, not only the final one.
                    Dim thumbnailPath As String = clsfuc.Convert_PicThumb((pictureDS.Tables(0).Rows(i)("filename").ToString)).Replace(PathInfo, ".JPG")
                    Dim newthumbnailpath As String = changepath.pathchnage(changepath.Add_ServerName(thumbnailPath))
                    CType(DataGridViewPicture.Rows(i).Cells(1), DataGridViewImageCell).Value = LoadThumbnail(newthumbnailpath)
                    ' Cell 2 shows only the file name with ".jpg" in place of the original
                    ' extension. The replacement is made before the server name is added.
                    DataGridViewPicture.Rows(i).Cells(2).Value = Path.GetFileName(changepath.pathchnage(changepath.Add_ServerName(pictureDS.Tables(0).Rows(i)("filename").ToString.Replace(PathInfo, ".jpg"))))
                Else
                    If status = "Scanned" And cmdadvsorting.Text = "Scanned" Or status = "Scanned" Then
                        PathInfo = Path.GetExtension(pictureDS.Tables(0).Rows(i)("filename").ToString)
                        DataGridViewPicture.Rows(i).Height = 50
                        DataGridViewPicture.Rows(i).Cells("Status").Style.BackColor = Color.YellowGreen
                        Dim thumbnailPath As String = clsfuc.Convert_PicThumb((pictureDS.Tables(0).Rows(i)("filename").ToString)).Replace(PathInfo, ".JPG")
                        Dim newthumbnailpath As String = changepath.pathchnage(changepath.Add_ServerName(thumbnailPath))
                        CType(DataGridViewPicture.Rows(i).Cells(1), DataGridViewImageCell).Value = LoadThumbnail(newthumbnailpath)
                        DataGridViewPicture.Rows(i).Cells(2).Value = Path.GetFileName(changepath.pathchnage(changepath.Add_ServerName(pictureDS.Tables(0).Rows(i)("filename").ToString.Replace(PathInfo, ".jpg"))))
                    Else
                        If status = "Attached" And cmdadvsorting.Text = "Attached" Or status = "Attached" Then
                            PathInfo = Path.GetExtension(pictureDS.Tables(0).Rows(i)("filename").ToString)
                            DataGridViewPicture.Rows(i).Height = 50
                            DataGridViewPicture.Rows(i).Cells("Status").Style.BackColor = Color.Green
                            Dim thumbnailPath As String = clsfuc.Convert_PicThumb((pictureDS.Tables(0).Rows(i)("filename").ToString)).Replace(PathInfo, ".JPG")
                            Dim newthumbnailpath As String = changepath.pathchnage(changepath.Add_ServerName(thumbnailPath))
                            CType(DataGridViewPicture.Rows(i).Cells(1), DataGridViewImageCell).Value = LoadThumbnail(newthumbnailpath)
                            DataGridViewPicture.Rows(i).Cells(2).Value = Path.GetFileName(changepath.pathchnage(changepath.Add_ServerName(pictureDS.Tables(0).Rows(i)("filename").ToString.Replace(PathInfo, ".jpg"))))
                        Else
                            ' A row counts as transferred when its desk differs from deskcod and
                            ' either the sorting box reads "Transfer" or the Transferby column is
                            ' non-empty. These rows are tested only after the three status checks
                            ' fail.
                            If pictureDS.Tables(0).Rows(i)("Deskcode").ToString <> deskcod And cmdadvsorting.Text = "Transfer" Or pictureDS.Tables(0).Rows(i)("Deskcode").ToString <> deskcod And pictureDS.Tables(0).Rows(i)("transferby").ToString <> "" Then
                                PathInfo = Path.GetExtension(pictureDS.Tables(0).Rows(i)("filename").ToString)
                                DataGridViewPicture.Rows(i).Cells("Status").Style.BackColor = Color.Purple
                                DataGridViewPicture.Rows(i).Height = 50
                                Dim thumbnailPath As String = clsfuc.Convert_PicThumb((pictureDS.Tables(0).Rows(i)("filename").ToString)).Replace(PathInfo, ".JPG")
                                Dim newthumbnailpath As String = changepath.pathchnage(changepath.Add_ServerName(thumbnailPath))
                                CType(DataGridViewPicture.Rows(i).Cells(1), DataGridViewImageCell).Value = LoadThumbnail(newthumbnailpath)
                                DataGridViewPicture.Rows(i).Cells(2).Value = Path.GetFileName(changepath.pathchnage(changepath.Add_ServerName(pictureDS.Tables(0).Rows(i)("filename").ToString.Replace(PathInfo, ".jpg"))))
                            Else
                                ' Rows matching none of the cases get the thumbnail and height but
                                ' keep the default status colour.
                                PathInfo = Path.GetExtension(pictureDS.Tables(0).Rows(i)("filename").ToString)
                                DataGridViewPicture.Rows(i).Height = 50
                                Dim thumbnailPath As String = clsfuc.Convert_PicThumb((pictureDS.Tables(0).Rows(i)("filename").ToString)).Replace(PathInfo, ".JPG")
                                Dim newthumbnailpath As String = changepath.pathchnage(changepath.Add_ServerName(thumbnailPath))
                                CType(DataGridViewPicture.Rows(i).Cells(1), DataGridViewImageCell).Value = LoadThumbnail(newthumbnailpath)
                                ' Unlike the branches above, here the extension is replaced after
                                ' the server-name and path conversion rather than before it.
                                DataGridViewPicture.Rows(i).Cells(2).Value = Path.GetFileName(changepath.pathchnage(changepath.Add_ServerName(pictureDS.Tables(0).Rows(i)("filename").ToString).Replace(PathInfo, ".jpg")))
                            End If
                        End If
                    End If
                End If
            Next
            ' Columns are hidden and sized by position, so these indexes depend on the grid's
            ' column order after binding.
            DataGridViewPicture.Columns(8).Visible = False
            DataGridViewPicture.Columns(9).Visible = False
            Dim column As DataGridViewColumn = DataGridViewPicture.Columns(0)
            column.Width = 20
            Dim PictureColumn As DataGridViewColumn = DataGridViewPicture.Columns(1)
            PictureColumn.HeaderText = "Picture"
            PictureColumn.Width = 50

    End Function
#End Region

#Region "Create SearchText To Get Pictures"
    ''' <summary>
    ''' Returns the SQL text for non-agency pictures. The date range comes from the two pickers,
    ''' written as yyyy/MM/dd in the invariant culture and followed by definetime. The same bounds
    ''' also go to getphotohead, together with the user's center.
    ''' </summary>
    Public Function Create_Query(ByVal serchingText As String)
        Try
            Dim dsPic As New DataSet
            Dim fromDT As String = DTPpicturefromdate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & definetime
            Dim toDT As String = DTPpicturetodate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & definetime
            Dim TempSrch As String = ""

            TempSrch = "Select filepath as Filename," & _
            "photodate As Photodate," & _
            "getphotohead(filepath,'" & fromDT & "','" & toDT & "','" & usercentercode & "') as Status," & _
            "desks.description As Deskname," & _
            "Source," & _
            "(select description from centers where centers.centercode=sourcecode) as Sourcename," & _
            "filepath," & _
            "p.deskcode as Deskcode," & _
            "(select isnull(description,'') from desks where deskcode=p.parentdeskcode and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "') as Transferby " & _
            "from photoinfo p,desks " & _
            "where desks.deskcode=p.deskcode and converted=1 and (Toscanner is null or Toscanner = 0 or Toscanner = 1)"

            ' Only rows whose Source is 'Center' are returned.
            TempSrch = TempSrch & " and p.Source='Center'"
            ' A named desk is turned into its code by a subquery limited to the user's center and
            ' publication. Quotes in the name are doubled.
            If LCase(cmddesk.Text) <> "" And LCase(cmddesk.Text) <> "all" And LCase(cmddesk.Text) <> "desk" Then
                If LCase(cmddesk.Text) = "all" Or cmddesk.Text = "" Then
                    TempSrch = TempSrch & ""
                Else
                    TempSrch = TempSrch & " and p.deskcode=(select deskcode from desks where description='" & Replace(cmddesk.Text, "'", "''") & "' and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "')"
                End If
            End If

            ' The box's hint text "text search" counts as no search. Otherwise the upper-cased
            ' text, with quotes doubled, is matched as a substring of any of the listed fields,
            ' and a single match is enough.
            If Trim(serchingText) <> "" And Trim(LCase(serchingText)) <> "text search" Then
                TempSrch = TempSrch & " and (upper(p.Caption) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"

                TempSrch = TempSrch & " or upper(p.REFERENCEINFO) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"

                TempSrch = TempSrch & " or upper(p.Keywords) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"

                TempSrch = TempSrch & " or upper(p.CAPTION_WRITER) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"

                TempSrch = TempSrch & " or upper(p.HEADLINE) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"

                TempSrch = TempSrch & " or upper(p.SPECIAL_INSTRUCTIONS) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"

                TempSrch = TempSrch & " or upper(p.BYLINE) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"

                TempSrch = TempSrch & " or upper(p.BYLINE_TITLE) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"

                TempSrch = TempSrch & " or upper(p.CREDIT)  like '%" & Replace(UCase(serchingText), "'", "''") & "%'"

                TempSrch = TempSrch & " or upper(p.OBJECT_NAME) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"

                TempSrch = TempSrch & " or upper(p.PROVINCE_STATE) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"

                TempSrch = TempSrch & " or upper(p.COUNTRY_NAME) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"

                TempSrch = TempSrch & " or upper(p.filepath) like '%" & Replace(UCase(serchingText), "'", "''") & "%' " & mysqllike() & " "

                TempSrch = TempSrch & " or upper(p.IMAGE_URL) like '%" & Replace(UCase(serchingText), "'", "''") & "%') "
            End If

            ' Both date bounds are inclusive, and results come newest first.
            TempSrch = TempSrch & " and photodate>='" & fromDT & "' and photodate<='" & toDT & "'" & " order by photodate desc"

            Return TempSrch

        Catch ex As Exception
            ' After the message and log entry, the function returns Nothing because no value is
            ' assigned on this path.
            MsgBox("Create_Query," & ex.Message)
            getfunction.createLogFile("Create_Query :" & ex.Message)
        End Try
    End Function

#End Region

End Class
