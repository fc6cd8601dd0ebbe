''' <summary>
''' Lets the user add caption and credit details to a batch of selected JPEG or TIFF files and
''' upload them one at a time. On load it creates the dated folders under the main, large, thumb and
''' small paths. It skips files already recorded or with other extensions, and gives each remaining
''' file one pictureinfiostr slot, filled by getfileinfo from the text output of identify -verbose.
''' The field ad points at the slot on screen, and prev, next and save move it past slots whose
''' checked flag is 1. Saving copies the file to the server folder, makes a large copy and a
''' thumbnail with convert, inserts a photoinfo row and marks the slot done. The form closes once no
''' unchecked slot remains.
''' </summary>
Public Class frmpicinfo
    ''' <summary>
    ''' Index into pictureinfiostr of the photo on screen. Load sets it to 1 because slot 0 is only
    ''' a placeholder and is never filled.
    ''' </summary>
    Dim ad As Integer
    ''' <summary>
    ''' Language code written to the languagecode column on save. cmbLanguage_SelectedIndexChanged
    ''' sets it, and it stays empty if the selected description matches no language row.
    ''' </summary>
    Dim lang As String = ""

    ''' <summary>
    ''' One entry per accepted file. FILESIZE holds the Geometry dimensions as "WIDTHxHEIGHT" text,
    ''' not a byte count, and Btnsave splits it on "x" to size the resized copies. checked is set to
    ''' 1 once the photo is saved or refused for a reason that should not come up again, and
    ''' navigation skips such entries.
    ''' </summary>
    Structure pictureinfio

        Dim path As String
        Dim serverpath As String
        Dim CAPTION_WRITER As String
        Dim caption As String
        Dim FILESIZE As String
        Dim PHOTOGRAPHER As String
        Dim COUNTRY_NAME As String
        Dim City As String
        Dim BYLINE_TITLE As String
        Dim Byline As String
        Dim checked As Integer
        Dim Colorspace As String
        Dim resolutionx As Integer
        Dim resolutiony As Integer

        Dim Image_Type As String

    End Structure

    ''' <summary>
    ''' Grown by the Load handler with ReDim Preserve. Index 0 comes from ReDim pictureinfiostr(0)
    ''' and stays empty, so real entries run from 1 to UBound.
    ''' </summary>
    Public pictureinfiostr() As pictureinfio

    ''' <summary>
    ''' Parallel arrays read by btnsaveall_Click with the same index i as filenm. Each must have at
    ''' least as many elements as filenm.
    ''' </summary>
    Dim caption() As String
    Dim filesize() As String
    Dim capwri() As String
    Dim photog() As String
    Dim pcity() As String
    Dim pcountry() As String

    Dim Image_Type() As String
    ''' <summary>
    ''' Shared by Load, Btnsave and btnsaveall. Each builds its own statement here just before
    ''' running it.
    ''' </summary>
    Dim sql As String
    ''' <summary>
    ''' Scratch result for the duplicate lookups. Each lookup replaces it.
    ''' </summary>
    Dim Dss1 As New DataSet
    Dim count As Integer
    ''' <summary>
    ''' Both are set in Load from the working day, which starts at 04:00. foldername is the ddMMyy
    ''' folder used under every storage path and inside the stored photoinfo filepath.
    ''' </summary>
    Dim folderdate As String
    Dim foldername As String
    Dim filename As String


    ''' <summary>
    ''' Runs the cd command on Linux and both convert calls in Btnsave.
    ''' </summary>
    Dim gim As New CallProcess.ProcessStart
    ''' <summary>
    ''' Runs identify on FileName and copies selected fields from its text into
    ''' pictureinfiostr(photoinfo), so photoinfo must already be a valid index. Each field is found
    ''' by its label and cut at the next CRLF after it, and only the text after the first colon is
    ''' kept. Values therefore keep their leading space: "City[2,90]: X" gives " X". Only Geometry
    ''' is trimmed.
    ''' </summary>
    Public Sub getfileinfo(ByVal FileName, ByVal photoinfo)
        ' Any runtime error jumps to label a, which clears the error and returns. Fields parsed
        ' before the failure stay set, and the rest keep their earlier values.
        On Error GoTo a

        ' cytrixexe is emptied first, so the two files deleted from the startup folder are exactly
        ' fileinfo.txt and abc.bat.
        cytrixexe = ""
        If Dir(Application.StartupPath & filepathspretor & cytrixexe & "fileinfo.txt", FileAttribute.Normal) <> "" Then
            Kill(Application.StartupPath & filepathspretor & cytrixexe & "fileinfo.txt")
        End If

        If Dir(Application.StartupPath & filepathspretor & "abc" & cytrixexe & ".bat", FileAttribute.Normal) <> "" Then
            Kill(Application.StartupPath & filepathspretor & "abc" & cytrixexe & ".bat")
        End If
        Dim mystr As String = ""
        Dim imageinfo1 As String = ""
        cytrixexe = ""

        ' On Linux, identify is found through the search path and backslashes in the image path
        ' are escaped. Elsewhere the identify program in the application folder is used.
        If OpratingSystem = "Linux" Then
            gim.RunProcess("cd", Application.StartupPath)
            imageinfo1 = ""
            imageinfo1 = runidentify("identify", CStr(FileName), True)
            ' Turning every CRLF into LF first stops lines that already end in CRLF from getting a
            ' doubled CR, so each field search below can end at vbCrLf.
            mystr = imageinfo1.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf) ' identify on Linux ends its lines with LF only

        Else

            mystr = runidentify(Application.StartupPath & "\identify", CStr(FileName), False)
        End If
        ' Empty output, from a failed or timed-out run, leaves the entry untouched. FILESIZE then
        ' stays empty and Btnsave refuses the file.
        If mystr <> "" Then
            Dim loc As Integer
            Dim loc1 As Integer
            ' Example: "Geometry: 3000x2000+0+0" becomes " 3000x2000+0+0" after the colon, is cut
            ' before the first "+" and trimmed, and "3000x2000" is stored in FILESIZE.
            If InStr(mystr, "Geometry:") > 0 Then
                Dim caption1 As String
                loc = InStr(mystr, "Geometry:")
                ' InStr with a start position finds the first CRLF at or after the label, and
                ' lowercasing does not shift positions. If the label sits on a last line with no
                ' CRLF, loc1 is 0 and the field is skipped.
                loc1 = InStr(loc, LCase(mystr), vbCrLf)
                If loc > 0 And loc1 > 0 Then
                    caption1 = Mid((mystr), loc, (loc1 - loc))
                    If InStr(caption1, ":") > 0 Then
                        caption1 = RightVB(caption1, (Len(caption1) - InStr(caption1, ":")))
                    End If
                    If InStr(caption1, "+") > 0 Then
                        caption1 = Trim(LeftVB(caption1, (InStr(caption1, "+") - 1)))
                    End If
                    pictureinfiostr(photoinfo).FILESIZE = caption1

                End If
            End If
            ' Example: " 300x300" splits into "300" and "300". A part that is not numeric leaves
            ' that coordinate at its current value, 0 for a new entry.
            If InStr(mystr, "Resolution:") > 0 Then
                Dim caption1 As String
                loc = InStr(mystr, "Resolution:")
                loc1 = InStr(loc, LCase(mystr), vbCrLf)
                If loc > 0 And loc1 > 0 Then
                    caption1 = Mid((mystr), loc, (loc1 - loc))
                    If InStr(caption1, ":") > 0 Then
                        caption1 = RightVB(caption1, (Len(caption1) - InStr(caption1, ":")))
                    End If
                    If InStr(caption1, "x") > 0 Then
                        Dim arrcap1() As String
                        arrcap1 = Split(caption1, "x")
                        If IsNumeric(Trim(arrcap1(0))) Then
                            pictureinfiostr(photoinfo).resolutionx = Trim(arrcap1(0))
                        End If
                        If IsNumeric(Trim(arrcap1(1))) Then
                            pictureinfiostr(photoinfo).resolutiony = Trim(arrcap1(1))
                        End If
                    End If

                End If
            End If

            ' This label has no bracket, so it matches the first "Caption Writer" anywhere in the
            ' output.
            If InStr(mystr, "Caption Writer") > 0 Then
                Dim caption1 As String
                loc = InStr(mystr, "Caption Writer")
                loc1 = InStr(loc, LCase(mystr), vbCrLf)
                If loc > 0 And loc1 > 0 Then
                    caption1 = Mid((mystr), loc, (loc1 - loc))
                    If InStr(caption1, ":") > 0 Then
                        caption1 = RightVB(caption1, (Len(caption1) - InStr(caption1, ":")))
                    End If
                    pictureinfiostr(photoinfo).CAPTION_WRITER = caption1
                End If
            End If
            ' The bracket makes this search miss "Caption Writer", so the two caption fields stay
            ' apart.
            If InStr(mystr, "Caption[") > 0 Then
                Dim caption1 As String
                loc = InStr(mystr, "Caption[")
                loc1 = InStr(loc, LCase(mystr), vbCrLf)
                If loc > 0 And loc1 > 0 Then
                    caption1 = Mid((mystr), loc, (loc1 - loc))
                    If InStr(caption1, ":") > 0 Then
                        caption1 = RightVB(caption1, (Len(caption1) - InStr(caption1, ":")))
                    End If
                    pictureinfiostr(photoinfo).caption = caption1
                End If
            End If
            If InStr(mystr, "Src[") > 0 Then
                Dim caption1 As String
                loc = InStr(mystr, "Src[")
                loc1 = InStr(loc, LCase(mystr), vbCrLf)
                If loc > 0 And loc1 > 0 Then
                    caption1 = Mid((mystr), loc, (loc1 - loc))
                    If InStr(caption1, ":") > 0 Then
                        caption1 = RightVB(caption1, (Len(caption1) - InStr(caption1, ":")))

                    End If

                End If
            End If

            If InStr(mystr, "Country[") > 0 Then
                Dim caption1 As String
                loc = InStr(mystr, "Country[")
                loc1 = InStr(loc, LCase(mystr), vbCrLf)
                If loc > 0 And loc1 > 0 Then
                    caption1 = Mid((mystr), loc, (loc1 - loc))
                    If InStr(caption1, ":") > 0 Then
                        caption1 = RightVB(caption1, (Len(caption1) - InStr(caption1, ":")))
                    End If

                    pictureinfiostr(photoinfo).COUNTRY_NAME = caption1
                End If
            End If

            If InStr(mystr, "City[") > 0 Then
                Dim caption1 As String
                loc = InStr(mystr, "City[")
                loc1 = InStr(loc, LCase(mystr), vbCrLf)
                If loc > 0 And loc1 > 0 Then
                    caption1 = Mid((mystr), loc, (loc1 - loc))
                    If InStr(caption1, ":") > 0 Then
                        caption1 = RightVB(caption1, (Len(caption1) - InStr(caption1, ":")))
                    End If
                    pictureinfiostr(photoinfo).City = caption1
                End If
            End If


            ' "Byline[" below needs the bracket right after Byline, so it never matches this title
            ' line, and each field keeps its own value.
            If InStr(mystr, "Byline Title[") > 0 Then
                Dim caption1 As String
                loc = InStr(mystr, "Byline Title[")
                loc1 = InStr(loc, LCase(mystr), vbCrLf)
                If loc > 0 And loc1 > 0 Then
                    caption1 = Mid((mystr), loc, (loc1 - loc))
                    If InStr(caption1, ":") > 0 Then
                        caption1 = RightVB(caption1, (Len(caption1) - InStr(caption1, ":")))
                    End If
                    pictureinfiostr(photoinfo).BYLINE_TITLE = caption1
                End If
            End If
            If InStr(mystr, "Byline[") > 0 Then
                Dim caption1 As String
                loc = InStr(mystr, "Byline[")
                loc1 = InStr(loc, LCase(mystr), vbCrLf)
                If loc > 0 And loc1 > 0 Then
                    caption1 = Mid((mystr), loc, (loc1 - loc))
                    If InStr(caption1, ":") > 0 Then
                        caption1 = RightVB(caption1, (Len(caption1) - InStr(caption1, ":")))
                    End If
                    pictureinfiostr(photoinfo).Byline = caption1
                End If
            End If


            If InStr(mystr, "Created Date[") > 0 Then
                Dim caption1 As String
                loc = InStr(mystr, "Created Date[")
                loc1 = InStr(loc, LCase(mystr), vbCrLf)
                If loc > 0 And loc1 > 0 Then
                    caption1 = Mid((mystr), loc, (loc1 - loc))
                    If InStr(caption1, ":") > 0 Then
                        caption1 = RightVB(caption1, (Len(caption1) - InStr(caption1, ":")))
                    End If

                End If
            End If
            If InStr(mystr, "Colorspace:") > 0 Then
                Dim caption1 As String
                loc = InStr(mystr, "Colorspace:")
                loc1 = InStr(loc, LCase(mystr), vbCrLf)
                If loc > 0 And loc1 > 0 Then
                    caption1 = Mid((mystr), loc, (loc1 - loc))
                    If InStr(caption1, ":") > 0 Then
                        caption1 = RightVB(caption1, (Len(caption1) - InStr(caption1, ":")))
                    End If
                    pictureinfiostr(photoinfo).Colorspace = caption1
                End If
            End If

            ' Image_Type gets identify's format text, and Btnsave rejects the file when that text
            ' contains bmp or png in any case.
            If InStr(mystr, "Format:") > 0 Then
                Dim caption1 As Object
                loc = InStr(mystr, "Format:")
                loc1 = InStr(loc, LCase(mystr), vbCrLf)
                If loc > 0 And loc1 > 0 Then
                    caption1 = Mid((mystr), loc, (loc1 - loc))
                    If InStr(caption1, ":") > 0 Then
                        caption1 = RightVB(caption1, (Len(caption1) - InStr(caption1, ":")))
                    End If
                    pictureinfiostr(photoinfo).Image_Type = caption1
                End If
            End If
        End If
        Exit Sub

' Reached from any error in the method. It clears the error so the caller carries on as if the
' parse had finished.
a:
        Err.Number = 0
    End Sub
    ''' <summary>
    ''' Starts exePath with "-verbose" and the quoted image path, and returns its standard output,
    ''' or "" if the run takes longer than 30 seconds.
    ''' </summary>
    Private Function runidentify(ByVal exePath As String, ByVal imagePath As String, ByVal escapeBackslash As Boolean) As String
        Dim quoted As String = imagePath
        If escapeBackslash Then
            quoted = quoted.Replace("\", "\\")
        End If
        ' Embedded double quotes get a backslash so the whole path stays one quoted argument.
        quoted = quoted.Replace("""", "\""")
        Dim psi As New System.Diagnostics.ProcessStartInfo(exePath, "-verbose """ & quoted & """")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.CreateNoWindow = True
        psi.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden
        Using p As System.Diagnostics.Process = System.Diagnostics.Process.Start(psi)
            ' The read starts before the wait so that a full output pipe cannot stall identify
            ' while this method is still waiting for it to exit.
            Dim readTask As System.Threading.Tasks.Task(Of String) = p.StandardOutput.ReadToEndAsync()
            If p.WaitForExit(30000) Then
                Return readTask.Result
            End If
            ' Kill throws InvalidOperationException when the process has already exited after the
            ' timeout. That case is ignored and "" is still returned.
            Try
                p.Kill()
                p.WaitForExit()
            Catch ex As InvalidOperationException
            End Try
            Return ""
        End Using
    End Function
    ''' <summary>
    ''' Prepares today's server folders and both combos, then builds pictureinfiostr from filenm and
    ''' shows the first accepted photo. Any exception is shown and logged, and the form stays open.
    ''' </summary>
    Private Sub frmpicinfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If col IsNot Nothing Then
                Me.BackgroundImage = col
            End If
            Dim dis As Integer

            ad = 1
            Dim d As Date = Date.Now
            ' Before 04:00 the previous day's folder is used. At 02:30 foldername comes from
            ' yesterday, and at 04:00 it comes from today.
            If d.Hour < 4 Then


                ' folderdate is a String, so the Date is stored as text.
                folderdate = Date.Today.AddDays(-1)
                foldername = Date.Today.AddDays(-1).ToString("ddMMyy")
            Else
                folderdate = Date.Today
                foldername = Date.Today.ToString("ddMMyy")
            End If
            ' Each of the four paths gets today's folder if it is missing. Btnsave later copies
            ' into MAIN_PATH and writes resized files into Large_Path and Thumb_path.
            If System.IO.Directory.Exists(pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & foldername)) = False Then
                System.IO.Directory.CreateDirectory(pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & foldername))
            End If


            If System.IO.Directory.Exists(pathchnage(Add_ServerName(Large_Path) & filepathspretor & foldername)) = False Then
                System.IO.Directory.CreateDirectory(pathchnage(Add_ServerName(Large_Path) & filepathspretor & foldername))
            End If
            If System.IO.Directory.Exists(pathchnage(Add_ServerName(Thumb_path) & filepathspretor & foldername)) = False Then
                System.IO.Directory.CreateDirectory(pathchnage(Add_ServerName(Thumb_path) & filepathspretor & foldername))
            End If
            If System.IO.Directory.Exists(pathchnage(Add_ServerName(small_path) & filepathspretor & foldername)) = False Then
                System.IO.Directory.CreateDirectory(pathchnage(Add_ServerName(small_path) & filepathspretor & foldername))
            End If

            ' filllanguage sets SelectedIndex to 0, which fires the language handler. That sets
            ' lang and the caption font before any save.
            fillCategory_Pic()
            filllanguage()
            dis = filenm.Length
            ' Resets the list to the single placeholder slot, so a reload starts fresh.
            ReDim pictureinfiostr(0)
            Dim filepath As String = ""
            Dim fname As String = ""
            For i = 0 To UBound(filenm)
                fname = IO.Path.GetFileName(filenm(i))
                ' This is built with "\" and uppercased below so it matches the filepath text that
                ' Btnsave inserts, for example Main_Path\ddMMyy\A.JPG.
                filepath = Main_Path & "\" & foldername & "\" & fname
                sql = "select * from photoinfo where filepath ='" & Replace(filepath.ToUpper, "'", "''") & "'"
                Dss1 = conn.getqueryresult(sql)
                ' A file already in photoinfo, or one without a .jpg, .jpeg, .tif or .tiff
                ' extension in any case, gets a message and no slot.
                If Dss1.Tables(0).Rows.Count > 0 Then
                    MsgBox("Photo already exists " + filenm(i), MsgBoxStyle.Exclamation, "Galvevo")
                    Continue For
                End If
                If IO.Path.GetExtension(filenm(i)).ToLower = ".jpg" Or IO.Path.GetExtension(filenm(i)).ToLower = ".jpeg" Or IO.Path.GetExtension(filenm(i)).ToLower = ".tif" Or IO.Path.GetExtension(filenm(i)).ToLower = ".tiff" Then

                Else
                    MsgBox("Not a valid extension " + filenm(i), MsgBoxStyle.Exclamation, "Galvevo")
                    Continue For
                End If
                Dss1.Clear()

                ' Adds one slot, and the new slot's index is UBound.
                ReDim Preserve pictureinfiostr(UBound(pictureinfiostr) + 1)
                filename = IO.Path.GetFileName(filenm(i))
                pictureinfiostr(UBound(pictureinfiostr)).path = filenm(i)
                ' The uppercased bare file name, for example "a.jpg" becomes "A.JPG". It is the
                ' name given to the file on the server and in photoinfo.
                pictureinfiostr(UBound(pictureinfiostr)).serverpath = filename.ToUpper

                getfileinfo(filenm(i), UBound(pictureinfiostr))


            Next
            ' If no file was accepted, only the placeholder slot exists and the form closes.
            If UBound(pictureinfiostr) < 1 Then
                Me.Close()
                Exit Sub
            End If
            ' Shows slot 1, which matches ad = 1 set earlier.
            TxtCap.Text = pictureinfiostr(1).caption
            Txtcapwrt.Text = pictureinfiostr(1).CAPTION_WRITER
            Txtcity.Text = pictureinfiostr(1).City
            Txtcountry.Text = pictureinfiostr(1).COUNTRY_NAME
            txtbyline.Text = pictureinfiostr(1).Byline
            txtbylinetitle.Text = pictureinfiostr(1).BYLINE_TITLE
            txtFILESIZE.Text = pictureinfiostr(1).FILESIZE

            loadpic(pictureinfiostr(1).path)
            Labfilename.Text = IO.Path.GetFileName(pictureinfiostr(1).path)
            count = 0
        Catch ex As Exception
            MsgBox("frmpicinfo_Load" + ex.Message)
            getfunction.createLogFile("frmpicinfo_Load :" + ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' LoadAsync returns at once. Errors from reading the image itself come back through the
    ''' PictureBox's LoadCompleted event, not through this Catch.
    ''' </summary>
    Private Sub loadpic(ByVal path As String)
        Try
            PictureBox1.LoadAsync(path)
        Catch ex As Exception
            MsgBox("loadpic" + ex.Message)
            getfunction.createLogFile("frmpicinfo_loadpic :" + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lists category descriptions in alphabetical order. The chosen text is saved directly into
    ''' the CATEGORY column.
    ''' </summary>
    Private Function fillCategory_Pic()
        Dim i As Integer = 0
        Dim ds As DataSet
        Dim sql = "select description from photocategory order by description"
        ds = conn.getqueryresult(sql)
        cmbCategory.Items.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            For i = 0 To ds.Tables(0).Rows.Count - 1
                cmbCategory.Items.Add(ds.Tables(0).Rows(i)("description").ToString)
            Next
        End If

    End Function
    ''' <summary>
    ''' Shows only descriptions. The matching language code is looked up later by description in
    ''' cmbLanguage_SelectedIndexChanged.
    ''' </summary>
    Private Function filllanguage()
        Dim i As Integer = 0
        Dim ds As DataSet
        Dim sql = "select languagecode,description from language order by description"
        ds = conn.getqueryresult(sql)
        cmbLanguage.Items.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            For i = 0 To ds.Tables(0).Rows.Count - 1
                cmbLanguage.Items.Add(ds.Tables(0).Rows(i)("description").ToString)
            Next
        End If
        cmbLanguage.SelectedIndex = 0
    End Function

    ''' <summary>
    ''' Checking the box enables Btnsave, and unchecking it does not disable it again. While it is
    ''' checked, moving to another photo keeps the typed details, so they apply to the following
    ''' photos; only txtFILESIZE changes.
    ''' </summary>
    Private Sub Chkforall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chkforall.CheckedChanged
        Try
            If Chkforall.Checked = True Then
                Btnsave.Enabled = True
            End If
        Catch ex As Exception
            MsgBox("Chkforall_CheckedChanged" + ex.Message)
            getfunction.createLogFile("frmpicinfo_Chkforall_CheckedChanged :" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the caption, caption writer, city, country and photographer boxes. The byline, byline
    ''' title and size boxes keep their text.
    ''' </summary>
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Try
            TxtCap.Clear()
            Txtcapwrt.Clear()
            Txtcity.Clear()
            Txtcountry.Clear()
            Txtphg.Clear()
            Txtcapwrt.Focus()
        Catch ex As Exception
            MsgBox("btncancel_Click" + ex.Message)
            getfunction.createLogFile("frmpicinfo_btncancel_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Try
            Me.Close()
        Catch ex As Exception
            MsgBox("btnexit_Click" + ex.Message)
            getfunction.createLogFile("frmpicinfo_btnexit_Click :" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Walks down from ad - 1 to 1 and stops at the first entry not yet checked. If there is none,
    ''' ad stays put and the message is shown.
    ''' </summary>
    Private Sub btnprev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprev.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            For i = ad - 1 To 1 Step -1
                If pictureinfiostr(i).checked <> 1 Then
                    ad = i
                    If Chkforall.Checked = False Then

                        TxtCap.Text = pictureinfiostr(ad).caption
                        Txtcapwrt.Text = pictureinfiostr(ad).CAPTION_WRITER
                        Txtcity.Text = pictureinfiostr(ad).City
                        Txtcountry.Text = pictureinfiostr(ad).COUNTRY_NAME
                        txtbyline.Text = pictureinfiostr(ad).Byline
                        txtbylinetitle.Text = pictureinfiostr(ad).BYLINE_TITLE
                        txtFILESIZE.Text = pictureinfiostr(ad).FILESIZE

                    Else
                        txtFILESIZE.Text = pictureinfiostr(ad).FILESIZE
                    End If

                    loadpic(pictureinfiostr(ad).path)
                    Me.Cursor = Cursors.Arrow
                    Exit Sub

                End If
            Next
            Me.Cursor = Cursors.Arrow
            MsgBox("you are on first record")
        Catch ex As Exception
            MsgBox("btnprev_Click" + ex.Message)
            getfunction.createLogFile("frmpicinfo_btnprev_Click :" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Walks up from ad + 1 to the last entry and stops at the first one not yet checked. If there
    ''' is none, ad stays put.
    ''' </summary>
    Private Sub btnnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnext.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            For i = ad + 1 To UBound(pictureinfiostr)
                If pictureinfiostr(i).checked <> 1 Then
                    ad = i
                    If Chkforall.Checked = False Then

                        TxtCap.Text = pictureinfiostr(ad).caption
                        Txtcapwrt.Text = pictureinfiostr(ad).CAPTION_WRITER
                        Txtcity.Text = pictureinfiostr(ad).City
                        Txtcountry.Text = pictureinfiostr(ad).COUNTRY_NAME
                        txtbyline.Text = pictureinfiostr(ad).Byline
                        txtbylinetitle.Text = pictureinfiostr(ad).BYLINE_TITLE
                        txtFILESIZE.Text = pictureinfiostr(ad).FILESIZE

                    Else
                        txtFILESIZE.Text = pictureinfiostr(ad).FILESIZE
                    End If

                    loadpic(pictureinfiostr(ad).path)

                    Me.Cursor = Cursors.Arrow
                    Exit Sub

                End If
            Next
            Me.Cursor = Cursors.Arrow
            MsgBox("you are on last record")
        Catch ex As Exception
            MsgBox("btnnext_Click" + ex.Message)
            getfunction.createLogFile("frmpicinfo_btnnext_Click :" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the photo at index ad. It checks for duplicates, the file name, the parsed size, the
    ''' format and the server copy in that order; the first failure stops the save. Then it copies
    ''' and resizes the file, inserts the row and moves to the next unchecked photo.
    ''' </summary>
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Looks for a row with the same filepath dated from 04:00 of the working day. Hour is
            ' whole hours, so at 04:30 the cutoff is still yesterday's 04:00.
            If Hour(Now) > 4 Then
                sql = "select * from photoinfo where filepath= '" & Main_Path & "\" & foldername & "\" & _
                       Replace(pictureinfiostr(ad).serverpath.ToUpper, "'", "''") & "' and photodate>='" & Date.Today.ToString("yyyy-MM-dd 04:00:00") & "'"
            Else
                sql = "select * from photoinfo where filepath= '" & Main_Path & "\" & foldername & "\" & _
                        Replace(pictureinfiostr(ad).serverpath.ToUpper, "'", "''") & "' and photodate>='" & Date.Today.AddDays(-1).ToString("yyyy-MM-dd 04:00:00") & "'"
            End If

            sql = convertquery.changequery(sql)
            Dss1 = conn.getqueryresult(sql)
            If Dss1.Tables(0).Rows.Count > 0 Then

                ' Marking the entry checked makes prev, next and the search after a save skip it.
                MsgBox("Photo already save", MsgBoxStyle.Exclamation, "Galvevo")
                pictureinfiostr(ad).checked = 1
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            Dss1.Clear()

            ' Commas are dropped from the server name. The cleaned name is then used for the copy,
            ' both resized files, the insert and the log.
            pictureinfiostr(ad).serverpath = Replace(pictureinfiostr(ad).serverpath, ",", "")
            Dim filen As String = IO.Path.GetFileName(pictureinfiostr(ad).path)
            ' Each check below looks at the name without its extension, so "a.b.jpg" is refused
            ' for the "." in "a.b". The entry stays unchecked, so the user can come back to it.
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf("~") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf("!") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf("@") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf("#") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf("$") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf("%") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf("^") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf("*") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf("(") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf(")") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf("'") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf(",") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf("[") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf("]") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            If System.IO.Path.GetFileNameWithoutExtension(pictureinfiostr(ad).path).IndexOf(".") >= 0 Then
                MsgBox("Please remove special character.." + vbCrLf + filen + vbCrLf + "~ ! @ # $ % ^ & * ( ) ' , . [ ]", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If

            ' The limit counts the extension. A refused file is marked checked and is not offered
            ' again.
            If Len(filen) > 50 Then
                Me.Cursor = Cursors.Arrow

                MsgBox("The filename is to big.Please rename it")
                pictureinfiostr(ad).checked = 1

                Exit Sub
            End If
            ' An empty FILESIZE means no Geometry line was parsed. The entry stays unchecked.
            If pictureinfiostr(ad).FILESIZE = "" Then
                Me.Cursor = Cursors.Arrow
                MsgBox("Either you haven't sufficient system permissions " & _
                    " or picture may be corrput.")
                Exit Sub
            End If
            If InStr(LCase(pictureinfiostr(ad).Image_Type), "bmp") > 0 Or InStr(LCase(pictureinfiostr(ad).Image_Type), "png") > 0 Then
                MsgBox("This file is not valid", MsgBoxStyle.Information, "Galvevo")
                Me.Cursor = Cursors.Arrow
                Exit Sub

            End If
            If System.IO.File.Exists(pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & foldername & filepathspretor & pictureinfiostr(ad).serverpath.ToUpper)) = True Then
                MsgBox("File Already exists on server..please rename file", MsgBoxStyle.Information, "GalveVo")
                Me.Cursor = Cursors.Arrow

                Exit Sub
            End If
            ' Overwrite is False, and the existence check above stops the save before this call if
            ' the name is already taken.
            System.IO.File.Copy(pictureinfiostr(ad).path, pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & foldername & filepathspretor & pictureinfiostr(ad).serverpath.ToUpper), False)
            Dim arr() As String
            Dim root As Double
            Dim rootold As Double
            ' Example: FILESIZE "3000x2000" gives arr(0) = "3000", so root = 450 / 3000 * 100 = 15
            ' and rootold = 60 / 3000 * 100 = 2. Those percentages resize the large copy to 450
            ' pixels wide and the thumbnail to 60.
            arr = Split(pictureinfiostr(ad).FILESIZE, "x")
            rootold = (60 / CLng(arr(0))) * 100
            root = (450 / CLng(arr(0))) * 100
            Dim s As New FileIO.FileSystem
            ' ft is the extension taken from the file name, such as ".TIF". It is replaced with
            ' ".JPG" in both output names below.
            Dim ft As String = FileIO.FileSystem.GetFileInfo(pathchnage(Add_ServerName(Thumb_path) & filepathspretor & foldername & filepathspretor & pictureinfiostr(ad).serverpath.ToUpper)).Extension
            ' The large copy is written with the root percentage, and the thumbnail call below
            ' uses rootold.
            gim.RunProcess("" + Application.StartupPath + "\convert", """" & _
                           pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & foldername & filepathspretor & pictureinfiostr(ad).serverpath.ToUpper) & _
                           """ -resize " & root & "%% """ & _
                           pathchnage(Add_ServerName(Large_Path) & filepathspretor & foldername & _
                                      filepathspretor & pictureinfiostr(ad).serverpath.ToUpper.Replace(ft, ".JPG") & "") _
                                      )
            gim.RunProcess("" + Application.StartupPath + "\convert", """" & _
                          pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & foldername & _
                                      filepathspretor & pictureinfiostr(ad).serverpath.ToUpper) & _
                           """ -resize " & rootold & "%% """ & _
                           pathchnage(Add_ServerName(Thumb_path) & filepathspretor & foldername & _
                                       filepathspretor & pictureinfiostr(ad).serverpath.ToUpper.Replace(ft, ".JPG") & "") _
                                       )
            Dim inse As String
            inse = "Insert into Photoinfo (Photocode,filepath,CAPTION,FILESIZE,Deskcode,PHOTOGRAPHER,EMPLOYEECODE,Source,SourceCode,CONVERTED,CAPTION_WRITER," & _
                                "BYLINE,BYLINE_TITLE,CITY,COUNTRY_NAME,CATEGORY,publication,languagecode,centercode,copyright)"
            ' The filepath value matches the duplicate checks in Load and above. The caption goes
            ' in as an N'' literal, and the size comes from the text box with "x" turned into "-",
            ' so "3000x2000" is stored as "3000-2000".
            inse = inse & "values(" & 100 & ",'" & Replace(Main_Path & "\" & foldername & _
                                                        "\" & _
                                                         pictureinfiostr(ad).serverpath.ToUpper, "'", "''") & "',N'" & Replace(TxtCap.Text, "'", "''") _
                       & "','" & Replace(Replace(txtFILESIZE.Text, "x", "-"), "'", "''") _
                       & "','" & userdeskcode _
                       & "','" & Replace(Txtphg.Text, "'", "''") _
                       & "','" & Empcode

            inse = inse & "','Center','" & usercentercode _
                & "','1','" & Replace(Txtcapwrt.Text, "'", "''") _
             & "','" & Replace(txtbyline.Text, "'", "''") _
               & "','" & Replace(txtbylinetitle.Text, "'", "''") _
                & "','" & Replace(Txtcity.Text, "'", "''") _
                            & "','" & Replace(Txtcountry.Text, "'", "''") _
                          & "','" & Replace(cmbCategory.Text, "'", "''") _
                & "','" & publicationcode & "','" & lang _
                & "','" & usercentercode & "','" & Replace(Txtcapwrt.Text, "'", "''") & "')"

            Dim c As New Class1
            c.executenonquery1(inse)
            Dim lg As String
            ' Appends an upload line with the user name and time to the photo log under the same
            ' filepath as the insert.
            lg = "-> Image uploaded by: " + EmployeeName + " at :" + Now.ToLongTimeString
            getfunction.photolog(Replace(Main_Path & "\" & foldername & _
                                        "\" & _
                                         pictureinfiostr(ad).serverpath.ToUpper, "'", "''"), lg)
            pictureinfiostr(ad).checked = 1
            Me.Cursor = Cursors.WaitCursor
            Dim key As Boolean
            key = False

            ' The search starts from 1 rather than ad, so photos passed over earlier are offered
            ' again. The sub exits before the success message whenever one is found.
            For i = 1 To UBound(pictureinfiostr)

                If pictureinfiostr(i).checked <> 1 Then
                    ad = i
                    If Chkforall.Checked = False Then
                        TxtCap.Text = pictureinfiostr(ad).caption
                        Txtcapwrt.Text = pictureinfiostr(ad).CAPTION_WRITER
                        Txtcity.Text = pictureinfiostr(ad).City
                        Txtcountry.Text = pictureinfiostr(ad).COUNTRY_NAME
                        txtbyline.Text = pictureinfiostr(ad).Byline
                        txtbylinetitle.Text = pictureinfiostr(ad).BYLINE_TITLE
                        txtFILESIZE.Text = pictureinfiostr(ad).FILESIZE

                    Else
                        txtFILESIZE.Text = pictureinfiostr(ad).FILESIZE

                    End If

                    loadpic(pictureinfiostr(ad).path)
                    Me.Cursor = Cursors.Arrow
                    key = True
                    Exit Sub

                End If
            Next
            ' Reaching this point means every slot is checked, so the success message is shown and
            ' the form closes.
            Me.Cursor = Cursors.Arrow

            MsgBox("File has uploaded sucessfully", MsgBoxStyle.Information, "Galvevo")
            If key = False Then

                Me.Close()
            End If

        Catch ex As Exception
            MsgBox("Btnsave_Click" + ex.Message)
            getfunction.createLogFile("frmpicinfo_Btnsave_Click :" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one row per selected file from the caption, filesize, photog, capwri, pcity and
    ''' pcountry arrays, indexed like filenm. Files already recorded after 04:00 today (04:00 of
    ''' yesterday in the early hours) with sourcecode 1 are skipped.
    ''' </summary>
    Private Sub btnsaveall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsaveall.Click
        Try
            For i = 0 To UBound(filenm)

                filename = IO.Path.GetFileName(filenm(i))
                ' Unlike Btnsave, the name keeps its original case here, and the date comparison
                ' is strictly later than the 04:00 cutoff.
                sql = "select * from photoinfo where filepath = '" & Main_Path & "\" & foldername & "\" & Replace(filename, "'", "''") & "' and photodate>'" & If(Hour(Now) > 4, Date.Today, Date.Today.AddDays(-1)).ToString("yyyy-MM-dd 04:00:00") & "'  and sourcecode='1'"
                sql = convertquery.changequery(sql)
                Dss1 = conn.getqueryresult(sql)
                If Dss1.Tables(0).Rows.Count > 0 Then

                    MsgBox("Image " & filename & " already exists", MsgBoxStyle.Exclamation, "Galvevo")
                    Continue For
                End If

                Dss1.Clear()
                sql = "Insert into photoinfo(Photocode,filepath,caption,Deskcode,filesize,photographer,photodate,employeecode,caption_writer" & _
                    ",Source,SourceCode,publicationcode,city,country_name,converted)"

                ' photodate is set to the current time, so a second run on the same working day
                ' finds these rows and skips them. filesize(i) is inserted without change.
                sql = sql & "values('100','" & Main_Path & "\" & foldername & "\" & Replace(filename, "'", "''") & "','" & Replace(caption(i), "'", "''") & _
                      "','" & deskcod & _
                             "','" & filesize(i) & "','" & Replace(photog(i), "'", "''") & "','" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                sql = sql & ",'" & Empcode & "','" & Replace(capwri(i), "'", "''") & "','Center','1','" & publicationcode & "','" & Replace(pcity(i), "'", "''") & _
                    "','" & Replace(pcountry(i), "'", "''") & "','1')"


                ' One insert per file. An exception ends the loop through the Catch, and rows
                ' already inserted stay in place.
                conn.executenonquery1(sql)

            Next
            MsgBox("Photos save sucessfully", MsgBoxStyle.Information, "Galvevo")
        Catch ex As Exception
            MsgBox("btnsaveall_Click" + ex.Message)
            getfunction.createLogFile("frmpicinfo_btnsaveall_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub Labphg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Labphg.Click

    End Sub

    ''' <summary>
    ''' Finds the chosen language by its description. It sets the caption box to that language's
    ''' font at 12 points and stores the code in lang for the insert.
    ''' </summary>
    Private Sub cmbLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLanguage.SelectedIndexChanged
        lang = ""
        Dim dss As DataSet
        Dim sql As String
        sql = "select fontname,languagecode from language where description='" & Replace(cmbLanguage.Text, "'", "''") & "'"
        dss = conn.getqueryresult(sql)
        If dss.Tables(0).Rows.Count > 0 Then
            TxtCap.Font = New Font(dss.Tables(0).Rows(0)("fontname").ToString, 12.0F, FontStyle.Regular)
            lang = dss.Tables(0).Rows(0)("languagecode").ToString
        End If
    End Sub

    ''' <summary>
    ''' Closes the form without saving the photo on screen.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Me.Close()
    End Sub
End Class
