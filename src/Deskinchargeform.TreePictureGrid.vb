' Drives the navigation tree, the picture grid and the story date pickers of the desk form. A tree
' selection shows a story or picture group, opens a window or tab, or switches the desk or bureau
' held in the shared userdeskcode and usercentercode fields. Selecting a picture grid cell reloads
' that picture's details: the query depends on the source combo and on the row's status, and its
' first row fills the preview box and the caption fields. The start-date picker is checked against
' the end date and today, with rules that depend on cavarcode, and bad values are reset. Every
' handler shows and logs its errors instead of rethrowing them.
Partial Public Class Deskinchargeform

    Inherits System.Windows.Forms.Form

    Private Sub lefttreeview_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles lefttreeview.AfterSelect
        Try
            Dim dccode As String
            ' Root nodes are matched by their exact text. Any other root text does nothing.
            If e.Node.Parent Is Nothing Then
                If e.Node.Text = "Story" Then
                    ShowStoryGroup()
                ElseIf e.Node.Text = "Image" Then
                    ShowPictureGroup()
                ElseIf e.Node.Text = "Event" Then
                    EventViewer.Show()
                    EventViewer.TopMost = True
                ElseIf e.Node.Text = "Page Preview" Then
                    frmpagemanager.Show()
                    frmpagemanager.TopMost = True
                ElseIf e.Node.Text = "Local Backup" Then
                    ' fillpictures is called with an empty string after BackUp is shown.
                    bal1 = True
                    BackUp.Show()
                    BackUp.TopMost = True
                    fillpictures("")
                ElseIf e.Node.Text = "Preference" Then
                    Prefrence.Show()
                End If
            ElseIf Not e.Node.Parent Is Nothing Then
                If e.Node.Parent.Text = "Story" Then
                    If e.Node.Text = "Story Basket" Then
                        ShowStoryGroup()
                        ' Tab indices do not follow the tree order. For Approval uses tab 4,
                        ' Approved tab 2, Rejected tab 3 and Archive tab 5. The My Basket text has
                        ' two spaces and must match exactly.
                        CustTabStory.SelectedTab = CustTabStory.TabPages.Item(0)
                    ElseIf e.Node.Text = "My  Basket" Then
                        ShowStoryGroup()
                        CustTabStory.SelectedTab = CustTabStory.TabPages.Item(1)

                    ElseIf e.Node.Text = "For Approval Basket" Then
                        ShowStoryGroup()
                        CustTabStory.SelectedTab = CustTabStory.TabPages.Item(4)
                    ElseIf e.Node.Text = "Approved Basket" Then

                        ShowStoryGroup()
                        CustTabStory.SelectedTab = CustTabStory.TabPages.Item(2)
                    ElseIf e.Node.Text = "Rejected Basket" Then
                        ShowStoryGroup()
                        CustTabStory.SelectedTab = CustTabStory.TabPages.Item(3)
                    ElseIf e.Node.Text = "Archive Basket" Then
                        ShowStoryGroup()
                        CustTabStory.SelectedTab = CustTabStory.TabPages.Item(5)
                    End If

                ElseIf e.Node.Parent.Text = "Desk" Then
                    Dim deskname As String
                    ' The desk name is trimmed and looked up to a code. That code goes into the
                    ' shared userdeskcode field, which setversion also uses to filter
                    ' slug_managment.
                    deskname = e.Node.Text.Trim()
                    dccode = getfunction.getdeskcode(deskname)
                    userdeskcode = dccode
                    ShowStoryGroup()
                ElseIf e.Node.Parent.Text = "Bureau" Then
                    Dim centername As String
                    Dim ccode As String
                    ' The bureau code goes into usercentercode, which the picture details query
                    ' passes to getphotohead.
                    centername = e.Node.Text.Trim()
                    ccode = getfunction.getcentercode(centername)
                    usercentercode = ccode
                    ShowStoryGroup()
                ElseIf e.Node.Parent.Text = "Wire" Then
                ElseIf e.Node.Text = "Preference" Then
                    ' Wire children do nothing. A child node named Preference under any parent
                    ' other than Story, Desk, Bureau or Wire opens the preference window.
                    Prefrence.Show()
                End If
            End If

        Catch ex As Exception
            MsgBox("lefttreeview_AfterSelect," & ex.Message)
            getfunction.createLogFile("lefttreeview_AfterSelect" & " :" & ex.Message)
        End Try
    End Sub

    Private Sub DataGridViewPicture_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPicture.CellContentClick
        Try
            Dim selindex As String
            ' The last cell in SelectedCells decides the row. Its index is held as a string and
            ' converted back with CInt.
            If DataGridViewPicture.RowCount > 0 Then
                Dim dvcell As DataGridViewCell
                For Each dvcell In DataGridViewPicture.SelectedCells
                    selindex = dvcell.RowIndex
                Next
                ' The checkbox in column 0 is toggled only when that cell is itself selected, so
                ' clicks on other columns' content leave it unchanged.
                If DataGridViewPicture.Rows(CInt(selindex)).Cells(0).Selected = True Then
                    If DataGridViewPicture.Rows(CInt(selindex)).Cells(0).Value = True Then
                        DataGridViewPicture.Rows(CInt(selindex)).Cells(0).Value = False
                    Else
                        DataGridViewPicture.Rows(CInt(selindex)).Cells(0).Value = True
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("DataGridViewPicture_CellContentClick," & ex.Message)
            getfunction.createLogFile("DataGridViewPicture_CellContentClick" & " :" & ex.Message)
        End Try
    End Sub

    Private Sub DataGridViewPicture_CellStateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles DataGridViewPicture.CellStateChanged
        Dim dsimages As New DataSet
        Dim strquery1 As String
        Dim ext As String
        Dim rowid As String
        Dim fpath As String
        Dim ststus As String
        Dim strarr() As String
        Dim fname As String
        ' Both bounds use yyyy/MM/dd in the invariant culture with definetime appended. They are
        ' used as string literals in every query below.
        Dim strfromdate As String = Me.DTPpicturefromdate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & definetime
        Dim strtodate As String = Me.DTPpicturetodate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & definetime
        ' The centre code has its quotes doubled because it is placed inside a quoted SQL literal.
        Dim centercode As String = Replace(usercentercode, "'", "''")
        Try
            rowid = getfunction.getgridrowid(DataGridViewPicture)
            fpath = getfunction.getgridval(DataGridViewPicture, "FILEPATH", rowid)
            fpath = Replace(fpath, "'", "''")
            ststus = getfunction.getgridval(DataGridViewPicture, "status", rowid)
            ' Only the text before the first space is kept, e.g. "Attached P2" becomes "Attached".
            ' If the status starts with a space, IndexOf returns 0, so the whole value is trimmed
            ' instead.
            If ststus.IndexOf(" ") > 0 Then
                ststus = ststus.Substring(0, ststus.ToString().IndexOf(" "))
            Else
                ststus = ststus.Trim()
            End If
            ' When the source combo reads agency, photoinfo_agency and agency descriptions are
            ' used whatever the row's status.
            If LCase(cmdcenter.Text) = "agency" Then
                strquery1 = "Select Filepath,isnull(caption,'')  as caption,Source,(select description from agency where centercode=Sourcecode) as sourcename,isnull(city,'') as City,isnull(province_state,'') as Province_State,isnull(country_name,'') as Country_Name," _
                  & "isnull(copyright,'') as Copyright,isnull(personality,'') as Personality,isnull(getphotohead(filepath,'" & strfromdate & "','" & strtodate & "','" & centercode & "'),'') as Status,isnull(photographer,''),isnull((select fontname from language where photoinfo_agency.languagecode=languagecode),'1') as language,isnull(filesize,'') as filesize,convert(varchar(10),isnull(resolution,'')) as resolution,isnull(image_url,'') as image_url from photoinfo_agency " _
                 & "where  photodate>='" & strfromdate & "' and photodate<='" & strtodate & "' and filepath = '" & fpath & "'"
            ElseIf ststus.ToLower = "new" Or ststus.ToLower = "scanned" Then
                ' New and Scanned rows, like the Else case, read photoinfo on its own.
                strquery1 = "Select Filepath,isnull(caption,'') as caption,Source,(select description from centers where centercode=Sourcecode) as sourcename,isnull(city,'') as City,isnull(province_state,'') as Province_State,isnull(country_name,'') as Country_Name," _
                & "isnull(copyright,'') as Copyright,isnull(personality,'') as Personality,isnull(getphotohead(filepath,'" & strfromdate & "','" & strtodate & "','" & centercode & "'),'') as Status,isnull(photographer,''),isnull((select fontname from language where photoinfo.languagecode=languagecode),'1') as language,isnull(filesize,'') as filesize,convert(varchar(10),isnull(resolution,'')) as resolution,isnull(image_url,'') as image_url from photoinfo " _
               & "where  photodate>='" & strfromdate & "' and photodate<='" & strtodate & "' and filepath = '" & fpath & "'"
            ElseIf ststus.ToLower = "assigned" Or ststus.ToLower = "attached" Then
                ' Assigned and Attached rows also join storypictures and
                ' storypageassignmentdetails to get pageno, editionname and storycode. The join
                ' can return several rows, but only row 0 is read.
                strquery1 = "Select p.Filepath,isnull(p.caption,'') as caption,p.Source,(select description from centers where centercode=p.Sourcecode) as sourcename,isnull(p.city,'') as City,isnull(p.province_state,'') as Province_State,isnull(p.country_name,'') as Country_Name," _
                & "isnull(p.copyright,'') as Copyright,isnull(p.personality,'') as Personality,isnull(getphotohead(filepath,'" & strfromdate & "','" & strtodate & "','" & centercode & "'),'') as Status,isnull(p.photographer,'')," & _
                "isnull((select fontname from language where p.languagecode=languagecode),'1') as language,isnull(p.filesize,'') as filesize,convert(varchar(10),isnull(p.resolution,'')) as resolution,isnull(p.image_url,'') as image_url,t.pageno as pageno,(select description from editions where editioncode=t.edsupcode) as editionname,s.storycode from photoinfo p,storypictures s,storypageassignmentdetails t " _
               & "where  photodate>='" & strfromdate & "' and photodate<='" & strtodate & "' and s.storycode=t.storycode and p.filepath=s.path and s.path = '" & fpath & "'"
            Else
                strquery1 = "Select Filepath,isnull(caption,'') as caption,Source,(select description from centers where centercode=Sourcecode) as sourcename,isnull(city,'') as City,isnull(province_state,'') as Province_State,isnull(country_name,'') as Country_Name," & _
                "isnull(copyright,'') as Copyright,isnull(personality,'') as Personality,isnull(getphotohead(filepath,'" & strfromdate & "','" & strtodate & "','" & centercode & "'),'') as Status,isnull(photographer,''),isnull((select fontname from language where photoinfo.languagecode=languagecode),'1') as language,isnull(filesize,'') as filesize,convert(varchar(10),isnull(resolution,'')) as resolution,isnull(image_url,'') as image_url from photoinfo " _
               & "where  photodate>='" & strfromdate & "' and photodate<='" & strtodate & "' and filepath = '" & fpath & "'"
            End If
            ' Each query is passed through convertquery.changequery before it runs.
            strquery1 = convertquery.changequery(strquery1)
            dsimages.Dispose()
            dsimages = Nothing
            dsimages = conn.getqueryresult(strquery1)
            If dsimages.Tables(0).Rows.Count > 0 Then
                ' The preview path depends on the Status column returned by the query, not on the
                ' grid status. For example, an ASSIGNED row with path \CENTERSTORIES\A.TIF becomes
                ' \SEMIPROCESSEDIMAGE\A.JPG. ATTACHED and SCANNED rows use PROCESSEDIMAGE, and any
                ' other status uses PICTURES\LARGE.
                fname = UCase(dsimages.Tables(0).Rows(0)("filepath")).ToString()
                ext = System.IO.Path.GetExtension(fname)
                If dsimages.Tables(0).Rows(0)("status").ToString.ToUpper = "ATTACHED" Or dsimages.Tables(0).Rows(0)("status").ToString.ToUpper = "SCANNED" Then
                    fname = fname.Replace("CENTERSTORIES", "PROCESSEDIMAGE").Replace(ext, ".JPG")
                ElseIf dsimages.Tables(0).Rows(0)("status").ToString.ToUpper = "ASSIGNED" Then
                    fname = fname.Replace("CENTERSTORIES", "SEMIPROCESSEDIMAGE").Replace(ext, ".JPG")
                Else
                    fname = fname.Replace("CENTERSTORIES", "PICTURES\LARGE").Replace(ext, ".JPG")
                End If
                ' Tag keeps the path before the server name and pathchnage are applied. Only the
                ' load call uses the converted form.
                pbxPreview.Tag = fname
                ' WaitOnLoad is False so LoadAsync returns at once and the UI keeps responding
                ' while the picture loads.
                pbxPreview.WaitOnLoad = False
                pbxPreview.LoadAsync(changepath.pathchnage(changepath.Add_ServerName(fname)))

                If dsimages.Tables(0).Rows.Count > 0 Then
                    ' Index 11 is the language column by the select order. It holds a font name,
                    ' or '1' when no language row matches.
                    txtcaption.Font = New Font(dsimages.Tables(0).Rows(0)(11).ToString(), txtcaption.Font.Size)
                    txtcaption.Text = dsimages.Tables(0).Rows(0)(1).ToString()
                    txtcity.Text = dsimages.Tables(0).Rows(0)("city").ToString()
                    txtcountry.Text = dsimages.Tables(0).Rows(0)("country_name").ToString()
                    txtcopyright.Text = dsimages.Tables(0).Rows(0)("copyright").ToString()
                    txtpersonality.Text = dsimages.Tables(0).Rows(0)("personality").ToString()
                    ' Two values are joined with a backslash, e.g. filesize 200KB and resolution
                    ' 300 give 200KB\300. The source field follows the same pattern.
                    txtfilesize.Text = dsimages.Tables(0).Rows(0)("filesize").ToString() & "\" & dsimages.Tables(0).Rows(0)("resolution").ToString()
                    txtsource1.Text = dsimages.Tables(0).Rows(0)("source").ToString() & "\" & dsimages.Tables(0).Rows(0)("sourcename").ToString()
                    strarr = dsimages.Tables(0).Rows(0)("filepath").ToString().Split("\")
                    ' The last backslash segment of filepath is the file name, e.g. ...\X\A.TIF
                    ' gives A.TIF, followed by a backslash and image_url.
                    txtfilename.Text = strarr(UBound(strarr)) & "\" & dsimages.Tables(0).Rows(0)("image_url").ToString()
                    ' Index 10 is the unnamed isnull(photographer,'') column.
                    txtphotographer.Text = dsimages.Tables(0).Rows(0)(10).ToString()
                    txtedition.Text = ""
                    txtpage.Text = ""
                End If
                ' Edition and page were cleared above. They are filled only on the path whose
                ' query selects editionname and pageno.
                If LCase(cmdcenter.Text) <> "agency" And (ststus.ToLower = "assigned" Or ststus.ToLower = "attached") Then
                    txtedition.Text = dsimages.Tables(0).Rows(0).Item("editionname").ToString()
                    txtpage.Text = dsimages.Tables(0).Rows(0).Item("pageno").ToString()
                End If
            End If
        Catch ex As Exception
            MsgBox("DataGridViewPicture_CellStateChanged," & ex.Message)
            getfunction.createLogFile("DataGridViewPicture_CellStateChanged" & " :" & ex.Message)
        End Try
    End Sub
    Private Sub DTPfromdate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTPfromdate.ValueChanged
        Try
            ' cavarcode is compared case-sensitively here, unlike the LCase checks in the menu
            ' handlers.
            If cavarcode = "Arc_Bas" Then
                If Me.DTPfromdate.Value > Me.DTPtodate.Value Then
                    MsgBox("Fromdate cann't be greater then Todate", MsgBoxStyle.Critical, "Galvevo")
                    ' Setting DTPfromdate.Value can raise this handler again before DTPtodate
                    ' moves. The nested call then checks the reset start against the old end date.
                    Me.DTPtodate.Enabled = False
                    Me.DTPfromdate.Enabled = False
                    ' Under Arc_Bas a bad start resets to yesterday at definetime, and the end
                    ' becomes one day later.
                    Me.DTPfromdate.Value = Format(Date.Today.AddDays(-1), dformat1 & definetime)
                    Me.DTPtodate.Value = Me.DTPfromdate.Value.AddDays(1)
                    Me.DTPtodate.Enabled = True
                    Me.DTPfromdate.Enabled = True
                ElseIf Me.DTPfromdate.Value > Format(Date.Today, dformat1 & definetime) Then
                    MsgBox("Date cann't be greater then today's date", MsgBoxStyle.Critical, "Galvevo")
                    Me.DTPtodate.Enabled = False
                    Me.DTPfromdate.Enabled = False
                    Me.DTPfromdate.Value = Format(Date.Today.AddDays(-1), dformat1 & definetime)
                    Me.DTPtodate.Value = Me.DTPfromdate.Value.AddDays(1)
                    Me.DTPtodate.Enabled = True
                    Me.DTPfromdate.Enabled = True
                ElseIf Me.DTPfromdate.Value > Me.DTPtodate.Value Then
                    MsgBox("Start date cann't be greater then end date", MsgBoxStyle.Critical, "Galvevo")
                    Me.DTPtodate.Enabled = False
                    Me.DTPfromdate.Enabled = False
                    Me.DTPfromdate.Value = Format(Date.Today, dformat1 & definetime)
                    Me.DTPtodate.Value = Me.DTPfromdate.Value.AddDays(1)
                    Me.DTPtodate.Enabled = True
                    Me.DTPfromdate.Enabled = True
                End If
            ElseIf cavarcode = "App_bas" Then
                ' App_bas checks only the order, so a start date after today is accepted.
                If Me.DTPfromdate.Value > Me.DTPtodate.Value Then
                    MsgBox("Start date cann't be greater then end date", MsgBoxStyle.Critical, "Galvevo")
                    Me.DTPfromdate.Value = Format(Date.Today, dformat1 & definetime)
                    Me.DTPtodate.Enabled = False
                    Me.DTPfromdate.Enabled = False
                    Me.DTPfromdate.Value = Format(Date.Today, dformat1 & definetime)
                    Me.DTPtodate.Value = Me.DTPfromdate.Value.AddDays(1)
                    Me.DTPtodate.Enabled = True
                    Me.DTPfromdate.Enabled = True
                End If
            Else
                ' Other roles check the future date first, then the order. Both reset to today,
                ' with the end one day later.
                If Me.DTPfromdate.Value > Format(Date.Today, dformat1 & definetime) Then
                    MsgBox("Date cann't be greater then today's date", MsgBoxStyle.Critical, "Galvevo")
                    Me.DTPtodate.Enabled = False
                    Me.DTPfromdate.Enabled = False
                    Me.DTPfromdate.Value = Format(Date.Today, dformat1 & definetime)
                    Me.DTPtodate.Value = Me.DTPfromdate.Value.AddDays(1)
                    Me.DTPtodate.Enabled = True
                    Me.DTPfromdate.Enabled = True
                ElseIf Me.DTPfromdate.Value > Me.DTPtodate.Value Then
                    MsgBox("Start date cann't be greater then end date", MsgBoxStyle.Critical, "Galvevo")
                    Me.DTPfromdate.Value = Format(Date.Today, dformat1 & definetime)
                    Me.DTPtodate.Enabled = False
                    Me.DTPfromdate.Enabled = False
                    Me.DTPfromdate.Value = Format(Date.Today, dformat1 & definetime)
                    Me.DTPtodate.Value = Me.DTPfromdate.Value.AddDays(1)
                    Me.DTPtodate.Enabled = True
                    Me.DTPfromdate.Enabled = True
                End If
            End If
        Catch ex As Exception
            ' Errors are shown and logged, not rethrown.
            MsgBox("DTPfromdate_ValueChanged," & ex.Message)
            getfunction.createLogFile("DTPfromdate_ValueChanged" & " :" & ex.Message)
        End Try
    End Sub


End Class
