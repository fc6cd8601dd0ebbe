Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.IO
Partial Public Class Frmpictures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The time of day on this picker, together with DTPtotime, decides whether the photo date
    ''' window spans the date pickers or uses today's date with these times.
    ''' </summary>
    Public WithEvents DTPfromtime As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' If any step throws, the remaining steps are skipped and the message is shown and logged.
    ''' </summary>
    Private Sub Frmpictures_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Deskinchargeform.WindowState = FormWindowState.Minimized
            backgrnd()

            ' StretchImage scales every loaded picture to the 215 by 299 box, so the picture's
            ' aspect ratio is not kept.
            pbxPreview.BackgroundImageLayout = ImageLayout.Center
            pbxPreview.Location = New System.Drawing.Point(8, 22)
            pbxPreview.Name = "PictureBox1"
            pbxPreview.Size = New System.Drawing.Size(215, 299)
            pbxPreview.SizeMode = PictureBoxSizeMode.StretchImage
            pbxPreview.TabIndex = 86
            pbxPreview.TabStop = False
            ' The list is cleared first, so running this again still leaves exactly the nine
            ' entries "0" to "8".
            comcolunm.Items.Clear()
            comcolunm.Items.Add("0")
            comcolunm.Items.Add("1")
            comcolunm.Items.Add("2")
            comcolunm.Items.Add("3")
            comcolunm.Items.Add("4")
            comcolunm.Items.Add("5")
            comcolunm.Items.Add("6")
            comcolunm.Items.Add("7")
            comcolunm.Items.Add("8")

            fillinfomation()
            fillpictures()
            Activate()
            ' Only the day of the month is shown, for example "7" on the seventh.
            today.Text = Date.Today.Day.ToString
            buttomimage()


        Catch ex As Exception
            MsgBox("Frmpictures_Load" & ex.Message)
            getfunction.createLogFile("Frmpictures_Load :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the query with Create_Query, passes it through convertquery.changequery and runs it.
    ''' It then binds the result and puts a thumbnail and a display name into cells 1 and 2 of each
    ''' row. The thumbnail source folder depends on the row's Status and on the status filters.
    ''' </summary>
    Public Function fillpictures() As Object
        Try
            Dim imgcol As DataGridViewColumn
            Dim col As DataGridViewColumn
            Dim ds As New DataSet
            Dim strquery As String
            Dim filepath As String
            Dim phtypath As String
            strquery = Create_Query()

            strquery = convertquery.changequery(strquery)
            ds = conn.getqueryresult(strquery)
            ' This runs while the old rows are still bound, before the new DataSource replaces
            ' them.
            Deskinchargeform.DisposeThumbnails(DataGridViewPicture)
            ' When the query returns no rows, the grid is emptied.
            DataGridViewPicture.DataSource = ds.Tables(0)
            If ds.Tables(0).Rows.Count = 0 Then
            Else

                ' Grid row i is addressed with table row index i, so this relies on the grid
                ' showing the table's rows in the same order right after binding.
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                    ' In VB "And" binds tighter than "Or", so this reads as (Assigned and advanced
                    ' filter Assigned) or (Assigned and simple filter Assigned). For example,
                    ' Status "Assigned" with cmdsorting "Assigned" and cmdadvsorting "All" takes
                    ' this branch.
                    If ds.Tables(0).Rows(i)("Status").ToString = "Assigned" And cmdadvsorting.Text = "Assigned" Or ds.Tables(0).Rows(i)("Status").ToString = "Assigned" And cmdsorting.Text = "Assigned" Then
                        ' Holds the extension, such as ".tif". String.Replace swaps every
                        ' occurrence of that text in the path, not only the final one.
                        phtypath = Path.GetExtension(ds.Tables(0).Rows(i)("filename").ToString)
                        DataGridViewPicture.Rows(i).Height = 50
                        ' Thumbnail path example: ...\SemiProcessedImage\a.tif becomes
                        ' ...\PICTURES\THUMB\a.JPG. A missing file leaves the cell empty.
                        CType(DataGridViewPicture.Rows(i).Cells(1), DataGridViewImageCell).Value = Deskinchargeform.LoadThumbnail(changepath.pathchnage(changepath.Add_ServerName(ds.Tables(0).Rows(i)("filename").ToString.Replace("SemiProcessedImage", "PICTURES\THUMB").Replace(phtypath, ".JPG"))))
                        ' The display name gets a lowercase ".jpg", for example "a.tif" becomes
                        ' "a.jpg".
                        DataGridViewPicture.Rows(i).Cells(2).Value = Path.GetFileName(ds.Tables(0).Rows(i)("filename").ToString.Replace(phtypath, ".jpg"))
                    ElseIf ds.Tables(0).Rows(i)("Status").ToString = "Scanned" And cmdadvsorting.Text = "Scanned" Or ds.Tables(0).Rows(i)("Status").ToString = "Scanned" And cmdsorting.Text = "Scanned" Then
                        phtypath = Path.GetExtension(ds.Tables(0).Rows(i)("filename").ToString)
                        DataGridViewPicture.Rows(i).Height = 50
                        ' Scanned rows take their thumbnail from the PROCESSEDIMAGE folder rather
                        ' than SemiProcessedImage.
                        CType(DataGridViewPicture.Rows(i).Cells(1), DataGridViewImageCell).Value = Deskinchargeform.LoadThumbnail(changepath.pathchnage(changepath.Add_ServerName(ds.Tables(0).Rows(i)("filename").ToString.Replace("PROCESSEDIMAGE", "PICTURES\THUMB").Replace(phtypath, ".JPG"))))
                        DataGridViewPicture.Rows(i).Cells(2).Value = Path.GetFileName(ds.Tables(0).Rows(i)("filename").ToString.Replace(phtypath, ".jpg"))
                    ElseIf ds.Tables(0).Rows(i)("Status").ToString = "Attached" And cmdadvsorting.Text = "Attached" Or ds.Tables(0).Rows(i)("Status").ToString = "Attached" And cmdsorting.Text = "Attached" Then
                        phtypath = Path.GetExtension(ds.Tables(0).Rows(i)("filename").ToString)
                        DataGridViewPicture.Rows(i).Height = 50
                        ' Attached rows use the same PROCESSEDIMAGE mapping as Scanned rows.
                        CType(DataGridViewPicture.Rows(i).Cells(1), DataGridViewImageCell).Value = Deskinchargeform.LoadThumbnail(changepath.pathchnage(changepath.Add_ServerName(ds.Tables(0).Rows(i)("filename").ToString.Replace("PROCESSEDIMAGE", "PICTURES\THUMB").Replace(phtypath, ".JPG"))))
                        DataGridViewPicture.Rows(i).Cells(2).Value = Path.GetFileName(ds.Tables(0).Rows(i)("filename").ToString.Replace(phtypath, ".jpg"))
                    Else
                        ' Every other case lands here, including any row whose Status doesn't
                        ' match the selected filter, and all rows when both filters read "All".
                        phtypath = Path.GetExtension(ds.Tables(0).Rows(i)("filename").ToString)
                        DataGridViewPicture.Rows(i).Height = 50
                        filepath = ds.Tables(0).Rows(i)("filename").ToString.Replace("CENTERSTORIES", "PICTURES\THUMB").Replace(phtypath, ".JPG")
                        ' For example, ...\CENTERSTORIES\x.tif becomes ...\PICTURES\THUMB\x.JPG
                        ' before the server name and path rewriting.
                        CType(DataGridViewPicture.Rows(i).Cells(1), DataGridViewImageCell).Value = Deskinchargeform.LoadThumbnail(changepath.pathchnage(changepath.Add_ServerName(ds.Tables(0).Rows(i)("filename").ToString.Replace("CENTERSTORIES", "PICTURES\THUMB").Replace(phtypath, ".JPG"))))
                        ' Unlike the other branches, the display name keeps the file's own
                        ' extension.
                        DataGridViewPicture.Rows(i).Cells(2).Value = Path.GetFileName(ds.Tables(0).Rows(i)("filename").ToString)
                    End If
                Next
            End If
            ' The column widths are set even when the query returned no rows.
            col = DataGridViewPicture.Columns(0)
            col.Width = 20
            imgcol = DataGridViewPicture.Columns(1)
            imgcol.HeaderText = "Picture"
            imgcol.Width = 50

        Catch ex As Exception
            MsgBox("fillpictures" & ex.Message)
            getfunction.createLogFile("Frmpictures_fillpictures :" & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Finds the selected row through getgridrowid and looks up its photoinfo record inside the
    ''' date window. It starts an asynchronous preview load and then fills the text boxes from the
    ''' same record. When no row is selected (rowid is Nothing), nothing is queried and the text
    ''' boxes keep their values.
    ''' </summary>
    Private Sub DataGridViewPicture_CellStateChanged1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles DataGridViewPicture.CellStateChanged
        Try

            Dim newfiledate As String
            Dim newtodate As String
            Dim ds As New DataSet
            Dim rowid As String
            Dim extension As String
            Dim filepath As String
            Dim strquery1 As String
            Dim filename As String

            ds = New DataSet

            If Format(DTPtotime.Value, "hh:mm:ss") = definetime And Format(DTPfromtime.Value, "hh:mm:ss") = definetime Then
                ' Both branches take the window from startingdate and endingdate, which make the
                ' time test themselves.
                newfiledate = startingdate()
                newtodate = endingdate()
            Else
                newfiledate = startingdate()
                newtodate = endingdate()
            End If

            rowid = getfunction.getgridrowid(DataGridViewPicture)

            If rowid = Nothing Then
            Else
                ' An Assigned row with the advanced filter set to "Assigned" or empty previews a
                ' .bmp. Any other row previews the large JPG.
                If DataGridViewPicture.Rows(CType(rowid, Integer)).Cells("Status").Value = "Assigned" And cmdadvsorting.Text = "Assigned" Then
                    filename = getfunction.getgridval(DataGridViewPicture, "Filename", CType(rowid, Integer))

                    strquery1 = "Select Filepath,isnull(caption,''),source,sourcecode,isnull(city,''),isnull(province_state,''),isnull(country_name,''),isnull(copyright,''),isnull(personality,'') from photoinfo where  photodate>='" & newfiledate & "' and photodate<='" & newtodate & "' and filepath like '%" & Replace(filename, "'", "''") & "' " & mysqllike() & ""
                    strquery1 = convertquery.changequery(strquery1)
                    Dim ds2 As New DataSet
                    ds2 = conn.getqueryresult(strquery1)
                    ' This makes the shared block below read this branch's result.
                    ds = ds2


                    If ds2.Tables(0).Rows.Count > 0 Then
                        filepath = ds2.Tables(0).Rows(0)("Filepath").ToString
                        extension = Path.GetExtension(filepath)
                        ' Only the first matching record is used. For example,
                        ' ...\CENTERSTORIES\a.tif becomes ...\SemiProcessedImage\a.bmp, which is
                        ' loaded without the server name rewriting used in the last branch.
                        filepath = filepath.Replace("CENTERSTORIES", "SemiProcessedImage").Replace(extension, ".bmp")
                        pbxPreview.WaitOnLoad = False
                        ' With WaitOnLoad False the call returns at once, so the text boxes are
                        ' filled before the picture appears.
                        pbxPreview.LoadAsync(filepath)
                    End If
                ElseIf DataGridViewPicture.Rows(CType(rowid, Integer)).Cells("Status").Value = "Assigned" And cmdadvsorting.Text = "" Then
                    filename = getfunction.getgridval(DataGridViewPicture, "Filename", CType(rowid, Integer))

                    strquery1 = "Select Filepath,isnull(caption,''),source,sourcecode,isnull(city,''),isnull(province_state,''),isnull(country_name,''),isnull(copyright,''),isnull(personality,'') from photoinfo where  photodate>='" & newfiledate & "' and photodate<='" & newtodate & "' and filepath like '%" & Replace(filename, "'", "''") & "' " & mysqllike() & ""
                    strquery1 = convertquery.changequery(strquery1)
                    ' The empty DataSet created at the start is released before the query result
                    ' replaces it.
                    ds.Dispose()
                    ds = Nothing
                    ds = conn.getqueryresult(strquery1)


                    If ds.Tables(0).Rows.Count > 0 Then
                        filepath = ds.Tables(0).Rows(0)("Filepath").ToString
                        extension = Path.GetExtension(filepath)
                        filepath = filepath.Replace("CENTERSTORIES", "SemiProcessedImage").Replace(extension, ".bmp")
                        pbxPreview.WaitOnLoad = False
                        pbxPreview.LoadAsync(filepath)


                    End If


                Else
                    filename = getfunction.getgridval(DataGridViewPicture, "filename", CType(rowid, Integer))

                    strquery1 = "Select Filepath,isnull(caption,''),source,sourcecode,isnull(city,''),isnull(province_state,''),isnull(country_name,''),isnull(copyright,''),isnull(personality,'') from photoinfo where  photodate>='" & newfiledate & "' and photodate<='" & newtodate & "' and filepath like '%" & Replace(filename, "'", "''") & "' " & mysqllike() & ""
                    strquery1 = convertquery.changequery(strquery1)
                    ds.Dispose()
                    ds = Nothing
                    ds = conn.getqueryresult(strquery1)
                    If ds.Tables(0).Rows.Count > 0 Then
                        filepath = ds.Tables(0).Rows(0)("filepath").ToString
                        extension = Path.GetExtension(filepath)
                        ' For example, ...\CENTERSTORIES\a.tif becomes ...\PICTURES\LARGE\a.JPG,
                        ' and then the server name is added and the path is rewritten.
                        filepath = filepath.Replace("CENTERSTORIES", "PICTURES\LARGE").Replace(extension, ".JPG")
                        pbxPreview.WaitOnLoad = False
                        pbxPreview.LoadAsync(pathchnage(Add_ServerName(filepath)))
                    End If
                End If
                ' This runs after whichever branch ran, and uses only the first record. Columns 2,
                ' 3 and 5 (source, sourcecode, province) are fetched but not shown.
                If ds.Tables(0).Rows.Count > 0 Then
                    txtcaption.Text = ds.Tables(0).Rows(0).ItemArray(1).ToString
                    txtcity.Text = ds.Tables(0).Rows(0).ItemArray(4).ToString
                    txtcountry.Text = ds.Tables(0).Rows(0).ItemArray(6).ToString
                    txtcopyright.Text = ds.Tables(0).Rows(0).ItemArray(7).ToString
                    txtpersonality.Text = ds.Tables(0).Rows(0).ItemArray(8).ToString
                End If

            End If
            ds.Dispose()
            ds = Nothing
            rowid = Nothing
        Catch ex As Exception
            MsgBox("DataGridViewPicture_CellStateChanged1" & ex.Message)
            getfunction.createLogFile("Frmpictures_DataGridViewPicture_CellStateChanged1 :" & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' If both time pickers, formatted with a leading space, equal definetime, the window starts at
    ''' DTPfromdate formatted with dformat1 plus definetime. Otherwise it starts today at the
    ''' from-time. That time is tested in 12-hour form (hh) but written in 24-hour form (HH), so
    ''' 2:30 PM is written as " 14:30:00".
    ''' </summary>
    Private Function startingdate() As Object
        Try
            Dim newtime As String
            If Format(DTPtotime.Value, " hh:mm:ss") = definetime And Format(DTPfromtime.Value, " hh:mm:ss") = definetime Then
                newtime = Format(DTPfromdate.Value, dformat1 + definetime)
            Else
                newtime = Format(Date.Today, dformat1 + " " + Format(DTPfromtime.Value, "HH:mm:ss"))
            End If
            Return newtime
        Catch ex As Exception
            MsgBox("startingdate" & ex.Message)
            getfunction.createLogFile("Frmpictures_startingdate :" & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Mirrors startingdate, but always one day later. With both times at definetime, a to-date on
    ''' day 10 ends the window on day 11. Otherwise the window ends tomorrow at the to-time.
    ''' </summary>
    Private Function endingdate() As Object
        Try
            Dim newtime As String
            If Format(DTPfromtime.Value, " hh:mm:ss") = definetime And Format(DTPtotime.Value, " hh:mm:ss") = definetime Then
                newtime = Format(DTPtodate.Value.AddDays(1), dformat1 + definetime)
            Else
                newtime = Format(Date.Today.AddDays(1), dformat1 + " " + Format(DTPtotime.Value, "HH:mm:ss"))
            End If
            Return newtime
        Catch ex As Exception
            MsgBox("endingdate" & ex.Message)
            getfunction.createLogFile("Frmpictures_endingdate :" & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Fills the desk, source, center and status combo boxes and selects their first entry, which
    ''' is "All" for the desks, center and status lists. Only the two desk lists are cleared first.
    ''' The other lists are appended to, so each extra call adds another copy of their entries.
    ''' </summary>
    Private Function fillinfomation() As Object
        Try
            Dim ds As DataSet
            Dim ds1 As DataSet
            Dim strquery As String
            Dim i As Integer

            strquery = "Select Description,deskcode from desks order by description"

            ds = conn.getqueryresult(strquery)
            If ds.Tables(0).Rows.Count > 0 Then
                cmdadvdesk.Items.Clear()
                cmdadvdesk.Items.Add("All")
                cmddesk.Items.Clear()
                cmddesk.Items.Add("All")

                For i = 0 To ds.Tables(0).Rows.Count - 1
                    cmdadvdesk.Items.Add(ds.Tables(0).Rows(i)("Description").ToString)
                    cmddesk.Items.Add(ds.Tables(0).Rows(i)("Description").ToString)
                Next
            End If
            ' If the desks query returned no rows, "All" was never added, so this selects index 0
            ' of a list without that entry.
            cmdadvdesk.SelectedIndex = 0
            cmddesk.SelectedIndex = 0
            strquery = ""


            i = 0
            cmdadvsource.Items.Add("Centers")
            cmdadvsource.Items.Add("Agency")
            ' Because index 0 ("Centers") has just been selected, the center query below is the
            ' one that runs here.
            cmdadvsource.SelectedIndex = 0
            If cmdadvsource.SelectedIndex = 1 Then
                strquery = "Select Description,centercode from Agency order by description"
            Else
                ' The desks are at All when the form loads, so the centres of every desk are
                ' listed, each once.
                strquery = "Select distinct a.Description,a.centercode from centers a,centerstorycodes b where a.centercode=b.centercode order by a.description"
            End If

            ds1 = conn.getqueryresult(strquery)
            cmdadvcenter.Items.Add("All")
            cmdcenter.Items.Add("All")
            If ds1.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds1.Tables(0).Rows.Count - 1
                    cmdadvcenter.Items.Add(ds1.Tables(0).Rows(i)("Description").ToString)
                    cmdcenter.Items.Add(ds1.Tables(0).Rows(i)("Description").ToString)
                Next
            End If


            cmdadvcenter.SelectedIndex = 0
            ' This sets the displayed text of the simple center box instead of selecting its "All"
            ' entry.
            cmdcenter.Text = "Center"
            ds1.Dispose()
            ds1 = Nothing
            ds.Dispose()
            ds = Nothing
            strquery = ""

            i = 0
            cmdadvsorting.Items.Add("All")
            cmdadvsorting.Items.Add("Assigned")
            cmdadvsorting.Items.Add("Attached")
            cmdadvsorting.Items.Add("New")
            cmdadvsorting.Items.Add("Scanned")
            cmdadvsorting.Items.Add("Transfer In")
            cmdadvsorting.Items.Add("Transfer Out")
            ' "All" matches none of the status tests in fillpictures, so at load every row takes
            ' the CENTERSTORIES thumbnail branch.
            cmdadvsorting.SelectedIndex = 0



            ' The simple status filter gets the same seven entries in the same order as the
            ' advanced one.
            cmdsorting.Items.Add("All")
            cmdsorting.Items.Add("Assigned")
            cmdsorting.Items.Add("Attached")
            cmdsorting.Items.Add("New")
            cmdsorting.Items.Add("Scanned")
            cmdsorting.Items.Add("Transfer In")
            cmdsorting.Items.Add("Transfer Out")
            cmdsorting.SelectedIndex = 0

        Catch ex As Exception
            MsgBox("fillinfomation" & ex.Message)
            getfunction.createLogFile("Frmpictures_fillinfomation :" & ex.Message)
        End Try
    End Function
End Class
