' The picture part of the main window keeps its own copies of the photo manager's helpers
' (frmImage.PictureMetadata.vb setpicturemetadata, frmImage.PictureQuery.vb Create_Query_agency), working on this form's controls.
Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The picture view opens on the picture day of the release hour, as frmImage's Load does.
    ''' </summary>
    Private Sub Pictures_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The release hour decides whether the picture range is yesterday to today or today to
        ' tomorrow (Fill_DateTime below).
        Fill_DateTime(definetime1)
        ' The photo library search (frmSearchPic) has no button of its own in the designer: it
        ' sits at the end of the picture search bar.
        btnpicturelibrary = New ToolStripButton("Library")
        btnpicturelibrary.Name = "btnpicturelibrary"
        btnpicturelibrary.ToolTipText = "Picture Library"
        ToolStrip3.Items.Add(btnpicturelibrary)
    End Sub

    ''' <summary>
    ''' Being WithEvents, the field attaches btnpicturelibrary_Click through its Handles clause as
    ''' soon as Pictures_Load assigns the new button.
    ''' </summary>
    Friend WithEvents btnpicturelibrary As ToolStripButton

    ''' <summary>
    ''' The picture search bar's "Library" button: the photo library search.
    ''' </summary>
    Private Sub btnpicturelibrary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpicturelibrary.Click
        ' The default instance is shown, so a second click brings back the same search window
        ' rather than opening a new one.
        frmSearchPic.Show()
    End Sub

    ''' <summary>
    ''' bellevan_tool "Picture Library": the Bellevan picture portal (form bellevan).
    ''' </summary>
    Private Sub bellevan_tool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bellevan_tool.Click
        bellevan.Show()
    End Sub

    ''' <summary>
    ''' "Story Library": the pictures of the stories (Frmpictures, "Photo Manager").
    ''' </summary>
    Private Sub btnstorylibrary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnstorylibrary.Click
        Frmpictures.Show()
    End Sub

    ''' <summary>
    ''' Sets the picture range from the release hour (frmImage.Fill_DateTime): before that hour
    ''' it covers yesterday to today; from that hour on it covers today to tomorrow.
    ''' </summary>
    Public Sub Fill_DateTime(ByVal Relese_time As Integer)
        ' Any failure in setting the pickers is shown and logged, and the pickers keep their
        ' previous range.
        Try
            ' Only the hour is compared: with a release hour of 6, a call at 05:59 gives yesterday
            ' to today and a call at 06:00 gives today to tomorrow.
            If Hour(TimeOfDay) < Relese_time Then
                ' The date is formatted with dformat1 and definetime, then assigned to Value,
                ' which converts the string back to a date.
                Me.DTPpicturetodate.Value = Format(System.DateTime.Today, dformat1 & definetime)
                Me.DTPpicturefromdate.Value = Format(System.DateTime.Today.AddDays(-1), dformat1 & definetime)
            Else
                Me.DTPpicturetodate.Value = Format(System.DateTime.Today.AddDays(1), dformat1 & definetime)
                Me.DTPpicturefromdate.Value = Format(System.DateTime.Today, dformat1 & definetime)
            End If
        Catch ex As Exception
            MsgBox("Fill_DateTime :" & ex.Message)
            getfunction.createLogFile("Fill_DateTime :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out the picture metadata fields in Panel1 as two label-and-box column pairs, then
    ''' full-width filename and caption rows underneath.
    ''' </summary>
    Private Function setpicturemetadata()
        Try
            ' The splitter and grid sizes are set first, because every field width below is taken
            ' from Panel1's width.
            splitPicview.SplitterDistance = 325
            DataGridViewPicture.Height = splitPicview.Height + TrackBar2.Height
            ToolStrip1.Width = DataGridViewPicture.Width + lefttreeview.Width

            lblpersonality.Top = 0
            lblpersonality.Left = 1
            ' Labels take 22% of the panel width and boxes take 28%. For a 400-pixel panel that is
            ' 88 and 112, and the Double result of the division is rounded into the integer width.
            lblpersonality.Width = (splitPicview.Panel1.Width * 22 / 100)
            txtpersonality.Top = lblpersonality.Top
            txtpersonality.Height = lblpersonality.Height
            txtpersonality.Left = lblpersonality.Left + lblpersonality.Width + 1
            txtpersonality.Width = (splitPicview.Panel1.Width * 28 / 100)
            ' The second pair starts 1 pixel right of the first box and shares its row.
            lblphotographer.Top = lblpersonality.Top
            lblphotographer.Left = txtpersonality.Width + txtpersonality.Left + 1

            lblphotographer.Width = (splitPicview.Panel1.Width * 22 / 100)
            txtphotographer.Top = txtpersonality.Top
            txtphotographer.Height = lblphotographer.Height
            txtphotographer.Left = lblphotographer.Width + lblphotographer.Left + 1
            txtphotographer.Width = (splitPicview.Panel1.Width * 28 / 100)

            ' Each following row is placed below the one before it, using the previous row's Top
            ' plus its Height plus 1, so moving one row shifts all the rows under it.
            lblpublishdate.Top = lblpersonality.Height + lblpersonality.Top + 1
            lblpublishdate.Left = lblpersonality.Left
            lblpublishdate.Width = lblpersonality.Width
            txtpublishdate.Top = lblpublishdate.Top
            txtpublishdate.Height = lblpublishdate.Height
            txtpublishdate.Left = txtpersonality.Left
            txtpublishdate.Width = txtpersonality.Width
            lblcopyright.Top = lblpublishdate.Top
            lblcopyright.Left = txtpublishdate.Left + txtpublishdate.Width + 1
            lblcopyright.Width = lblphotographer.Width
            txtcopyright.Top = txtpublishdate.Top
            txtcopyright.Height = lblcopyright.Height
            txtcopyright.Left = txtphotographer.Left
            txtcopyright.Width = txtphotographer.Width
            lblcity.Top = lblpublishdate.Top + lblpublishdate.Height + 1
            lblcity.Left = lblpublishdate.Left
            lblcity.Width = lblpublishdate.Width
            txtcity.Top = txtpublishdate.Height + txtpublishdate.Top + 1
            txtcity.Left = txtpublishdate.Left
            txtcity.Width = txtpublishdate.Width
            lblcountry.Top = lblcopyright.Height + lblcopyright.Top
            lblcountry.Left = txtcity.Left + txtcity.Width + 1
            lblcountry.Width = lblcopyright.Width
            txtcountry.Top = lblcountry.Top + 1
            txtcountry.Left = lblcountry.Left + lblcountry.Width + 1
            txtcountry.Width = txtcopyright.Width
            lblfilesize.Top = lblcity.Top + lblcity.Height + 1
            lblfilesize.Left = lblcity.Left
            lblfilesize.Width = lblcity.Width
            txtfilesize.Top = txtcity.Height + txtcity.Top + 1
            txtfilesize.Left = txtcity.Left
            txtfilesize.Width = txtcity.Width
            lblsource1.Top = lblcountry.Height + lblcountry.Top + 1
            lblsource1.Left = txtfilesize.Left + txtfilesize.Width + 1
            lblsource1.Width = lblcountry.Width
            txtsource1.Top = lblsource1.Top + 1
            txtsource1.Left = lblcountry.Left + lblcountry.Width + 1
            txtsource1.Width = txtcountry.Width

            lbledition.Top = lblfilesize.Top + lblfilesize.Height + 1
            lbledition.Left = lblfilesize.Left
            lbledition.Width = lblfilesize.Width
            txtedition.Top = txtfilesize.Height + txtfilesize.Top + 1
            txtedition.Left = txtfilesize.Left
            txtedition.Width = txtfilesize.Width
            lblpage.Top = lblsource1.Height + lblsource1.Top + 1
            lblpage.Left = txtedition.Left + txtedition.Width + 1
            lblpage.Width = lblsource1.Width
            txtpage.Top = lblpage.Top + 1
            txtpage.Left = lblsource1.Left + lblsource1.Width + 1
            txtpage.Width = txtsource1.Width
            lblfilename.Top = lbledition.Top + lbledition.Height + 1
            lblfilename.Left = lbledition.Left
            ' The filename and caption rows span the whole panel width less 1 pixel, instead of
            ' the 22/28 split.
            lblfilename.Width = splitPicview.Panel1.Width - 1
            txtfilename.Top = lblfilename.Top + lblfilename.Height + 1
            txtfilename.Left = lblfilename.Left
            txtfilename.Width = splitPicview.Panel1.Width - 1
            lblcaption.Top = txtfilename.Top + txtfilename.Height + 1
            lblcaption.Left = lblfilename.Left
            lblcaption.Width = splitPicview.Panel1.Width - 1
            txtcaption.Top = lblcaption.Top + lblcaption.Height + 1
            txtcaption.Left = lblcaption.Left
            txtcaption.Width = splitPicview.Panel1.Width - 1
            ' The caption-change panel is kept exactly as wide as the caption box it goes with.
            Pnl_capchange.Width = txtcaption.Width
        Catch ex As Exception
            ' Layout errors are shown and logged, and any controls already placed keep their new
            ' positions.
            MsgBox("setpicturemetadata," + ex.Message)
            getfunction.createLogFile("setpicturemetadata :" + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Register query for agency photos (photoinfo_agency), the agency counterpart of Create_Query;
    ''' as in frmImage.Create_Query_agency, rows are not limited by desk. This window has no
    ''' sub-source list, so every agency is listed.
    ''' </summary>
    Public Function Create_Query_agency(ByVal serchingText As String)
        Try
            ' Both bounds are written as invariant yyyy/MM/dd followed by definetime, so the text
            ' does not depend on the user's culture. The same two strings feed the status function
            ' and the date filter.
            Dim fromDT As String = DTPpicturefromdate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & definetime
            Dim toDT As String = DTPpicturetodate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & definetime
            ' The function returns SQL text rather than data. If an exception occurs, the Catch
            ' branch is left without a Return, so the caller gets Nothing.
            Dim TempSrch As String = ""

            ' Transferby looks up the description of the parent desk, limited to the user's centre
            ' and publication. The desks join restricts rows to photos that have a matching desk.
            TempSrch = "Select filepath as Filename," & _
            "photodate As Photodate," & _
            "getagencyphotostatus_mono(filepath,'" & usercentercode & "','" & publicationcode & "','" & fromDT & "','" & toDT & "') as Status," & _
            "desks.description As Deskname," & _
            "Source," & _
            "(select description from agency where agency.agencycode=sourcecode) as Sourcename," & _
            "filepath," & _
            "p.deskcode as Deskcode," & _
            "(select isnull(description,'') from desks where deskcode=p.parentdeskcode and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "') as Transferby " & _
            "from photoinfo_agency p,desks " & _
            "where desks.deskcode=p.deskcode and converted=1 and (Toscanner is null or Toscanner = 0 or Toscanner = 1)"

            ' Only rows whose Source is 'Agency' are listed. No sub-source filter is added.
            TempSrch = TempSrch & " and p.Source='Agency'"

            ' A blank search text, or the placeholder "text search" in any letter case, adds no
            ' text filter at all.
            If Trim(serchingText) <> "" And Trim(LCase(serchingText)) <> "text search" Then
                ' The text is upper-cased and compared with upper-cased columns, so the match
                ' ignores case. Single quotes are doubled: for example o'neil becomes '%O''NEIL%'.
                TempSrch = TempSrch & " and (upper(p.Caption) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                ' Every following line adds one more column to the same OR group, so a match in
                ' any one of them is enough.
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
                ' This last column also closes the parenthesis opened at the Caption test, so the
                ' OR group is ANDed with the filters before and after it.
                TempSrch = TempSrch & " or upper(p.IMAGE_URL) like '%" & Replace(UCase(serchingText), "'", "''") & "%') "
            End If

            ' Both ends of the range are inclusive, and the results come newest first.
            TempSrch = TempSrch & " and photodate>='" & fromDT & "' and photodate<='" & toDT & "'" & " order by photodate desc"

            Return TempSrch

        Catch ex As Exception
            ' The error is shown and logged under the method's name.
            MsgBox("Create_Query_agency," & ex.Message)
            getfunction.createLogFile("Create_Query_agency :" & ex.Message)
        End Try
    End Function

End Class
