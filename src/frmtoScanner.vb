''' <summary>
''' Shows one picture in a zoomed box and lets the user select and crop part of it, download or
''' print it, and assign it to the scanner with a caption, a column count and, optionally, an
''' edition and page. Load and resizepb read the box's Tag as "path~width~height", lay out the box
''' and caption, and fill the edition list; choosing an edition fills the page list. TSSelect arms
''' cropping, the mouse handlers grow the shared rect in box coordinates, and TSCrop maps it to
''' image pixels and saves the crop. TSScaner validates the picture, copies files, and when an
''' edition and page are both chosen calls entryStoryInfo, entryApprovedStory and
''' entryPageAssignmentDetails in that order, because the later two read the story code and the
''' version field set by the first. It then records the picture in StoryPictures and photoinfo and
''' saves a copy with the selection outline drawn on it.
''' </summary>
Public Class frmtoscanner
    Dim moveimg As Boolean
    ''' <summary>
    ''' Set by TSSelect_Click only while no selection exists; while True, a left-button drag in
    ''' PB_image_MouseMove reshapes rect, and PB_image_MouseUp clears it again.
    ''' </summary>
    Dim cropimage As Boolean
    Dim startcode As Point
    ''' <summary>
    ''' The current selection in PB_image client coordinates; an empty rectangle (compared with
    ''' Nothing) means no selection. MouseMove only changes its Width and Height, so its Left and
    ''' Top stay wherever they were before the drag.
    ''' </summary>
    Dim rect As Rectangle
    ''' <summary>
    ''' Picpath is taken from the first part of PB_image.Tag by resizepb and stays the picture's
    ''' original path even after a crop; phpath is derived from it in Load and names the log that
    ''' every photolog call writes to.
    ''' </summary>
    Dim sql, Ssql, Picpath, status, folderdate, foldername, phpath As String
    ''' <summary>
    ''' Becomes True on the first crop attempt and then stops a double-click from clearing the
    ''' selection.
    ''' </summary>
    Dim flag As Boolean
    ''' <summary>
    ''' Shared by Load, the edition handler, TSScaner, entryApprovedStory and
    ''' entryPageAssignmentDetails, each overwriting it with its own query result.
    ''' </summary>
    Dim dset As New DataSet
    ''' <summary>
    ''' Used both for the on-screen selection outline and for the outline burned into the copy that
    ''' TSScaner saves.
    ''' </summary>
    Dim gpen As New Pen(Color.Maroon, 3)
    ''' <summary>
    ''' version is set by entryStoryInfo and read afterwards by entryApprovedStory and
    ''' entryPageAssignmentDetails, so those two must run after it.
    ''' </summary>
    Dim version, cols As Integer
    Dim clsfuc As New functionclass

    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired here with AddHandler rather than with a Handles clause.
        AddHandler PB_image.MouseDown, AddressOf PB_image_MouseDown
    End Sub

    Private Sub frmtoscanner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Cleared so a double-click can drop a selection until the first crop attempt.
            flag = False
            dtfrom.Value = Now

            If Not col Is Nothing Then
                Me.BackgroundImage = col
            End If
            ' Work done before 04:00 counts toward the previous day: at 02:30 the folder name is
            ' yesterday's ddMMyy, at 04:00 or later it is today's.
            If Date.Now.Hour < 4 Then
                Me.folderdate = Date.Today.AddDays(-1)
                Me.foldername = Date.Today.AddDays(-1).ToString("ddMMyy")
            Else
                folderdate = Date.Today
                foldername = Date.Today.ToString("ddMMyy")
            End If
            ' Both the semi-processed and processed folders for that working day are created if
            ' absent, so later saves into them have a target.
            If Not IO.Directory.Exists(pathchnage(Add_ServerName(Semiprocessed_Image_Path) & filepathspretor & foldername)) Then
                IO.Directory.CreateDirectory(pathchnage(Add_ServerName(Semiprocessed_Image_Path) & filepathspretor & foldername))
            End If
            If Not IO.Directory.Exists(pathchnage(Add_ServerName(Processed_Image_path) & filepathspretor & foldername)) Then
                IO.Directory.CreateDirectory(pathchnage(Add_ServerName(Processed_Image_path) & filepathspretor & foldername))
            End If

            ' resizepb must run first because it sets Picpath from the Tag, which the next line
            ' needs.
            resizepb()
            phpath = clsfuc.Convert_Centerstories(Picpath)

            ' Lists the editions the signed-in employee has composing rights for.
            sql = "select distinct edutitle from quarkcomposingright where cperson='" & Empcode & "'"

            sql = convertquery.changequery(sql)

            dset = conn.getqueryresult(sql)
            If dset.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To dset.Tables(0).Rows.Count - 1 Step 1
                    TSCEdition.Items.Add(dset.Tables(0).Rows(i).ItemArray(0))
                Next
            Else
                TSLEdition.Visible = False
                TSLPage.Visible = False
                sepEdition2.Visible = False
                sepedition1.Visible = False
                sepPage1.Visible = False
                sepPage2.Visible = False
            End If
            dset.Clear()
            dset.Dispose()

        Catch ex As Exception
            MsgBox("frmtoscanner_Load :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_Load :" + ex.Message)
        End Try
    End Sub

    Private Sub TSPublication_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSCEdition.SelectedIndexChanged
        Try
            ' Looks up the pages of the chosen edition for the same employee; the edition text has
            ' single quotes doubled before it goes into the SQL.
            Dim editioncode As String = TSCEdition.SelectedItem
            sql = "select distinct pageno from quarkcomposingright where edutitle='" & Replace(editioncode, "'", "''") & "' and cperson='" & Empcode & "'"
            sql = convertquery.changequery(sql)
            dset = conn.getqueryresult(sql)
            ' The page list is cleared and refilled only when rows come back, so an edition with
            ' no pages leaves the previous list in place.
            If dset.Tables(0).Rows.Count > 0 Then
                TSCPagenno.Items.Clear()
                For i As Integer = 0 To dset.Tables(0).Rows.Count - 1 Step 1
                    TSCPagenno.Items.Add(dset.Tables(0).Rows(i).ItemArray(0))
                Next
            End If
        Catch ex As Exception
            MsgBox("frmtoscanner_TSPublication_SelectedIndexChanged :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_TSPublication_SelectedIndexChanged :" + ex.Message)
        End Try
    End Sub

    Private Sub resizepb()
        Try

            PB_image.Top = 150
            ' The Tag holds "path~width~height"; a Tag without three parts throws here and is
            ' reported by the Catch.
            Dim aaa As String = PB_image.Tag
            Dim pictureinfo As String() = aaa.Split("~")
            PB_image.SizeMode = PictureBoxSizeMode.Zoom
            Picpath = pictureinfo(0)

            ' The string parts are converted to numbers for the comparisons; a width of 650 gives
            ' a 650-wide box starting 250 left of the form's centre, while 900 is capped to 700
            ' starting 400 left of centre.
            If pictureinfo(1) < 700 Then
                PB_image.Left = (Me.Width / 2) - 250
                PB_image.Width = pictureinfo(1)
            Else
                PB_image.Left = (Me.Width / 2) - 400
                PB_image.Width = 700
            End If

            ' Height is capped at 400, so a 1000-pixel-high picture gets a 400-high box and Zoom
            ' mode shrinks it to fit.
            If pictureinfo(2) > 400 Then
                PB_image.Height = 400
            Else
                PB_image.Height = pictureinfo(2)
            End If
            ' The language checkbox sits directly under the box and the caption box under the
            ' checkbox, both aligned to the box's left edge and the caption as wide as the box.
            RTBCaption.Left = PB_image.Left
            chkLanguage.Left = PB_image.Left
            chkLanguage.Top = PB_image.Top + PB_image.Height
            RTBCaption.Top = chkLanguage.Top + chkLanguage.Height
            RTBCaption.Height = 150
            RTBCaption.Width = PB_image.Width

            ' The caption always starts in the regional font whatever the checkbox state;
            ' chkLanguage_CheckedChanged switches it later.
            RTBCaption.Font = New Font(regionalfont, regionalfontsize, FontStyle.Regular)


        Catch ex As Exception
            MsgBox("frmtoscanner_resizepb :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_resizepb :" + ex.Message)
        End Try
    End Sub

    Private Sub TSCrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSCrop.Click
        Dim newPicpath, commpicpath As String
        Try

            commpicpath = Picpath
            Dim ccc As Drawing.Bitmap
            ' Set before the selection check, so even a crop refused for lack of a selection stops
            ' double-click clearing.
            flag = True
            If rect = Nothing Then
                MsgBox("First select part of picture that you want to crop", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' A picture under PICTURES\LARGE is saved into SEMIPROCESSEDIMAGE instead; any other
            ' path overwrites the shown file itself.
            If InStr(1, commpicpath, "PICTURES\LARGE") > 0 Then
                newPicpath = pathchnage(Add_ServerName(commpicpath).Replace("PICTURES\LARGE", "SEMIPROCESSEDIMAGE"))
            Else
                newPicpath = pathchnage(Add_ServerName(commpicpath))
            End If
            Dim cropImage As Drawing.Image = PB_image.Image.Clone
            Dim newsize As New Drawing.Size
            Dim startpoint As New Drawing.Point
            ' The box shows the picture zoomed (resizepb): the selection, in the box's points, is
            ' scaled and shifted to the picture's pixels.
            Dim scale As Double = Math.Min(PB_image.Width / cropImage.Width, PB_image.Height / cropImage.Height)
            ' Example: a 700x400 box showing a 1400x1000 image gives scale min(0.5, 0.4) = 0.4, a
            ' drawn width of 560 and a left margin of (700 - 560) / 2 = 70; a selection at X 170,
            ' 100 wide maps to pixel X (170 - 70) / 0.4 = 250 and width 250.
            newsize.Width = rect.Width / scale
            newsize.Height = rect.Height / scale
            startpoint.X = (rect.X - (PB_image.Width - cropImage.Width * scale) / 2) / scale
            startpoint.Y = (rect.Y - (PB_image.Height - cropImage.Height * scale) / 2) / scale
            ccc = CropImageing(cropImage, newsize, startpoint)
            ' The cropped bitmap overwrites any file already at the new path, and the box then
            ' reloads from that file in the background.
            ccc.Save(newPicpath)
            PB_image.LoadAsync(newPicpath)
            ' The Tag keeps the original path but the cropped size, so resizepb below resizes the
            ' box to the crop while Picpath still names the original picture.
            PB_image.Tag = commpicpath + "~" + CStr(ccc.Width) + "~" + CStr(ccc.Height)

            ' Clearing the selection means TSSelect must be used again before another crop.
            rect = Nothing
            Dim phototxt As String = "-> Image cropped by " + EmployeeName + " at :" + Now.ToLongTimeString()
            getfunction.photolog(phpath, phototxt)
            resizepb()


        Catch ex As Exception
            MsgBox("frmtoscanner_TSCrop_Click :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_TSCrop_Click :" + ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Copies the region at StartPoint of size NewSize, in source pixels with no scaling, onto the
    ''' origin of a new 32-bit ARGB bitmap of exactly that size; any part of the region outside the
    ''' source stays transparent. On an exception it shows and logs the message and returns Nothing.
    ''' </summary>
    Private Function CropImageing(ByVal SourceImage As Drawing.Image, ByVal NewSize As Drawing.Size, ByVal StartPoint As Drawing.Point) As Drawing.Bitmap
        Try


            Dim FinalCropArea As New Drawing.Rectangle(StartPoint.X, StartPoint.Y, NewSize.Width, NewSize.Height)
            Dim NewRectangle As New Drawing.Rectangle(0, 0, NewSize.Width, NewSize.Height)

            Dim CroppedBitmap As New Drawing.Bitmap(NewSize.Width, NewSize.Height, Drawing.Imaging.PixelFormat.Format32bppArgb)

            Dim gp As Drawing.Graphics = Drawing.Graphics.FromImage(CroppedBitmap)


            gp.DrawImage(SourceImage, NewRectangle, FinalCropArea, GraphicsUnit.Pixel)

            Return CroppedBitmap

        Catch ex As Exception
            MsgBox("frmtoscanner_CropImageing :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_CropImageing :" + ex.Message)
        End Try
    End Function

    Private Sub TSSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSelect.Click
        Try
            ' Cropping is armed only when nothing is selected, so an existing selection must be
            ' cleared by double-click, crop or refresh before a new one can be drawn.
            If rect = Nothing Then
                cropimage = True
            End If
        Catch ex As Exception
            MsgBox("frmtoscanner_TSSelect_Click :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_TSSelect_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub PB_image_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_image.MouseHover
        Try
            ' A cross cursor signals that a drag will draw a selection.
            If cropimage = True Then
                PB_image.Cursor = Cursors.Cross
            Else : PB_image.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            MsgBox("frmtoscanner_PB_image_MouseHover :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_PB_image_MouseHover :" + ex.Message)
        End Try
    End Sub

    Private Sub PB_image_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_image.MouseMove
        Try
            If cropimage = True Then
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    ' The pointer is checked against the image's own pixel width and height less
                    ' 5; beyond that the selection is dropped with a message.
                    If e.Location.Y > PB_image.Image.Height - 5 Or e.Location.X > PB_image.Image.Width - 5 Then

                        MsgBox("You have croping outside the picture", MsgBoxStyle.Information)
                        rect = Nothing
                    Else

                        ' Width and height run from the fixed Left and Top to the pointer, so
                        ' dragging up or left gives negative sizes.
                        rect.Width = e.X - rect.Left
                        rect.Height = e.Y - rect.Top
                        Dim ss As New Drawing.Rectangle(rect.Left, rect.Top, e.X - rect.Left, e.Y - rect.Top)
                        ' The box is refreshed to wipe the previous outline, then the new one is
                        ' drawn straight onto its window; this outline is not kept, so any later
                        ' repaint erases it.
                        Me.Invalidate(ss)
                        PB_image.Refresh()
                        Dim graphicsObj As Drawing.Graphics
                        graphicsObj = Drawing.Graphics.FromHwnd(PB_image.Handle)
                        graphicsObj.DrawRectangle(gpen, ss)
                        graphicsObj.Dispose()

                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("frmtoscanner_PB_image_MouseMove :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_PB_image_MouseMove :" + ex.Message)
        End Try
    End Sub

    Private Sub PB_image_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_image.MouseUp
        Try

            ' Finishing a drag hides RectangleShape1, draws the final outline once and disarms
            ' cropping so later mouse moves leave rect alone.
            If cropimage = True Then
                RectangleShape1.Visible = False
                Dim graphicsObj As Drawing.Graphics
                graphicsObj = Drawing.Graphics.FromHwnd(PB_image.Handle)
                graphicsObj.DrawRectangle(gpen, rect)
                cropimage = False
            End If
        Catch ex As Exception
            MsgBox("frmtoscanner_PB_image_MouseUp :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_PB_image_MouseUp :" + ex.Message)
        End Try
    End Sub

    Private Sub TSSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSave.Click
        Try
            Dim oldImage As String = Picpath
            ' The file offered for download is the CENTERSTORIES copy of the picture, not the
            ' PICTURES\LARGE one.
            Dim newimg As String = pathchnage(Add_ServerName(Replace(oldImage, "PICTURES\LARGE", "CENTERSTORIES", 1, -1, CompareMethod.Binary)))
            Dim fi As New IO.FileInfo(newimg)
            Dim saveFilewithPath As New SaveFileDialog
            ' Only the file-name part of the built path is used as the suggested name.
            saveFilewithPath.FileName = IO.Path.GetFileName(pathchnage("\\203.0.113.10\" & newimg))
            saveFilewithPath.DefaultExt = ".jpg"
            saveFilewithPath.Filter = "Picture Document|*.jpg"
            Dim ress As DialogResult = saveFilewithPath.ShowDialog
            ' A result of 2 is DialogResult.Cancel, so nothing is copied or logged; otherwise the
            ' file is copied, overwriting any file of the chosen name.
            If ress = "2" Then
            Else
                fi.CopyTo(saveFilewithPath.FileName, True)
                Dim phototxt As String = "-> Image download by " + EmployeeName + " at :" + Now.ToLongTimeString()
                getfunction.photolog(phpath, phototxt)
            End If


        Catch ex As Exception
            MsgBox("frmtoscanner_TSSave_Click :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_TSSave_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub TSRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSRefresh.Click
        Try
            ' Re-applies the Tag layout and clears the selection, cropping state, colour, edition,
            ' page and column fields.
            Me.Refresh()
            resizepb()
            rect = Nothing
            moveimg = False
            cropimage = False
            TSColor.Text = ""
            TSCEdition.Text = Nothing
            TSCPagenno.Text = Nothing
            TSComb_col.Text = ""
        Catch ex As Exception
            MsgBox("frmtoscanner_TSRefresh_Click :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_TSRefresh_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub PB_image_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_image.MouseDoubleClick
        ' A selection can be dropped by double-click only before any crop attempt, since
        ' TSCrop_Click sets flag.
        If flag <> True Then
            If rect <> Nothing Then
                rect = Nothing
                Me.Refresh()
            End If

        End If
    End Sub

    Private Sub TSPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSPrint.Click
        Try
            Dim printdiolg As New PrintDialog()

            ' The print document is built first so the dialog can apply the user's printer
            ' settings to it.
            printdiolg.Document = PreparePrintDocument()

            If printdiolg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                printdiolg.Document.Print()
                ' The log entry is written only when the user confirms the print dialog.
                Dim phototxt As String = "-> Image print has taken by " + EmployeeName + " at :" + Now.ToLongTimeString()
                getfunction.photolog(phpath, phototxt)
            End If
        Catch ex As Exception
            MsgBox("frmtoscanner_TSPrint_Click :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_TSPrint_Click :" + ex.Message)
        End Try
    End Sub

    Private Function PreparePrintDocument() As System.Drawing.Printing.PrintDocument
        'This function (not a Sub, you must change it if necessary) create a simple print document
        Dim pd As System.Drawing.Printing.PrintDocument

        Try

            ' Each call makes a new document wired to Print_PrintPage, which prints one page.
            pd = New System.Drawing.Printing.PrintDocument()
            AddHandler pd.PrintPage, AddressOf Print_PrintPage

            PreparePrintDocument = pd
        Catch ex As Exception
            MsgBox("frmtoscanner_PreparePrintDocument :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_PreparePrintDocument :" + ex.Message)
        End Try

    End Function

    Private Sub Print_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Try

            ' Prints a copy of the shown image at the page's top-left corner at its own size,
            ' without fitting it to the page, as a single page.
            Dim image As New Drawing.Bitmap(PB_image.Image)
            e.Graphics.DrawImage(image, 0, 0)
            e.HasMorePages = False
        Catch ex As Exception
            MsgBox("frmtoscanner_Print_PrintPage :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_Print_PrintPage :" + ex.Message)
        End Try
    End Sub

    Private Sub TSScaner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSScaner.Click
        Try
            Dim fso As New Scripting.FileSystemObject
            Dim oldImage As String = Picpath
            Dim exten, prpath, predate, postdate, msg, scntp, imgcapt, storydate As String
            Dim ress As String
            Dim result() As String
            Dim dssize As DataSet
            ' Sets a 04:00-to-04:00 window for the photoinfo update: once the hour reaches
            ' definetime1 it runs from today to tomorrow, otherwise from yesterday to today.
            If Hour(Now) >= definetime1 Then
                predate = Date.Today.ToString("yyyy-MM-dd " + "04:00:00")
                postdate = Date.Today.AddDays(1).ToString("yyyy-MM-dd" + " 04:00:00")
            Else
                predate = Date.Today.AddDays(-1).ToString("yyyy-MM-dd" + " 04:00:00")
                postdate = Date.Today.ToString("yyyy-MM-dd" + " 04:00:00")
            End If
            ' The processed folder for the date picked in dtfrom gets its thumb subfolder only
            ' when the main folder is newly created here.
            If Not fso.FolderExists(pathchnage(Add_ServerName(Processed_Image_path)) & "\" & Format(dtfrom.Value, "ddMMyy")) Then
                fso.CreateFolder(pathchnage(Add_ServerName(Processed_Image_path)) & "\" & Format(dtfrom.Value, "ddMMyy"))
                fso.CreateFolder(pathchnage(Add_ServerName(Processed_Image_path)) & "\" & Format(dtfrom.Value, "ddMMyy") & "\thumb")
            End If
            Dim timecheckdate As Date
            ' Same 04:00 rule as Load: before 04:00 the working day is yesterday.
            If Hour(Now) < 4 Then
                timecheckdate = Date.Today.Date.AddDays(-1)
            Else
                timecheckdate = Date.Today.Date
            End If
            ress = MsgBox("Are you sure do you want to send this picture", MsgBoxStyle.YesNo, "Galvevo")
            ' 7 is the No answer, which cancels the assignment.
            If ress = 7 Then
                Exit Sub
            End If
            ' A StoryPictures row with the CENTERSTORIES form of this path means the picture was
            ' already sent, so nothing more is done.
            sql = " Select path from storypictures where path='" + Replace(Replace(oldImage, "PICTURES\LARGE", "CENTERSTORIES", 1, -1, CompareMethod.Binary), "'", "''") + "'"


            sql = convertquery.changequery(sql)
            dset = conn.getqueryresult(sql)
            If dset.Tables(0).Rows.Count > 0 Then
                MsgBox("Already assigned to Scanner", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If
            dset.Clear()

            ' A column count is required because the size check and the inserted rows both use it.
            If TSComb_col.Text = "" Then
                MsgBox("Select column first", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If

            ' FILESIZE holds the pixel width and height separated by "x" or "-"; only the width,
            ' the first part, is used below.
            Dim chk_imagesize = "SELECT FILESIZE,isnull(languagecode,'3') as languagecode FROM PHOTOINFO WHERE FILEPATH='" & Replace(Replace(oldImage, "PICTURES\LARGE", "CENTERSTORIES", 1, -1, CompareMethod.Binary), "'", "''") & "'"
            chk_imagesize = convertquery.changequery(chk_imagesize)
            dssize = conn.getqueryresult(chk_imagesize)
            If dssize.Tables(0).Rows.Count > 0 Then
                If InStr(dssize.Tables(0).Rows(0)("FILESIZE").ToString, "x") > 0 Then
                    result = Split(dssize.Tables(0).Rows(0)("FILESIZE").ToString, "x")
                Else
                    result = Split(dssize.Tables(0).Rows(0)("FILESIZE").ToString, "-")
                End If
            End If
            ' Pixel width over DPISIZE gives inches, rounded to a whole number by the Integer,
            ' then times 2.54 for centimetres; for example, 3000 pixels at a DPISIZE of 300 gives
            ' 10 and then 25.4.
            Dim inch_size As Integer = Convert.ToInt16(result(0)) / DPISIZE
            Dim filesize As String = inch_size * 2.54
            ' The needed width is cols times Column_width plus Gutter_width times (cols - 1); when
            ' PhotoMargen is set only the gutter term is multiplied by it. For example, 3 columns
            ' of 4 with a 0.5 gutter need 13.
            Dim Selected_imagesize As String = (TSComb_col.Text) + 0
            If PhotoMargen <> "" Then
                Selected_imagesize = TSComb_col.Text * Column_width + Gutter_width * (TSComb_col.Text - 1) * PhotoMargen
            Else
                Selected_imagesize = TSComb_col.Text * Column_width + Gutter_width * (TSComb_col.Text - 1)
            End If

            ' The picture must be strictly wider than the needed width; an equal width is refused.
            If filesize > CDbl(Selected_imagesize) Then

            Else
                MsgBox("This file size is not Sufficient for " & TSComb_col.Text & " COlS")
                Exit Sub
            End If

            If TSCEdition.Text <> "" And TSCPagenno.Text <> "" Then
                ' When the chosen date differs from the working day, the picture is also copied
                ' into that day's processed folders, the chosen day's thumb folder and a
                ' CENTERSTORIES folder for the chosen day.
                If dtfrom.Value.Date <> timecheckdate Then
                    fso.CopyFile(Replace(pathchnage(Add_ServerName(oldImage)), "\CENTERSTORIES", "\PICTURES\LARGE", 1, -1, CompareMethod.Binary), pathchnage(Add_ServerName(Processed_Image_path)) & "\" & Format(timecheckdate, "ddMMyy") & "\thumb\" & fso.GetFileName(pathchnage(Add_ServerName(oldImage))), True)
                    fso.CopyFile(Replace(pathchnage(Add_ServerName(oldImage)), "\PICTURES\LARGE", "\CENTERSTORIES", 1, -1, CompareMethod.Binary), pathchnage(Add_ServerName(Processed_Image_path)) & "\" & Format(timecheckdate, "ddMMyy") & "\" & fso.GetFileName(pathchnage(Add_ServerName(oldImage))), True)
                    fso.CopyFile(Replace(pathchnage(Add_ServerName(oldImage)), "\CENTERSTORIES", "\PICTURES\LARGE", 1, -1, CompareMethod.Binary), pathchnage(Add_ServerName(Processed_Image_path)) & "\" & Format(dtfrom.Value, "ddMMyy") & "\thumb\" & fso.GetFileName(pathchnage(Add_ServerName(oldImage))), True)

                    If Not IO.Directory.Exists(Replace(pathchnage(Add_ServerName(Processed_Image_path)), "\PROCESSEDIMAGE", "\CENTERSTORIES") & "\" & Format(dtfrom.Value, "ddMMyy")) Then
                        IO.Directory.CreateDirectory(Replace(pathchnage(Add_ServerName(Processed_Image_path)), "\PROCESSEDIMAGE", "\CENTERSTORIES") & "\" & Format(dtfrom.Value, "ddMMyy"))
                    End If
                    fso.CopyFile(Replace(pathchnage(Add_ServerName(oldImage)), "\PICTURES\LARGE", "\CENTERSTORIES", 1, -1, CompareMethod.Binary), Replace(pathchnage(Add_ServerName(Processed_Image_path)), "\PROCESSEDIMAGE", "\CENTERSTORIES") & "\" & Format(dtfrom.Value, "ddMMyy") & "\" & fso.GetFileName(pathchnage(Add_ServerName(oldImage))), True)
                End If

                ' Before 04:00 the story is dated one day after the date picked in dtfrom.
                If Hour(Now) < 4 Then
                    storydate = dtfrom.Value.Date.AddDays(1)
                Else
                    storydate = dtfrom.Value
                End If
                ' entryStoryInfo must run first: it returns the story code and sets version, both
                ' of which the next two calls use.
                prpath = entryStoryInfo(storydate)
                entryApprovedStory(prpath, storydate)
                entryPageAssignmentDetails(prpath)
            Else

                ' With only one of edition and page chosen the assignment stops; with neither it
                ' continues as an unassigned picture with prpath empty.
                If TSCPagenno.Text <> "" And TSCEdition.Text = "" Then
                    MsgBox("For page assignment select a Edition first", MsgBoxStyle.Information, "Galvevo")
                    Exit Sub
                ElseIf TSCPagenno.Text = "" And TSCEdition.Text <> "" Then
                    MsgBox("For page assignment select a page no first", MsgBoxStyle.Information, "Galvevo")
                    Exit Sub
                End If
            End If

            ' Only "no" marks the picture as black and white; any other text, including empty,
            ' means colour.
            If LCase(TSColor.Text) = "yes" Then
                scntp = 1
            ElseIf LCase(TSColor.Text) = "no" Then
                scntp = 0
            Else
                scntp = 1
            End If

            exten = System.IO.Path.GetExtension(oldImage)
            ' With no story code the row has no page or processed path; otherwise it carries the
            ' story code, the PROCESSEDIMAGE path, "edition-page" as urgency and scan set to 2.
            If prpath = "" Then
                msg = "-> Image assigned by " + EmployeeName + " at :" + Now.ToLongTimeString()
                sql = "insert into StoryPictures(MergePicture,path,no,version,storycode,SemiImagePath,DATE_CREATED,Col,DeskCode,IsColor,ImageCaption,caption) values ('N'," _
                    + "'" + Replace(Replace(oldImage, "PICTURES\LARGE", "CENTERSTORIES", 1, -1, CompareMethod.Binary), "'", "''") + "'," _
                    + "0,0,''," _
                    + "'" + Replace(oldImage.Replace("CENTERSTORIES", "SEMIPROCESSEDIMAGE").Replace("PICTURES\LARGE", "SEMIPROCESSEDIMAGE").Replace(exten, ".jpg"), "'", "''") + "','" + Format(Now, ("HH:mm:ss")) + "','" + TSComb_col.Text + "','" + deskcod + " ','" + scntp + "'," + "N'" + Replace(Trim(RTBCaption.Text), "'", "''") + "','" + Replace(Trim(RTBCaption.Text), "'", "''") + "')"

            Else
                msg = "-> Image assigned to page no :" + Trim(TSCPagenno.Text) + " by" + EmployeeName + " at :" + Now.ToLongTimeString()
                sql = "insert into StoryPictures(storycode,MergePicture,path,no,version,processimagepath,SemiImagePath,DATE_CREATED,Col,DeskCode,IsColor,ImageCaption,caption,urgency,scan) values ('" + prpath + "','N'," _
                    + "'" + Replace(Replace(oldImage, "PICTURES\LARGE", "CENTERSTORIES", 1, -1, CompareMethod.Binary), "'", "''") + "'," _
                    + "0,0,'" + Replace(Replace(oldImage, "PICTURES\LARGE", "PROCESSEDIMAGE", 1, -1, CompareMethod.Binary), "'", "''") + "','" + Replace(oldImage.Replace("CENTERSTORIES", "SEMIPROCESSEDIMAGE").Replace("PICTURES\LARGE", "SEMIPROCESSEDIMAGE").Replace(exten, ".jpg"), "'", "''") + "','" + Format(Now, ("HH:mm:ss")) + "','" + TSComb_col.Text + "','" + deskcod + " ','" + scntp + "'," + "N'" + Replace(Trim(RTBCaption.Text), "'", "''") + "',N'" + Replace(Trim(RTBCaption.Text), "'", "''") + "','" + Replace(TSCEdition.Text, "'", "''") + "-" + Replace(TSCPagenno.Text, "'", "''") + "','2')"

            End If

            conn.executenonquery1(sql)
            getfunction.photolog(phpath, msg)
            ' Marks the photo as sent only for photoinfo rows dated inside the 04:00 window
            ' computed above.
            sql = "update photoinfo set TOSCANNER='1',employeecode='" & Empcode & "',urgency='" & Replace(TSCEdition.Text, "'", "''") & "-" & Replace(TSCPagenno.Text, "'", "''") & "' where filepath='" & Replace(Replace(oldImage, "PICTURES\LARGE", "CENTERSTORIES", 1, -1, CompareMethod.Binary), "'", "''") & "' and photodate>='" & predate & "' and photodate<'" & postdate & "'"
            conn.executenonquery1(sql)
            ' The semi-processed copy is always a .jpg with the same folder and file name, and any
            ' existing one is deleted before it is written again.
            Dim picpathscan As String = pathchnage(Replace(oldImage, "PICTURES\LARGE", "SEMIPROCESSEDIMAGE", 1, -1, CompareMethod.Binary).Replace("CENTERSTORIES", "SEMIPROCESSEDIMAGE").Replace(exten, ".jpg"))
            If IO.File.Exists(Add_ServerName(picpathscan)) Then
                IO.File.Delete(Add_ServerName(picpathscan))
            End If
            Dim TempImage As Drawing.Image = PB_image.Image.Clone
            Dim QImageSize As New System.Drawing.Size
            QImageSize.Width = PB_image.Image.Width
            QImageSize.Height = PB_image.Image.Height
            ' The copy keeps the image's own pixel size, while rect is in box coordinates, so the
            ' outline is drawn at the box position on the full-size image.
            Dim copyimage As New System.Drawing.Bitmap(TempImage, QImageSize)
            Dim gu As System.Drawing.Graphics
            gu = System.Drawing.Graphics.FromImage(copyimage)
            gu.DrawRectangle(gpen, rect)
            gu.Save()
            gu.Dispose()
            copyimage.Save(CStr(Add_ServerName(picpathscan)))
            ' The last path segment is the file name and the one before it the folder holding it.
            Dim arrStrN() As Object = oldImage.Split("\")
            ' The thumb folder is the PROCESSEDIMAGE form of the path without the file name and
            ' with "\thumb" after the parent folder: "...\PICTURES\LARGE\D1\a.tif" gives
            ' "...\PROCESSEDIMAGE\D1\thumb"; every occurrence of the folder name is replaced.
            If Not IO.Directory.Exists(pathchnage(Add_ServerName(Replace(oldImage, "PICTURES\LARGE", "PROCESSEDIMAGE", 1, -1, CompareMethod.Binary).Replace("CENTERSTORIES", "PROCESSEDIMAGE").Replace("\" & arrStrN(UBound(arrStrN)), "").Replace(arrStrN(UBound(arrStrN) - 1), arrStrN(UBound(arrStrN) - 1) & "\" & "thumb")))) Then
                IO.Directory.CreateDirectory(pathchnage(Add_ServerName(Replace(oldImage, "PICTURES\LARGE", "PROCESSEDIMAGE", 1, -1, CompareMethod.Binary).Replace("CENTERSTORIES", "PROCESSEDIMAGE").Replace("\" & arrStrN(UBound(arrStrN)), "").Replace(arrStrN(UBound(arrStrN) - 1), arrStrN(UBound(arrStrN) - 1) & "\" & "thumb"))))
            End If
            ' The outlined copy is saved into the thumb folder only when the picture went to a
            ' page.
            If prpath <> "" Then
                Dim pathnameP = Replace(oldImage, "PICTURES\LARGE", "PROCESSEDIMAGE", 1, -1, CompareMethod.Binary).Replace(exten, ".jpg").Replace("CENTERSTORIES", "PROCESSEDIMAGE").Replace(arrStrN(UBound(arrStrN) - 1), arrStrN(UBound(arrStrN) - 1) & "\" & "thumb")
                copyimage.Save(CStr(pathchnage(Add_ServerName(pathnameP))))

            End If
            MsgBox("Picture assigned sucessfully", MsgBoxStyle.Information, "Galvevo")
            ' The form closes only after every step above succeeded; an exception leaves it open
            ' with the message shown.
            Me.Close()

        Catch ex As Exception
            MsgBox("frmtoscanner_TSScaner_Click :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_TSScaner_Click :" + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reuses the story code of an existing StoryPictures row for this picture and bumps version by
    ''' one; otherwise it takes the centre's StoryCount plus one, builds
    ''' "C-centre-publication-employee-count-second" from it, stores the new count back and starts
    ''' at version 1. Returns the story code, or Nothing if any step throws.
    ''' </summary>
    Private Function entryStoryInfo(ByVal st_dt As String) As String
        Try
            Dim symbol As Double
            Dim storycode As String
            Dim newstory As String
            Dim getcode As New DataSet
            Dim kword() As String
            Dim exkword As String
            sql = "select storycode,version from storypictures where path='" & Replace(Replace(Picpath, "PICTURES\LARGE", "CENTERSTORIES", 1, -1, CompareMethod.Binary), "'", "''") & "'"

            sql = convertquery.changequery(sql)
            getcode = conn.getqueryresult(sql)

            If getcode.Tables(0).Rows.Count > 0 Then
                storycode = getcode.Tables(0).Rows(0)("storycode").ToString()
                version = getcode.Tables(0).Rows(0)("version").ToString()
                version += 1
            Else
                getcode.Clear()

                sql = "Select StoryCount from Centers where CenterCode=" + usercentercode
                getcode = conn.getqueryresult(sql)

                If getcode.Tables(0).Rows.Count > 0 Then
                    ' For example, a StoryCount of 41 gives 42, which goes into both the new code
                    ' and the centre's counter.
                    symbol = getcode.Tables(0).Rows(0)("StoryCount")
                    symbol += 1
                End If
                getcode.Clear()
                storycode = "C" & "-" & usercentercode & "-" & publicationcode & "-" & Empcode & "-" & symbol & "-" & Now.Second
                Ssql = "update centers set storycount='" & symbol & "' where centercode='" & usercentercode & "'"
                conn.executenonquery1(Ssql)
                version = 1
            End If
            getcode.Dispose()

            ' The keyword count passed on is the number of space-separated words in the trimmed
            ' caption.
            kword = Split(Trim(RTBCaption.Text), " ")
            exkword = ""
            newstory = ""

            newstory = Savestyfile(storycode, Empcode, RTBCaption.Text, RTBCaption.Text, 1, TSComb_col.Text, Empcode, kword.Length, RTBCaption.TextLength, Date.Today.ToString("yyyy/MM/dd"), "CENTER", "", "0", "0")

            ' The generated story text has its quotes doubled before being placed in the insert.
            newstory = Replace(newstory, "'", "''")
            sql = "Insert into StoryInfo(StoryCode,Version,Heading,Comments,source,Status,AUTHOR,OWNER,Priority,sourcecode,styfile,NewStory,FilePath,Assigned,STORY,LanguageCode,DeskCode,textfile,COLS,tdate,Publicationcode,centercode,storydate) values(" & _
                  "'" + storycode + "','" + CStr(version) + "',N'" + Replace(Trim(RTBCaption.Text), "'", "''") + "', 'PICTURE ONLY','Center','Approved'," & _
                  "'" + Empcode + "','" + Empcode + "','','" & usercentercode & "',N'" + newstory + "','Y','','Y',N'" + Replace(Trim(RTBCaption.Text), "'", "''") + "','3','" & userdeskcode & "','A','" + TSComb_col.Text + "','" + Date.Today.ToString("yyyy-MM-dd") + "','" & publicationcode & "','" & usercentercode & "','" + Convert.ToDateTime(st_dt).ToString(dformat) + "')"
            conn.executenonquery1(sql)
            Return storycode
        Catch ex As Exception
            MsgBox("frmtoscanner_entryStoryInfo :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_entryStoryInfo :" + ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Deletes any ApprovedStory row for this story code before inserting one, so only the latest
    ''' version stays; it relies on the version field set by entryStoryInfo.
    ''' </summary>
    Private Function entryApprovedStory(ByVal storycode As String, ByVal st_dt As String)

        Try
            SubmitionDate = Date.Today.ToString("yyyy/MM/dd")
            Ssql = "select * from approvedstory where Storycode='" & storycode & "'"
            dset = conn.getqueryresult(Ssql)
            If dset.Tables(0).Rows.Count > 0 Then
                sql = "delete from approvedstory where Storycode='" & storycode & "'"
                conn.executenonquery1(sql)
            End If
            dset.Dispose()
            sql = "Insert into ApprovedStory(Author,FileName,Heading,TDate,AssignedBy,StoryCode,Version,DeskCode,publicationcode) values('" & _
                   Empcode + "','" + Replace(System.IO.Path.GetFileName(pathchnage(Replace(Picpath, "PICTURES\LARGE", "CENTERSTORIES", 1, -1, CompareMethod.Binary))), "'", "''") + "',N'" + Replace(Trim(RTBCaption.Text), "'", "''") + "','" & Convert.ToDateTime(st_dt).ToString(dformat) & "','" + Trim(Empcode) + "','" + Trim(storycode) + "','" + CStr(version) + "','" + deskcod + "','" & publicationcode & "')"
            sql = convertquery.changequery(sql)
            conn.executenonquery1(sql)

        Catch ex As Exception
            MsgBox("frmtoscanner_entryApprovedStory :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_entryApprovedStory :" + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Finds the edition code whose description matches the chosen edition, leaving 0 when none
    ''' matches, and records the page assignment with the current version; a non-numeric page number
    ''' throws on parsing and is reported by the Catch.
    ''' </summary>
    Private Function entryPageAssignmentDetails(ByVal storycode As String)
        Try
            Dim EditionCode As Integer
            sql = " select editioncode from editions where description='" & Replace(TSCEdition.Text, "'", "''") & "'"
            dset = conn.getqueryresult(sql)
            If dset.Tables(0).Rows.Count > 0 Then
                EditionCode = Integer.Parse(dset.Tables(0).Rows(0)(0).ToString)
            End If
            dset.Dispose()
            insquark(storycode, version, EditionCode, "Low", Integer.Parse(TSCPagenno.Text), "", "")

        Catch ex As Exception
            MsgBox("frmtoscanner_entryPageAssignmentDetails :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_entryPageAssignmentDetails :" + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Unchecked switches the caption to the English font, checked back to the regional font used
    ''' at load.
    ''' </summary>
    Private Sub chkLanguage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLanguage.CheckedChanged
        If chkLanguage.Checked <> True Then
            RTBCaption.Font = New Font(englishfont, englishfontsize, FontStyle.Regular)
        Else
            RTBCaption.Font = New Font(regionalfont, regionalfontsize, FontStyle.Regular)
        End If
    End Sub

End Class
