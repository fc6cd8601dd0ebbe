' Handles the image form's picture grid, preview box and date pickers. When a grid cell's state
' changes, the handler finds the chosen row, looks up that picture's record within the range set
' by the two date pickers, starts loading a JPG preview and fills the detail text boxes.
' Double-clicking the preview reads back the path stored in pbxPreview.Tag, checks the picture's
' status, desk and date, and opens frmtoscanner with the image. The handlers share form-level
' state: sel_row, which the grid's mouse-down handler sets as a fallback row, the preview Tag set
' here, and datefrom and enddate. The remaining handlers check the start date or open other forms.
Partial Public Class frmImage
    Inherits System.Windows.Forms.Form

#Region "DataGridview Events"
    'Purpose      :   Add DataGridViewPicture_CellStateChanged event into the Partial class frmImage.
    '----------------------------------------------------------------------------------------------------
    'Function Name 	 : 	DataGridViewPicture_CellStateChanged
    'Input Parameters  :	ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs
    'Description 	 : 	this function is used to Perform function for DataGridViewPicture_CellStateChanged event 
    '----------------------------------------------------------------------------------------------------
    Private Sub DataGridViewPicture_CellStateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles DataGridViewPicture.CellStateChanged
        Dim position As String
        Dim ds As New DataSet
        ' Both dates are formatted with the invariant culture, so the slash separators stay
        ' literal whatever the user's locale is. definetime is appended as the time part, and the
        ' pair bounds photodate in every query below.
        position = DTPpicturefromdate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + definetime
        Dim position_to As String = DTPpicturetodate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + definetime
        Try
            ' When the grid reports no current row, the row last clicked in the grid's mouse-down
            ' handler (sel_row) is used instead.
            Dim row_id As String = getfunction.getgridrowid(Me.DataGridViewPicture)
            If row_id Is Nothing Then
                row_id = sel_row
            End If
            ' row_id is a String, so Visual Basic converts it to a number for this test. A result
            ' of -1 is mapped to row 0, so the first row is shown. A non-numeric value throws and
            ' ends in the Catch.
            If row_id = -1 Then
                row_id = 0
            End If
            Dim path, statuss, comparesource, Query As String
            Dim last_folder() As String
            Dim definefileextension As String
            path = getfunction.getgridval(Me.DataGridViewPicture, "FILEPATH", row_id)
            ' The path goes inside SQL string literals below, so each single quote is doubled. For
            ' example, O'Neil.tif becomes O''Neil.tif.
            path = Replace(path, "'", "''")
            statuss = getfunction.getgridval(Me.DataGridViewPicture, "status", row_id)
            ' Only the first word of the grid status picks the query branch. For example,
            ' "Assigned to desk" becomes "Assigned". A status that starts with a space has IndexOf
            ' 0, so it is only trimmed.
            If statuss.IndexOf(" ") > 0 Then
                comparesource = statuss.Substring(0, statuss.ToString.IndexOf(" "))
            Else
                comparesource = statuss.Trim
            End If


            ' The agency table is chosen from the center combo box before any status test, so
            ' agency rows ignore the status. Every other case reads photoinfo. In each pair of
            ' branches, only the "sql" form prefixes getphotohead with dbo.
            If LCase(cmdcenter.Text) = "agency" Then
                If db_name = "sql" Then

                    ' Column order matters in all of these queries. The code below reads caption
                    ' at index 1, the unaliased photographer column at index 10 and the language
                    ' font at index 11 by position. Any new column must go after them or the
                    ' indexes must change.
                    Query = "Select Filepath,isnull(caption,'')  as caption,Source,(select description from agency where centercode=Sourcecode) as sourcename,isnull(city,'') as City,isnull(province_state,'') as Province_State,isnull(country_name,'') as Country_Name,isnull(copyright,'') as Copyright,isnull(personality,'') as Personality,isnull(dbo.getphotohead(filepath,'" & position & "','" & position_to & "','" & usercentercode & "'),'') as Status,isnull(photographer,''),isnull((select fontname from language where photoinfo_agency.languagecode=languagecode),'1') as language,isnull(filesize,'') as filesize,'' as resolution,isnull(image_url,'') as image_url,languagecode as lan_code from photoinfo_agency where  photodate>='" & position & "' and photodate<='" & position_to & "' and filepath = '" & path & "'"
                Else
                    Query = "Select Filepath,isnull(caption,'')  as caption,Source,(select description from agency where centercode=Sourcecode) as sourcename,isnull(city,'') as City,isnull(province_state,'') as Province_State,isnull(country_name,'') as Country_Name,isnull(copyright,'') as Copyright,isnull(personality,'') as Personality,isnull(getphotohead(filepath,'" & position & "','" & position_to & "','" & usercentercode & "'),'') as Status,isnull(photographer,''),isnull((select fontname from language where photoinfo_agency.languagecode=languagecode),'1') as language,isnull(filesize,'') as filesize,convert(varchar(10),isnull(resolution,'')) as resolution,isnull(image_url,'') as image_url,languagecode as lan_code from photoinfo_agency where  photodate>='" & position & "' and photodate<='" & position_to & "' and filepath = '" & path & "'"

                End If
            ElseIf comparesource.ToLower = "new" Or comparesource.ToLower = "scanned" Then
                If db_name = "sql" Then
                    Query = "Select Filepath,isnull(caption,'') as caption,Source,(select description from centers where centercode=Sourcecode) as sourcename,isnull(city,'') as City,isnull(province_state,'') as Province_State,isnull(country_name,'') as Country_Name,isnull(copyright,'') as Copyright,isnull(personality,'') as Personality,isnull(dbo.getphotohead(filepath,'" & position & "','" & position_to & "','" & usercentercode & "'),'') as Status,isnull(photographer,''),isnull((select fontname from language where photoinfo.languagecode=languagecode),'1') as language,isnull(filesize,'') as filesize,convert(varchar(10),isnull(resolution,'')) as resolution,isnull(image_url,'') as image_url,languagecode as lan_code from photoinfo where  photodate>='" & position & "' and photodate<='" & position_to & "' and filepath = '" & path & "'"
                Else
                    Query = "Select Filepath,isnull(caption,'') as caption,Source,(select description from centers where centercode=Sourcecode) as sourcename,isnull(city,'') as City,isnull(province_state,'') as Province_State,isnull(country_name,'') as Country_Name,isnull(copyright,'') as Copyright,isnull(personality,'') as Personality,isnull(getphotohead(filepath,'" & position & "','" & position_to & "','" & usercentercode & "'),'') as Status,isnull(photographer,''),isnull((select fontname from language where photoinfo.languagecode=languagecode),'1') as language,isnull(filesize,'') as filesize,convert(varchar(10),isnull(resolution,'')) as resolution,isnull(image_url,'') as image_url,languagecode as lan_code from photoinfo where  photodate>='" & position & "' and photodate<='" & position_to & "' and filepath = '" & path & "'"
                End If
            ElseIf comparesource.ToLower = "assigned" Or comparesource.ToLower = "attached" Then

                If db_name = "sql" Then
                    Query = "Select Filepath,isnull(caption,'') as caption,Source,(select description from centers where centercode=Sourcecode) as sourcename,isnull(city,'') as City,isnull(province_state,'') as Province_State,isnull(country_name,'') as Country_Name,isnull(copyright,'') as Copyright,isnull(personality,'') as Personality,isnull(dbo.getphotohead(filepath,'" & position & "','" & position_to & "','" & usercentercode & "'),'') as Status,isnull(photographer,''),isnull((select fontname from language where photoinfo.languagecode=languagecode),'1') as language,isnull(filesize,'') as filesize,convert(varchar(10),isnull(resolution,'')) as resolution,isnull(image_url,'') as image_url,languagecode as lan_code from photoinfo where  photodate>='" & position & "' and photodate<='" & position_to & "' and filepath = '" & path & "'"
                Else
                    Query = "Select Filepath,isnull(caption,'') as caption,Source,(select description from centers where centercode=Sourcecode) as sourcename,isnull(city,'') as City,isnull(province_state,'') as Province_State,isnull(country_name,'') as Country_Name,isnull(copyright,'') as Copyright,isnull(personality,'') as Personality,isnull(getphotohead(filepath,'" & position & "','" & position_to & "','" & usercentercode & "'),'') as Status,isnull(photographer,''),isnull((select fontname from language where photoinfo.languagecode=languagecode),'1') as language,isnull(filesize,'') as filesize,convert(varchar(10),isnull(resolution,'')) as resolution,isnull(image_url,'') as image_url,languagecode as lan_code from photoinfo where  photodate>='" & position & "' and photodate<='" & position_to & "' and filepath = '" & path & "'"
                End If
            Else
                If db_name = "sql" Then
                    Query = "Select Filepath,isnull(caption,'') as caption,Source,(select description from centers where centercode=Sourcecode) as sourcename,isnull(city,'') as City,isnull(province_state,'') as Province_State,isnull(country_name,'') as Country_Name,isnull(copyright,'') as Copyright,isnull(personality,'') as Personality,isnull(dbo.getphotohead(filepath,'" & position & "','" & position_to & "','" & usercentercode & "'),'') as Status,isnull(photographer,''),isnull((select fontname from language where photoinfo.languagecode=languagecode),'1') as language,isnull(filesize,'') as filesize,'' as resolution,isnull(image_url,'') as image_url,languagecode as lan_code from photoinfo where  photodate>='" & position & "' and photodate<='" & position_to & "' and filepath = '" & path & "'"
                Else
                    Query = "Select Filepath,isnull(caption,'') as caption,Source,(select description from centers where centercode=Sourcecode) as sourcename,isnull(city,'') as City,isnull(province_state,'') as Province_State,isnull(country_name,'') as Country_Name,isnull(copyright,'') as Copyright,isnull(personality,'') as Personality,isnull(getphotohead(filepath,'" & position & "','" & position_to & "','" & usercentercode & "'),'') as Status,isnull(photographer,''),isnull((select fontname from language where photoinfo.languagecode=languagecode),'1') as language,isnull(filesize,'') as filesize,convert(varchar(10),isnull(resolution,'')) as resolution,isnull(image_url,'') as image_url,languagecode as lan_code from photoinfo where  photodate>='" & position & "' and photodate<='" & position_to & "' and filepath = '" & path & "'"
                End If
            End If

            ' Every query passes through convertquery.changequery before conn runs it. The same is
            ' done for the second query further down.
            Query = convertquery.changequery(Query)

            ' The empty DataSet made at declaration is discarded and replaced by the query result.
            ds.Dispose()
            ds = Nothing


            ds = conn.getqueryresult(Query)

            ' When no record matches, nothing is updated, and the preview and text boxes keep the
            ' previous picture's values.
            If ds.Tables(0).Rows.Count > 0 Then
                ' The path is upper-cased so that the case-sensitive String.Replace calls below
                ' match the upper-case folder names.
                Dim picture_name As String = UCase(ds.Tables(0).Rows(0).Item("filepath"))
                definefileextension = IO.Path.GetExtension(picture_name)
                ' This tests the full status text returned by getphotohead, anywhere in the
                ' string, not just its first word. ATTACHED and SCANNED are checked before
                ' ASSIGNED, so a status that contains both goes to PICTURES\LARGE. For example,
                ' ...\CENTERSTORIES\A.TIF becomes ...\PICTURES\LARGE\A.JPG.
                If ds.Tables(0).Rows(0).Item("status").ToString.ToUpper.IndexOf("ATTACHED") >= 0 Or ds.Tables(0).Rows(0).Item("status").ToString.ToUpper.IndexOf("SCANNED") >= 0 Then
                    picture_name = picture_name.Replace("CENTERSTORIES", "PICTURES\LARGE")
                    picture_name = picture_name.Replace(definefileextension, ".JPG")
                ElseIf ds.Tables(0).Rows(0).Item("status").ToString.ToUpper.IndexOf("ASSIGNED") >= 0 Then
                    picture_name = picture_name.Replace("CENTERSTORIES", "SEMIPROCESSEDIMAGE")
                    picture_name = picture_name.Replace(definefileextension, ".JPG")
                Else
                    picture_name = picture_name.Replace("CENTERSTORIES", "PICTURES\LARGE")
                    picture_name = picture_name.Replace(definefileextension, ".JPG")
                End If
                ' The Tag keeps the mapped path without the server name. pbxPreview_DoubleClick
                ' reads it back and maps the folder back to CENTERSTORIES.
                pbxPreview.Tag = picture_name
                ' With WaitOnLoad off, LoadAsync returns at once and the image arrives later, so
                ' the text boxes below are filled before the preview appears.
                pbxPreview.WaitOnLoad = False

                pbxPreview.LoadAsync(pathchnage(Add_ServerName(picture_name)))


                send_sel_pic_path = picture_name
                If ds.Tables(0).Rows.Count > 0 Then
                    ' Column 11 holds the caption font name from the language table, or '1' when
                    ' the picture's language code has no language row. The caption box keeps its
                    ' current size.
                    txtcaption.Font = New Font(ds.Tables(0).Rows(0)(11).ToString(), txtcaption.Font.Size)
                    txtcaption.Text = ds.Tables(0).Rows(0)(1).ToString

                    txtcity.Text = ds.Tables(0).Rows(0).Item("city").ToString
                    txtcountry.Text = ds.Tables(0).Rows(0).Item("country_name").ToString
                    txtcopyright.Text = ds.Tables(0).Rows(0).Item("copyright").ToString
                    txtpersonality.Text = ds.Tables(0).Rows(0).Item("personality").ToString
                    ' Size and resolution are joined with a backslash. Branches that select '' as
                    ' resolution leave the text ending in "\".
                    txtfilesize.Text = ds.Tables(0).Rows(0).Item("filesize").ToString + "\" + ds.Tables(0).Rows(0).Item("resolution").ToString
                    txtsource1.Text = ds.Tables(0).Rows(0).Item("source").ToString + "\" + ds.Tables(0).Rows(0).Item("sourcename").ToString
                    ' The file name is the last backslash-separated segment of the stored
                    ' filepath. It is shown with the image_url after another backslash.
                    last_folder = ds.Tables(0).Rows(0).Item("filepath").ToString.Split("\")
                    txtfilename.Text = last_folder(UBound(last_folder)) & "\" & ds.Tables(0).Rows(0).Item("image_url").ToString
                    txtphotographer.Text = ds.Tables(0).Rows(0).Item(10).ToString
                    pic_lan_trans = ds.Tables(0).Rows(0).Item("lan_code").ToString
                    send_sel_pic_cap = ds.Tables(0).Rows(0).Item(1).ToString
                    ' Edition and page are cleared for every picture, and only the assigned or
                    ' attached branch below fills them again.
                    txtedition.Text = ""
                    txtpage.Text = ""
                End If
                ' Assigned and attached pictures are joined through storypictures to their page
                ' assignment. The first matching row supplies the edition name and page number.
                ' With no match, both boxes stay empty.
                If comparesource.ToLower = "assigned" Or comparesource.ToLower = "attached" Then
                    Dim ds1 As New DataSet
                    Query = "Select p.Filepath,isnull(p.caption,'') as caption,p.Source,(select description from centers where centercode=p.Sourcecode) as sourcename,isnull(p.city,'') as City,isnull(p.province_state,'') as Province_State,isnull(p.country_name,'') as Country_Name,isnull(p.copyright,'') as Copyright,isnull(p.personality,'') as Personality,isnull(dbo.getphotohead(filepath,'" & position & "','" & position_to & "','" & usercentercode & "'),'') as Status,isnull(p.photographer,''),isnull((select fontname from language where p.languagecode=languagecode),'1') as language,isnull(p.filesize,'') as filesize,convert(varchar(10),isnull(p.resolution,'')) as resolution,isnull(p.image_url,'') as image_url,t.pageno as pageno,(select description from editions where editioncode=t.edsupcode) as editionname,s.storycode from photoinfo p,storypictures s,storypageassignmentdetails t where  photodate>='" & position & "' and photodate<='" & position_to & "' and s.storycode=t.storycode and p.filepath=s.path and s.path = '" & path & "'"
                    Query = convertquery.changequery(Query)
                    ds1 = conn.getqueryresult(Query)
                    If ds1.Tables(0).Rows.Count > 0 Then
                        txtedition.Text = ds1.Tables(0).Rows(0).Item("editionname").ToString
                        txtpage.Text = ds1.Tables(0).Rows(0).Item("pageno").ToString
                    End If
                End If

            End If
        Catch ex As Exception
            ' Any failure is shown to the user and written to the log file, and the handler
            ' returns without further changes.
            MsgBox("DataGridViewPicture_CellStateChanged," & ex.Message)
            getfunction.createLogFile("DataGridViewPicture_CellStateChanged :" & ex.Message)

        End Try
    End Sub
#End Region

#Region "DateTimePicker Events "

    'Purpose      :   Add DTPpicturefromdate_ValueChanged event into the Partial class frmImage.
    '----------------------------------------------------------------------------------------------------
    'Function Name 	 : 	DTPpicturefromdate_ValueChanged
    'Input Parameters  :	ByVal sender As System.Object, ByVal e As System.EventArgs
    'Description 	 : 	this function is used to Perform function for DTPpicturefromdate_ValueChanged event 
    '----------------------------------------------------------------------------------------------------
    Private Sub DTPpicturefromdate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTPpicturefromdate.ValueChanged

        Try
            ' The cutoff is today's date formatted with dformat1 plus definetime and parsed back,
            ' so a start date later than that moment counts as a future date and is reset to it.
            If DateTime.Compare(Me.DTPpicturefromdate.Value, CDate(Format(Date.Today, dformat1 + definetime))) > 0 Then
                'this is a future date userselect ..it should display msg.
                MsgBox("DTPpicturefromdate_Date cann't be greater then today's date", MsgBoxStyle.Critical, "Galvevo")
                Me.DTPpicturefromdate.Value = CDate(Format(Date.Today, dformat1 + definetime))
            ElseIf DateTime.Compare(Me.DTPpicturefromdate.Value, Me.DTPpicturetodate.Value) > 0 Then
                ' When the start date is after the end date, both are reset: the start to today
                ' and the end to the following day, at the same definetime.
                MsgBox("Start date can't be greater than End date", MsgBoxStyle.Critical, "Galvevo")
                'if fromdate is greater the todate value ,than TodatePicker value is assigned as future date
                Me.DTPpicturefromdate.Value = CDate(Format(Date.Today, dformat1 + definetime))
                Me.DTPpicturetodate.Value = CDate(Format(Date.Today.AddDays(1), dformat1 + definetime))
            End If

        Catch ex As Exception
            MsgBox("DTPpicturefromdate_ValueChanged," & ex.Message)
            getfunction.createLogFile("DTPpicturefromdate_ValueChanged :" & ex.Message)
        End Try
    End Sub

    'Purpose      :   Add DTPpicturetodate_ValueChanged event into the Partial class frmImage.
    '----------------------------------------------------------------------------------------------------
    'Function Name 	 : 	DTPpicturetodate_ValueChanged
    'Input Parameters  :	ByVal sender As System.Object, ByVal e As System.EventArgs
    'Description 	 : 	this function is used to Perform function for DTPpicturetodate_ValueChanged event 
    '----------------------------------------------------------------------------------------------------
    Private Sub DTPpicturetodate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTPpicturetodate.ValueChanged

        Try
            If DateTime.Compare(Me.DTPpicturetodate.Value, CDate(Format(Date.Today.AddDays(1), dformat1 + definetime))) > 0 Then

            ElseIf DateTime.Compare(Me.DTPpicturefromdate.Value, Me.DTPpicturetodate.Value) > 0 Then

            End If

        Catch ex As Exception
            MsgBox("DTPpicturetodate_ValueChanged," & ex.Message)
            getfunction.createLogFile("DTPpicturetodate_ValueChanged :" & ex.Message)
        End Try
    End Sub
#End Region

#Region "Eventviewer Events "
    'Purpose      :   Add ToolStripbuttonevent_Click event into the Partial class frmImage.
    '----------------------------------------------------------------------------------------------------
    'Function Name 	 : 	ToolStripbuttonevent_Click
    'Input Parameters  :	ByVal sender As System.Object, ByVal e As System.EventArgs
    'Description 	 : 	this function is used to Perform function for ToolStripbuttonevent_Click event 
    '----------------------------------------------------------------------------------------------------
    Private Sub ToolStripbuttonevent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            EventViewer.Show()
        Catch ex As Exception
            MsgBox("ToolStripbuttonevent_Click," & ex.Message)
            getfunction.createLogFile("ToolStripbuttonevent_Click :" & ex.Message)
        End Try
    End Sub
#End Region

#Region "Menustrip Events "
    'Purpose      :   Add StoryLogToolStripMenuItem_Click event into the Partial class frmImage.
    '----------------------------------------------------------------------------------------------------
    'Function Name 	 : 	StoryLogToolStripMenuItem_Click
    'Input Parameters  :	ByVal sender As System.Object, ByVal e As System.EventArgs
    'Description 	 : 	this function is used to Perform function for StoryLogToolStripMenuItem_Click event 
    '----------------------------------------------------------------------------------------------------
    Private Sub StoryLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StoryLogToolStripMenuItem.Click

        Try
            frmstorylog.Show()

        Catch ex As Exception
            MsgBox("StoryLogToolStripMenuItem_Click," & ex.Message)
            getfunction.createLogFile("StoryLogToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

#End Region


    Private Sub Browse1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browse1.Click
        Try

            Dim openFile As New OpenFileDialog
            Dim result As System.Windows.Forms.DialogResult
            openFile.DefaultExt = ".jpg"
            openFile.AddExtension = True
            openFile.Multiselect = True
            result = openFile.ShowDialog()
            ' DialogResult.Cancel has the value 2, so cancelling does nothing. Otherwise every
            ' selected file name is stored in filenm before frmpicinfo is shown.
            If result = "2" Then
            Else

                filenm = openFile.FileNames
                frmpicinfo.Show()


            End If

        Catch ex As Exception
            MsgBox("Browse1_Click :" & ex.Message)
            getfunction.createLogFile("Browse1_Click :" & ex.Message)
            Exit Sub

        End Try

    End Sub

    Private Sub pbxPreview_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxPreview.DoubleClick


        Dim path As String
        Dim path1 As String
        Dim desk As String
        Dim fromdte, ifto As String
        Dim ds As New DataSet

        ' These form-level dates are also set by the grid's double-click handler, so each handler
        ' uses the range the pickers show at that moment.
        datefrom = DTPpicturefromdate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + definetime
        enddate = DTPpicturetodate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + definetime

        Try
            path = pbxPreview.Tag
            ' An empty Tag means no picture has been previewed yet.
            If path = "" Then
                Exit Sub
            End If
            path1 = path
            ' This reverses the folder mapping from the cell handler so that the query matches the
            ' stored filepath. SEMIPROCESSEDIMAGE must be replaced before PROCESSEDIMAGE.
            ' Otherwise ...\SEMIPROCESSEDIMAGE\ would become ...\SEMICENTERSTORIES\ and match
            ' nothing.
            path1 = Replace(path1, "PICTURES\LARGE", "CENTERSTORIES", 1, -1, CompareMethod.Binary)
            path1 = Replace(path1, "SEMIPROCESSEDIMAGE", "CENTERSTORIES", 1, -1, CompareMethod.Binary)
            path1 = Replace(path1, "PROCESSEDIMAGE", "CENTERSTORIES", 1, -1, CompareMethod.Binary)
            path1 = Replace(path1, "'", "''")

            Dim ay As String
            ay = "Select getphotohead(filepath,'" & datefrom & "','" & enddate & "','" & usercentercode & "') as Status,deskcode,photodate from photoinfo where filepath='" & path1 & "'and photodate>='" & datefrom & "' and photodate<='" & enddate & "'"
            ay = convertquery.changequery(ay)
            ds = conn.getqueryresult(ay)
            If ds.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If
            Dim st As String
            st = ds.Tables(0).Rows(0).ItemArray(0).ToString
            desk = ds.Tables(0).Rows(0).Item(1).ToString
            ' The photo date is turned into yyyy/MM/dd HH:mm:ss text. The test below compares it
            ' with fromdate() as strings, which orders by date only while both use the same
            ' zero-padded layout.
            fromdte = CDate(ds.Tables(0).Rows(0).Item(2).ToString()).ToString("yyyy/MM/dd HH:mm:ss")

            ' Pictures dated before the cutoff returned by fromdate() cannot be opened, and the
            ' handler exits without a message.
            If fromdte < getfunction.fromdate() Then
                Exit Sub
            End If

            Dim source As String
            If st.IndexOf(" ") > 0 Then
                source = st.Substring(0, st.ToString.IndexOf(" "))
            Else
                source = st.Trim
            End If
            ' A picture that is assigned or attached, or whose desk differs from deskcod, is
            ' refused with the same message.
            If source.ToLower = "assigned" Or source.ToLower = "attached" Or desk <> deskcod Then
                MsgBox("This picture is already assigned. Pull the picture and assign again", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If

            ds.Dispose()
            Dim st_wid, st_hgt As String
            ' This needs a loaded preview image. If there is none, Image is Nothing and the
            ' handler ends in the Catch.
            st_wid = pbxPreview.Image.Width
            st_hgt = pbxPreview.Image.Height
            ifto = IO.Path.GetFileName(pathchnage(path))
            frmtoscanner.Text = ifto
            ' The Tag joins path, width and height with ~. For example, a mapped path with an 800
            ' by 600 preview gives "...\A.JPG~800~600".
            frmtoscanner.PB_image.Tag = path & "~" & st_wid & "~" & st_hgt
            frmtoscanner.RTBCaption.Text = txtcaption.Text
            frmtoscanner.Show()
            ' The form is shown before LoadAsync, so its window appears first and the image fills
            ' in when the load completes.
            frmtoscanner.PB_image.LoadAsync(pathchnage(Add_ServerName(path)))

        Catch ex As Exception
            MsgBox("pbxPreview_DoubleClick," & ex.Message)
            getfunction.createLogFile("pbxPreview_DoubleClick :" & ex.Message)
        End Try

    End Sub
End Class
