' Builds and runs SQL for a picture search form, fills source lists from the desk choice, and lets
' the user copy the selected picture's file or view its log description. The search, advanced
' search and refresh buttons call fillpictures, while Create_Query puts together the filter from a
' status label, source, desk, search text and date range. saveaspicture reads the Filename and
' Status cells of the selected grid row to find the stored path, and the two save handlers copy
' that path after passing it through changepath. Text taken from controls goes through sqltext
' before it is placed inside quoted SQL literals.
Imports System.IO

Partial Public Class Frmpictures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every single quote so the value can sit between quotes in a SQL literal, for example
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function sqltext(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Adds one description per returned row to cmdadvsource without clearing it first, so each
    ''' call appends the whole list again after whatever items are already there.
    ''' </summary>
    Private Sub cmddesk_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim ds As DataSet, i As Integer
            Dim query As String
            ' Only index 1 picks the agency list; any other index, including -1 when nothing is
            ' selected, takes the centers-for-desk branch.
            If cmdadvsource.SelectedIndex = 1 Then
                query = "Select Description,centercode from Agency order by description"
            Else
                ' Centers are those linked through centerstorycodes to the desk whose description
                ' equals the current cmdadvdesk text.
                query = "Select a.Description,a.Centercode from centers a,centerstorycodes b where b.deskcode=(Select deskcode from desks where desks.description='" & sqltext(cmdadvdesk.Text) & "') and a.centercode=b.centercode order by a.description"
            End If

            ' Only the first column (the description) of each row is used; the code column is
            ' fetched but not read.
            ds = conn.getqueryresult(query)
            If ds.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    cmdadvsource.Items.Add(ds.Tables(0).Rows(i).ItemArray(0).ToString)
                Next
            End If
            ' The label reads "Agencies" only when the source text is exactly "Agency"; every
            ' other text, including empty, gives "Centers".
            If cmdadvsource.Text = "Agency" Then
                Label7.Text = "Agencies"
            ElseIf cmdadvsource.Text = "Centers" Then
                Label7.Text = "Centers"
            Else
                Label7.Text = "Centers"
            End If

        Catch ex As Exception
            MsgBox("cmddesk_SelectedValueChanged" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmddesk_SelectedValueChanged :" & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Refills cmdadvcenter ("All" first), not cmdadvsource, using the first column of each returned row.
    ''' </summary>
    Private Sub cmdsource_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim ds As DataSet, i As Integer
            Dim query As String
            ' The branch is chosen by cmdadvsource's index, so the list filled here depends on the
            ' source choice, not on the control being refilled.
            If cmdadvsource.SelectedIndex = 1 Then
                query = "Select Description,agencycode from Agency order by description"
            Else
                query = "Select a.Description,a.Centercode from centers a,centerstorycodes b where b.deskcode=(Select deskcode from desks where desks.description='" & sqltext(cmdadvdesk.Text) & "') and a.centercode=b.centercode order by a.description"
            End If


            ds = conn.getqueryresult(query)
            ' Clearing and then adding "All" first keeps "All" at index 0 ahead of the database
            ' rows on every refill.
            cmdadvcenter.Items.Clear()
            cmdadvcenter.Items.Add("All")
            If ds.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    cmdadvcenter.Items.Add(ds.Tables(0).Rows(i).ItemArray(0).ToString)
                Next
            End If

            If cmdadvsource.Text = "Agency" Then
                Label7.Text = "Agencies"
            ElseIf cmdadvsource.Text = "Centers" Then
                Label7.Text = "Centers"
            Else
                Label7.Text = "Centers"
            End If

        Catch ex As Exception
            MsgBox("cmdsource_SelectedIndexChanged" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmdsource_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the finished SQL text as an Object; if any step throws, a message is shown and
    ''' logged and the function ends without a return value, giving Nothing to the caller.
    ''' </summary>
    Public Function Create_Query()
        Try
            Dim enddate As String
            Dim startdate As String
            Dim query As String
            Dim ds As DataSet = New DataSet
            Dim query1 As String = ""

            ' Both branches take the range from startingdate and endingdate, so the comparison
            ' with definetime does not change the dates used.
            If Format(DTPtotime.Value, "hh:mm:ss") = definetime And Format(DTPfromtime.Value, "hh:mm:ss") = definetime Then
                startdate = startingdate()
                enddate = endingdate()
            Else
                startdate = startingdate()
                enddate = endingdate()
            End If

            ' Each status test checks the advanced combo or the simple combo, and the first label
            ' that matches in this order wins: advanced "New" with simple "Assigned" gives the
            ' Assigned query.
            If cmdadvsorting.Text = "Assigned" Or cmdsorting.Text = "Assigned" Then
                ' Assigned means converted photos sent to the scanner whose storypictures row is
                ' not yet scanned and has a non-empty Semiimagepath; the filename column comes
                ' from that semi image path.
                query1 = "Select s.Semiimagepath as Filename,p.photodate,getphotohead(p.filepath,'" & startdate & "','" & enddate & "',p.employeecode) as Status,(select description from desks where desks.deskcode=p.deskcode) as Desk,(select description from centers where centers.centercode=p.sourcecode) as Source1,p.Source from photoinfo p,storypictures s where  converted='1' and s.path=p.filepath and s.deskcode=p.deskcode and (s.Scan is NULL  or s.Scan='0') and (s.SemiImagePath <> '' or s.SemiImagePath <> NULL ) and (Semiimagepath<>'' and Semiimagepath is not null) and toscanner='1'"
            ElseIf cmdadvsorting.Text = "Attached" Or cmdsorting.Text = "Attached" Then
                ' Attached means scanned rows that carry a story code, limited to the user's desk
                ' or photos on desk 1; Scanned below differs only in requiring an empty story
                ' code.
                query1 = "Select s.ProcessImagepath as Filename,p.photodate,getphotohead(p.filepath,'" & startdate & "','" & enddate & "',p.employeecode) as Status,(select description from desks where desks.deskcode=p.deskcode) as Desk,(select description from centers where centers.centercode=p.sourcecode) as Source1,p.Source from photoinfo p,storypictures s where  s.scan='1' and s.storycode<>'' and P.filepath=S.path  and (s.Deskcode=" & userdeskcode & " or p.deskcode=1)"
            ElseIf cmdadvsorting.Text = "New" Or cmdsorting.Text = "New" Then
                query1 = "Select p.filepath as Filename,p.photodate,getphotohead(p.filepath,'" & startdate & "','" & enddate & "',p.employeecode) as Status,(select description from desks where desks.deskcode=p.deskcode) as Desk,(select description from centers where centers.centercode=p.sourcecode) as Source1,p.Source from photoinfo p where (toscanner='0' or toscanner is null) and converted='1'"
            ElseIf cmdadvsorting.Text = "Scanned" Or cmdsorting.Text = "Scanned" Then
                query1 = "Select s.ProcessImagepath as Filename,p.photodate,getphotohead(p.filepath,'" & startdate & "','" & enddate & "',p.employeecode) as Status,(select description from desks where desks.deskcode=p.deskcode) as Desk,(select description from centers where centers.centercode=p.sourcecode) as Source1,p.Source from photoinfo p,storypictures s where  s.scan='1' and s.storycode='' and P.filepath=S.path  and (s.Deskcode=" & userdeskcode & " or p.deskcode=1)"
            ElseIf cmdadvsorting.Text = "Transfer In" Or cmdsorting.Text = "Transfer In" Then
                ' The left join keeps photos that have no storypictures row; photos here sit on
                ' desk 1 or an empty desk and came from a parent desk other than the user's, and
                ' the source column is named Sourcename rather than Source1.
                query1 = "Select p.filepath as Filename,p.photodate,getphotohead(p.filepath,'" & startdate & "','" & enddate & "',p.employeecode) as Status,(select description from desks where desks.deskcode=p.deskcode) as Desk,(select description from centers where centers.centercode=p.sourcecode) as Sourcename,p.Source from photoinfo p  LEFT OUTER JOIN Storypictures s on s.path=p.filepath where p.parentdeskcode<>" & userdeskcode & " And p.Deskcode IN ('1','') "
            ElseIf cmdadvsorting.Text = "Transfer Out" Or cmdsorting.Text = "Transfer Out" Then
                query1 = "Select p.filepath as Filename,p.photodate,getphotohead(p.filepath,'" & startdate & "','" & enddate & "',p.employeecode) as Status,(select description from desks where desks.deskcode=p.deskcode) as Desk,(select description from centers where centers.centercode=p.sourcecode) as Sourcename,p.Source from photoinfo p  LEFT OUTER JOIN Storypictures s on s.path=p.filepath where  p.Deskcode<>'" & userdeskcode & "' and p.parentdeskcode=" & userdeskcode & " "
            Else
                ' The fallback lists converted photos with any scanner flag and returns the desk
                ' under the column name description; it still aliases photoinfo as p, so the p.
                ' filters appended below apply.
                query1 = "Select filepath as Filename,photodate,getphotohead(filepath,'" & startdate & "','" & enddate & "',employeecode) as Status,desks.description,Source,(select description from centers where centers.centercode=sourcecode) as Sourcename from photoinfo p,desks where desks.deskcode=p.deskcode and converted=1 and (Toscanner is null or Toscanner = 0 or Toscanner = 1)"
            End If
            ' Source text other than "Centers" or "Agency" adds no source condition.
            If cmdadvsource.Text = "Centers" Then
                query1 = query1 + " and p.Source='Center'"
            ElseIf cmdadvsource.Text = "Agency" Then
                query1 = query1 + " and p.Source='Agency'"
            End If
            ' The advanced desk wins over the simple one; a photo matches when either its current
            ' desk or its parent desk has that description, compared after trimming spaces.
            If cmdadvdesk.Text <> "All" Then
                query1 = query1 & " and (p.deskcode=(select deskcode from desks where description='" & sqltext(Trim(cmdadvdesk.Text)) & "') or p.parentdeskcode=(select deskcode from desks where description='" & sqltext(Trim(cmdadvdesk.Text)) & "'))"
            ElseIf cmddesk.Text <> "All" Then
                query1 = query1 & " and (p.deskcode=(select deskcode from desks where description='" & sqltext(Trim(cmddesk.Text)) & "') or p.parentdeskcode=(select deskcode from desks where description='" & sqltext(Trim(cmddesk.Text)) & "'))"
            ElseIf cmdadvdesk.Text = "All" Then
                ' With desk All, rows are limited to the desk codes in the user's Bo permission
                ' CRITERIA, with '~' around both sides. For CRITERIA "3~7" the searched text is
                ' "~3~7~": desk 7 looks for "~7~", finds it and is kept, while desk 5 (and desk 1
                ' against CRITERIA "13") gets 0 and is dropped. If the user has no such permission
                ' row, the subquery is NULL, charindex returns NULL, and no rows pass.
                query1 = query1 & " and charindex('~' + convert(varchar(255),p.deskcode) + '~' ,(select ('~'+ CRITERIA + '~') as CRITERIA from userpermissions where EMPLOYEECODE='" & Empcode & "' and PERMISSIONCODE='Bo'))>0"
            ElseIf cmddesk.Text = "All" Then
                query1 = query1 & " and charindex('~' + convert(varchar(255),p.deskcode) + '~' ,(select ('~'+ CRITERIA + '~') as CRITERIA from userpermissions where EMPLOYEECODE='" & Empcode & "' and PERMISSIONCODE='Bo'))>0"
            End If
            ' Simple search text wins over advanced text; it matches a substring of Filepath or
            ' the whole Caption, so "flood" finds /img/flood_01.jpg but only a caption equal to
            ' "flood".
            If txtsearch.Text <> "" Then
                query1 = query1 & " and (Filepath like '%" & sqltext(txtsearch.Text) & "%' or Caption='" & sqltext(txtsearch.Text) & "')"
            ElseIf txtadvsearch.Text <> "" Then
                query1 = query1 & " and (Filepath like '%" & sqltext(txtadvsearch.Text) & "%' or Caption='" & sqltext(txtadvsearch.Text) & "')"
            End If
            ' Both ends of the range are inclusive, and the values are compared as the text
            ' produced by startingdate and endingdate.
            query1 = query1 & " and photodate>='" & startdate & "' and photodate<='" & enddate & "'"
            query = query1
            Return query
        Catch ex As Exception
            MsgBox("Create_Query" & ex.Message)
            getfunction.createLogFile("Frmpictures_Create_Query :" & ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' After the grid is filled, the typed text is added to the search box's drop-down list on
    ''' every click, even when empty or already listed.
    ''' </summary>
    Private Sub Cmdsearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Search.Click
        Try
            fillpictures()

            txtsearch.Items.Add(txtsearch.Text)
        Catch ex As Exception
            MsgBox("Cmdsearch_Click" & ex.Message)
            getfunction.createLogFile("Frmpictures_Cmdsearch_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the stored path of the picture in the selected grid row: Scanned and Attached rows
    ''' are looked up in Storypictures by currentdate, all others in photoinfo by photodate, both
    ''' within the current date range.
    ''' </summary>
    Public Function saveaspicture()
        Try
            Dim filename As String
            Dim ds As DataSet
            Dim query As String
            Dim enddate As String
            Dim startdate As String
            ds = New DataSet
            If Format(DTPtotime.Value, "hh:mm:ss") = definetime And Format(DTPfromtime.Value, "hh:mm:ss") = definetime Then
                startdate = startingdate()
                enddate = endingdate()
            Else
                startdate = startingdate()
                enddate = endingdate()
            End If
            Dim gridrowid As String = getfunction.getgridrowid(DataGridViewPicture)
            Dim picname As String = getfunction.getgridval(DataGridViewPicture, "Filename", gridrowid)
            Dim status As String = getfunction.getgridval(DataGridViewPicture, "Status", gridrowid)
            ' The status text compared here is the Status cell filled by getphotohead in the
            ' search query.
            If status = "Scanned" Or status = "Attached" Then
                ' The like pattern '%name' matches paths that end with the grid filename, and the
                ' first matching row is taken when several match.
                query = "Select processimagepath from Storypictures where  currentdate>='" & startdate & "' and currentdate<='" & enddate & "' and path like '%" & sqltext(picname) & "' " & mysqllike() & ""
                query = convertquery.changequery(query)
                ds = conn.getqueryresult(query)
                ' Reading Rows(0) throws when the query returns no rows; the message is shown and
                ' filename keeps its initial Nothing, which is then returned.
                Try
                    filename = ds.Tables(0).Rows(0).ItemArray(0).ToString
                Catch
                    MessageBox.Show("There Is No Picture In Record")

                End Try
            Else
                Try
                    query = "Select Filepath from photoinfo where  photodate>='" & startdate & "' and photodate<='" & enddate & "' and filepath like '%" & sqltext(picname) & "' " & mysqllike() & ""
                    query = convertquery.changequery(query)
                    ds = conn.getqueryresult(query)
                    filename = ds.Tables(0).Rows(0).ItemArray(0).ToString
                Catch
                    MessageBox.Show("There Is No Picture In Record")

                End Try
            End If
            ' Assigning to the function name sets the value returned to the caller.
            saveaspicture = filename
        Catch ex As Exception
            MsgBox("saveaspicture" & ex.Message)
            getfunction.createLogFile("Frmpictures_saveaspicture :" & ex.Message)
        End Try

    End Function
    Public Function browsepicture()

    End Function

    ''' <summary>
    ''' The source path is looked up before the dialog opens, so the lookup and its messages appear
    ''' even if the user then cancels.
    ''' </summary>
    Private Sub cmdsavepicture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Save.Click
        Try
            Dim filename As String
            Dim destfile As String
            destfile = saveaspicture()
            SaveFileDialog1.Filter = "JPEG Format|*.jpg|TIFF Format|*.tif|BMP Format|*.bmp"
            SaveFileDialog1.ShowDialog()
            filename = SaveFileDialog1.FileName
            ' In Visual Basic a string compared with Nothing equals the empty string, so an empty
            ' file name also skips the copy.
            If filename <> Nothing Then
                ' The stored path is passed through Add_ServerName and then pathchnage before
                ' copying; overwrite is True, so an existing file at the target is replaced, and
                ' the bytes are copied unchanged whatever format filter was chosen.
                File.Copy(changepath.pathchnage(changepath.Add_ServerName(destfile)), filename, True)
            End If

        Catch ex As Exception
            MsgBox("cmdsavepicture_Click" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmdsavepicture_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub Cmdadvsearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmdadvsearch.Click
        Try
            fillpictures()
        Catch ex As Exception
            MsgBox("Cmdadvsearch_Click" & ex.Message)
            getfunction.createLogFile("Frmpictures_Cmdadvsearch_Click :" & ex.Message)
        End Try
    End Sub


    Private Sub cmdadvrefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdadvrefresh.Click
        Try
            fillpictures()
        Catch ex As Exception
            MsgBox("cmdadvrefresh_Click" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmdadvrefresh_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as cmdsavepicture_Click, but confirms with a message box after the copy.
    ''' </summary>
    Private Sub cmdsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            Dim filename As String
            Dim destpath As String
            destpath = saveaspicture()
            SaveFileDialog1.Filter = "JPEG Format|*.jpg|TIFF Format|*.tif|BMP Format|*.bmp"
            SaveFileDialog1.ShowDialog()
            filename = SaveFileDialog1.FileName
            If filename <> "" Then
                File.Copy(changepath.pathchnage(changepath.Add_ServerName(destpath)), filename, True)
                MsgBox("Successfully Save", MsgBoxStyle.Information, "Galvevo")
            End If

        Catch ex As Exception
            MsgBox("cmdsave_Click" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmdsave_Click :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the description of the first photolog row whose file path contains the selected grid
    ''' row's filename; when no row matches, nothing is shown.
    ''' </summary>
    Private Function picturereport()
        Try
            Dim newsText As String
            Dim row As String
            Dim filename As String
            Dim query As String
            Dim ds As DataSet
            row = getfunction.getgridrowid(DataGridViewPicture)
            filename = getfunction.getgridval(DataGridViewPicture, "Filename", row)
            query = "Select description from photolog where filepath like '%" & sqltext(filename) & "%'" & mysqllike() & ""
            ds = conn.getqueryresult(query)
            If ds.Tables(0).Rows.Count > 0 Then
                ' The description column is read by name, and only the first matching row is used.
                newsText = ds.Tables(0).Rows(0)("description").ToString
                frmphotoinformation.txtphotoinfo.Text = newsText
                frmphotoinformation.Show()

            End If


        Catch ex As Exception
            MsgBox("picturereport" & ex.Message)
            getfunction.createLogFile("Frmpictures_picturereport :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Toggles the check value in column 0 of the row holding the last cell in the selection, and
    ''' only when that row's first cell is itself selected.
    ''' </summary>
    Private Sub DataGridViewPicture_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPicture.CellContentClick
        Try
            Dim rowid As String
            Dim cel As DataGridViewCell
            ' After the loop rowid holds the row index of the last cell enumerated, stored as text
            ' and converted back to an index below.
            For Each cel In DataGridViewPicture.SelectedCells
                rowid = cel.RowIndex
            Next
            If (DataGridViewPicture.Rows(rowid).Cells(0).Selected = True) Then
                ' The cell value is compared with True through late binding, so any value that is
                ' not True is set to True.
                If DataGridViewPicture.Rows(rowid).Cells(0).Value = True Then
                    DataGridViewPicture.Rows(rowid).Cells(0).Value = False
                Else
                    DataGridViewPicture.Rows(rowid).Cells(0).Value = True
                End If

            End If
        Catch ex As Exception
            MsgBox("DataGridViewPicture_CellContentClick" & ex.Message)
            getfunction.createLogFile("Frmpictures_DataGridViewPicture_CellContentClick :" & ex.Message)
        End Try
    End Sub

    Private Sub cmdrefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Refresh.Click
        Try
            fillpictures()
        Catch ex As Exception
            MsgBox("cmdrefresh_Click" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmdrefresh_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub cmdbrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Browes.Click
    End Sub

    Private Sub cmdreport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Report.Click
        Try
            picturereport()
        Catch ex As Exception
            MsgBox("cmdreport_Click" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmdreport_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Close.Click
        Try
            ' Dispose closes the form and releases its handle, so this instance cannot be shown
            ' again afterwards.
            Me.Dispose()
        Catch ex As Exception
            MsgBox("cmdclose_Click" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmdclose_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub cmdadvbrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdadvbrowse.Click
    End Sub

    Private Sub cmdadvreport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdadvreport.Click
        Try
            ' Same report as the simple Report button, based on the currently selected grid row.
            picturereport()
        Catch ex As Exception
            MsgBox("cmdadvreport_Click" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmdadvreport_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub cmdadvclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdadvclose.Click
        Try
            Me.Dispose()
        Catch ex As Exception
            MsgBox("cmdadvclose_Click" & ex.Message)
            getfunction.createLogFile("Frmpictures_cmdadvclose_Click :" & ex.Message)
        End Try
    End Sub
End Class
