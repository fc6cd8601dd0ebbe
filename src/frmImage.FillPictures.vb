' Drives the picture view of frmImage: ShowPictureGroup and ShowStoryGroup switch the form between
' picture and story modes and record the mode in the shared showpictures flag. Entering picture
' mode shows the picture tools, sets control visibility from the user's permissions and fills the
' desk list from the database. fillpictures runs the picture search and binds its result table to
' DataGridViewPicture. It then walks the rows, colouring the Status cell and loading each
' thumbnail image and display file name into the grid. All queries go through conn.getqueryresult,
' and the code reads the first table of each result.
Imports System.IO
Imports System.IO.Directory
Imports System.Data.SqlClient
Imports Galvevo.GalveVoClass
Imports Galvevo.changepath
Imports Galvevo.Form1

Partial Public Class frmImage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This function is used to display the pictures in thumb form
    ''' </summary>
    Public Function ShowPictureGroup()
        Try
            Dim ds As DataSet

            ' Tools, metadata and permission visibility are set up before the desk list loads; an
            ' exception from any of them skips the desk list and goes straight to the Catch block.
            ShowPicturetools()
            setpicturemetadata()
            picPermission()
            Dim query As String
            ' Single quotes are doubled so each value fits inside an SQL string literal. The
            ' subquery repeats the user's own desk description on every row, so column 1 can be
            ' compared with column 0 to choose the desk to preselect.
            query = "select description,(select description from desks where deskcode='" & Replace(userdeskcode, "'", "''") & "') as userdeskname from desks where centercode='" & Replace(usercentercode, "'", "''") & "' and publicationcode='" & Replace(publicationcode, "'", "''") & "' order by description"
            ds = conn.getqueryresult(query)
            cmddesk.Items.Clear()

            If ds.Tables(0).Rows.Count > 0 Then

                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    cmddesk.Items.Add(ds.Tables(0).Rows(i).ItemArray(0).ToString)
                    ' When several rows match, the last one wins; for example, rows 'Art' and
                    ' 'News' with the user's desk 'News' leave 'News' selected.
                    If ds.Tables(0).Rows(i).ItemArray(0).ToString = ds.Tables(0).Rows(i).ItemArray(1).ToString Then
                        cmddesk.Text = ds.Tables(0).Rows(i).ItemArray(0).ToString
                    End If
                Next
            End If
            ' If no rows came back, or none matched the user's desk, the text is still empty, so
            ' the placeholder 'Desk' is shown instead.
            If cmddesk.Text = "" Then
                cmddesk.Text = "Desk"
            End If
            ds.Clear()
            ' This is set only when every step above succeeded; after an exception the flag keeps
            ' its previous value.
            showpictures = True
        Catch ex As Exception
            ' Errors are shown to the user and also written to the log, each prefixed with the
            ' method name.
            MsgBox("ShowPictureGroup," & ex.Message)
            getfunction.createLogFile("ShowPictureGroup :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' This function is for switching from thumb to story mode
    ''' </summary>
    Public Function ShowStoryGroup()
        Try
            ShowStorySplit()
            ' This is cleared only after ShowStorySplit returns, so if that call fails,
            ' showpictures keeps its old value.
            showpictures = False
        Catch ex As Exception
            MsgBox("ShowStoryGroup," & ex.Message)
            getfunction.createLogFile("ShowStoryGroup :" & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' This method only hides Transfer and PageAssign and never shows them again, so a hide from an
    ''' earlier call remains, while Release is always made visible.
    ''' </summary>
    Public Function picPermission()
        Dim ds As New DataSet
        Dim query As String
        ' Any row with permission code 'Br' for the employee keeps Transfer visible; the criteria
        ' value itself is not read.
        query = "select criteria from userpermissions where permissioncode='Br' and employeecode='" & Replace(Empcode, "'", "''") & "'"
        ds = conn.getqueryresult(query)
        If ds.Tables(0).Rows.Count <= 0 Then Transfer.Visible = False
        ds.Dispose()
        ds = Nothing
        Release.Visible = True
        ' PageAssign stays visible only if the employee appears as cperson in quarkcomposingright.
        query = "select distinct edutitle from quarkcomposingright where cperson='" & Replace(Empcode, "'", "''") & "'"
        ds = conn.getqueryresult(query)
        If ds.Tables(0).Rows.Count <= 0 Then PageAssign.Visible = False
        ds.Dispose()
        ds = Nothing
    End Function
    Public Function fillpictures(ByVal srchTxt As String)
        Dim ds As New DataSet
        Dim queryString As String
        Dim objThumb, objThumb1 As DataGridViewColumn
        Dim ext As String
        Dim status As String
        Dim i As Integer

        ' The Agency centre uses its own query builder, and either query is passed through
        ' convertquery.changequery before it runs.
        If LCase(cmdcenter.Text) = "agency" Then
            queryString = Create_Query_agency(srchTxt)
        Else
            queryString = Create_Query(srchTxt)
        End If
        queryString = convertquery.changequery(queryString)

        ds = conn.getqueryresult(queryString)

        ' Old thumbnails are released before the grid is rebound or cleared.
        Deskinchargeform.DisposeThumbnails(DataGridViewPicture)

        If ds.Tables(0).Rows.Count <= 0 Then
            DataGridViewPicture.DataSource = Nothing
        End If


        ' From here on, any runtime error, such as a missing thumbnail file, moves on to the next
        ' statement, so one bad row leaves its image cell unset instead of stopping the fill.
        On Error Resume Next

        If ds.Tables(0).Rows.Count = 0 Then
        Else

            Dim _thumbpath As String
            Dim path0 As String
            Dim path1 As String
            Dim path2 As String
            Dim path3 As String

            ' Grid row i is filled from table row i, so both must stay in the same order.
            DataGridViewPicture.DataSource = ds.Tables(0)
            status = ""
            ' The window title shows the number of hits, e.g. 'PhotoManager : 25'.
            Me.Text = "PhotoManager : " & CStr(ds.Tables(0).Rows.Count)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                status = ds.Tables(0).Rows(i)("Status").ToString()
                ' Only the first word of the status is kept: 'Assigned by desk' gives IndexOf 8
                ' and so 'Assigned'. A status with no space, or one that starts with a space
                ' (IndexOf 0), is used whole.
                If ds.Tables(0).Rows(i)("Status").ToString().IndexOf(" ") > 0 Then
                    status = ds.Tables(0).Rows(i)("Status").ToString().Substring(0, ds.Tables(0).Rows(i)("Status").ToString().IndexOf(" "))
                Else
                    status = ds.Tables(0).Rows(i)("Status").ToString()
                End If
                ' And binds tighter than Or, so this test holds whenever status is Assigned,
                ' whatever cmdadvsorting shows; the Scanned and Attached tests below work the same
                ' way.
                If status = "Assigned" And cmdadvsorting.Text = "Assigned" Or status = "Assigned" Then
                    ext = Path.GetExtension(ds.Tables(0).Rows(i)("filename").ToString())
                    DataGridViewPicture.Rows(i).Height = Thumbviewheightsize
                    DataGridViewPicture.Rows(i).Cells("Status").Style.BackColor = Color.LightBlue
                    ' Replace swaps every occurrence of the original extension for .JPG, so a name
                    ' ending img01.tif with ext .tif ends in img01.JPG. The result goes through
                    ' Add_ServerName and then pathchnage before the file is loaded.
                    path0 = clsfuc.Convert_PicThumb(ds.Tables(0).Rows(i)("filename").ToString()).Replace(ext, ".JPG")
                    CType(DataGridViewPicture.Rows(i).Cells(1), DataGridViewImageCell).Value = CType(Drawing.Image.FromFile(pathchnage(Add_ServerName(path0))), Drawing.Image)
                    ' Cell 2 holds only the file name, with a .jpg extension and no folders.
                    DataGridViewPicture.Rows(i).Cells(2).Value = IO.Path.GetFileName(pathchnage(Add_ServerName(ds.Tables(0).Rows(i)("filename").ToString().Replace(ext, ".jpg"))))
                Else
                    If status = "Scanned" And cmdadvsorting.Text = "Scanned" Or status = "Scanned" Then
                        ext = Path.GetExtension(ds.Tables(0).Rows(i)("filename").ToString())
                        DataGridViewPicture.Rows(i).Height = Thumbviewheightsize
                        DataGridViewPicture.Rows(i).Cells("Status").Style.BackColor = Color.LightPink
                        path1 = clsfuc.Convert_PicThumb(ds.Tables(0).Rows(i)("filename").ToString()).Replace(ext, ".JPG")
                        CType(DataGridViewPicture.Rows(i).Cells(1), DataGridViewImageCell).Value = CType(Drawing.Image.FromFile(pathchnage(Add_ServerName(path1))), Drawing.Image)
                        DataGridViewPicture.Rows(i).Cells(2).Value = IO.Path.GetFileName(pathchnage(Add_ServerName(ds.Tables(0).Rows(i)("filename").ToString().Replace(ext, ".jpg"))))
                    Else
                        If status = "Attached" And cmdadvsorting.Text = "Attached" Or status = "Attached" Then
                            ext = Path.GetExtension(ds.Tables(0).Rows(i)("filename").ToString())
                            DataGridViewPicture.Rows(i).Height = Thumbviewheightsize
                            ' Status colours so far are light blue for Assigned, light pink for
                            ' Scanned and light green here for Attached; transferred rows below
                            ' get purple.
                            DataGridViewPicture.Rows(i).Cells("Status").Style.BackColor = Color.LightGreen
                            path2 = clsfuc.Convert_PicThumb(ds.Tables(0).Rows(i)("filename").ToString()).Replace(ext, ".JPG")
                            CType(DataGridViewPicture.Rows(i).Cells(1), DataGridViewImageCell).Value = CType(Drawing.Image.FromFile(pathchnage(Add_ServerName(path2))), Drawing.Image)
                            DataGridViewPicture.Rows(i).Cells(2).Value = IO.Path.GetFileName(pathchnage(Add_ServerName(ds.Tables(0).Rows(i)("filename").ToString().Replace(ext, ".jpg"))))
                        Else
                            ' A row counts as transferred when its desk differs from deskcod and
                            ' either the Transfer sort is chosen, or it has a Transfered_by value
                            ' outside the Agency centre. This test and the query choice above
                            ' both ignore case.
                            If (ds.Tables(0).Rows(i)("Deskcode").ToString() <> deskcod And cmdadvsorting.Text = "Transfer") Or (ds.Tables(0).Rows(i)("Deskcode").ToString() <> deskcod And ds.Tables(0).Rows(i)("Transfered_by").ToString() <> "" And LCase(cmdcenter.Text) <> "agency") Then
                                ext = Path.GetExtension(ds.Tables(0).Rows(i)("filename").ToString())
                                DataGridViewPicture.Rows(i).Cells("Status").Style.BackColor = Color.Purple
                                DataGridViewPicture.Rows(i).Height = Thumbviewheightsize
                                path3 = clsfuc.Convert_PicThumb(ds.Tables(0).Rows(i)("filename").ToString()).Replace(ext, ".JPG")
                                CType(DataGridViewPicture.Rows(i).Cells(1), DataGridViewImageCell).Value = CType(Drawing.Image.FromFile(pathchnage(Add_ServerName(path3))), Drawing.Image)
                                DataGridViewPicture.Rows(i).Cells(2).Value = IO.Path.GetFileName(pathchnage(Add_ServerName(ds.Tables(0).Rows(i)("filename").ToString().Replace(ext, ".jpg"))))
                            Else
                                ' Rows that match none of the cases still get a thumbnail but keep
                                ' the default Status colour.
                                ext = Path.GetExtension(ds.Tables(0).Rows(i)("filename").ToString())
                                DataGridViewPicture.Rows(i).Height = Thumbviewheightsize
                                _thumbpath = clsfuc.Convert_PicThumb(ds.Tables(0).Rows(i)("filename").ToString()).Replace(ext, ".JPG")
                                CType(DataGridViewPicture.Rows(i).Cells(1), DataGridViewImageCell).Value = CType(Drawing.Image.FromFile(pathchnage(Add_ServerName(_thumbpath))), Drawing.Image)
                                ' Unlike the branches above, the lowercased extension is replaced
                                ' after the path has been mapped, so it changes only where the
                                ' name holds the extension in lower case.
                                DataGridViewPicture.Rows(i).Cells(2).Value = IO.Path.GetFileName(pathchnage(Add_ServerName(ds.Tables(0).Rows(i)("filename").ToString()).Replace(ext.ToLower, ".jpg")))
                            End If
                        End If
                    End If
                End If
            Next
            ' Columns 8 and 9 are hidden only when rows were found.
            DataGridViewPicture.Columns(8).Visible = False
            DataGridViewPicture.Columns(9).Visible = False
        End If

        ' Column widths and the Picture header are set even when no rows came back; any error here
        ' is passed over by On Error Resume Next.
        objThumb = DataGridViewPicture.Columns(0)
        objThumb.Width = 20
        objThumb1 = DataGridViewPicture.Columns(1)
        objThumb1.HeaderText = "Picture"
        objThumb1.Width = Thumbviewwidthsize

        ' With sorting off, header clicks cannot reorder the grid away from the table rows the
        ' loop above indexed by position.
        For i = 0 To DataGridViewPicture.ColumnCount - 1
            DataGridViewPicture.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Function
End Class
