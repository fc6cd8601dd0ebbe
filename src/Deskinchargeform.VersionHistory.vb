' Builds and shows a story's version history for the desk-in-charge form, and handles several menu
' actions and small helpers for the same form. The history routine reads storyinfo rows through
' conn.getqueryresult and resolves employee, agency, center, desk and transfer details with
' further queries. It writes display lines into a new versiondetails form's lstversionhistory and
' keeps lstversionhistory1 aligned with one storycode~version key per line. A story whose
' TransferStoryCode is shorter than three characters is listed on its own; otherwise the routine
' walks from story to story through TransferStoryCode until a lookup returns no rows. The menu
' handlers read the selected row of DataGridViewStory, open other forms or resize Splittools, and
' every routine here reports exceptions with a message box and getfunction.createLogFile.
Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    '----version history---------------------------------------------
    Public Function versionhistory(ByVal storycodea)
        ' Takes a story code, works out which story to list, and fills a versiondetails form with
        ' one or more text lines per version. Nothing is ever assigned to the function result, so
        ' callers get Nothing back.
        Try
            Dim i As Integer
            Dim sql As String
            Dim ds As DataSet
            ' ds1 is reused for every single lookup and ds2 holds storytransfer rows. name
            ' collects the current display line; it starts as Nothing, which VB concatenation
            ' treats as an empty string.
            Dim ds1, ds2 As New DataSet
            Dim name As String = Nothing

            ' An empty code, or Nothing, which VB compares equal to an empty string, skips all
            ' work.
            If storycodea <> "" Then
                Dim storycode As String = storycodea
                ' Looks one step forward: a storyinfo row whose TransferStoryCode equals the given
                ' code carries this story as its transfer source, and if such a row exists its
                ' storycode replaces the input. Single quotes are doubled so the code stays one
                ' SQL literal.
                sql = "select storycode  from storyinfo where TransferStoryCode='" & Replace(storycodea, "'", "''") & "'"
                ds = conn.getqueryresult(sql)
                If ds.Tables(0).Rows.Count > 0 Then
                    storycode = ds.Tables(0).Rows(0).Item("storycode").ToString
                    sql = "select storycode from storyinfo where TransferStoryCode='" & Replace(ds.Tables(0).Rows(0).Item("storycode").ToString, "'", "''") & "'"

                    ds.Dispose()
                    ds = Nothing
                    ds = conn.getqueryresult(sql)
                End If
                ' ds is disposed here in both cases before it is reused for the main query.
                ds.Dispose()
                ds = Nothing

                ' Returns every version row of the chosen story, lowest version first. The desk
                ' description comes from a correlated subquery, and isnull turns null
                ' TransferStoryCode, author and owner into empty strings so the Len and Trim tests
                ' below work on text.
                sql = "select storycode,isnull(TransferStoryCode,'') as TransferStoryCode,(select description from desks where desks.deskcode=storyinfo.deskcode) as desk,status,version,source,sourcecode,storydate,isnull(author,'') as author,isnull(owner,'') as owner from storyinfo where storycode='" & Replace(storycode, "'", "''") & "' order by version"

                sql = convertquery.changequery(sql)

                ds = conn.getqueryresult(sql)
                ' A code with no storyinfo rows ends the function silently, with no form shown.
                If ds.Tables(0).Rows.Count = 0 Then Exit Function

                ' ItemArray(1) is TransferStoryCode. A value shorter than three characters, such
                ' as the empty string from isnull, is treated as no transfer, so only this story's
                ' own versions are listed. A longer value sends control to the chain walk in the
                ' Else branch.
                If Len(ds.Tables(0).Rows(0).ItemArray(1).ToString) < 3 Then

                    Dim versionform As New versiondetails
                    Dim displayname As String
                    With versionform
                        ' lstversionhistory gets the descriptive lines, which can be several per
                        ' version. lstversionhistory1 gets "storycode~version" once per line.
                        For i = 0 To ds.Tables(0).Rows.Count - 1
                            ' A first version with an author and a non-zero numeric source code is
                            ' credited to the author. Val returns 0 for text that does not start
                            ' with a number, so such codes fall through to the source lookup.
                            ' Comparing the Version text with 1 relies on late-bound conversion,
                            ' so "1" matches.
                            If (ds.Tables(0).Rows(i).Item("Version").ToString = 1) And (Trim(ds.Tables(0).Rows(i).Item("Author").ToString) <> "") And Val(Trim(ds.Tables(0).Rows(i).Item("Sourcecode").ToString)) <> 0 Then
                                sql = "select displayname from employee where employeecode='" & Replace(Trim(ds.Tables(0).Rows(i).Item("Author").ToString), "'", "''") & "'"
                                ds1 = conn.getqueryresult(sql)
                                If ds1.Tables(0).Rows.Count > 0 Then
                                    name = name & "  AUTHOR :  " & ds1.Tables(0).Rows(0).Item("displayname").ToString
                                End If
                                ds1.Dispose()
                                ds1 = Nothing
                            Else

                                ' Any other first version is credited to its source. Agency reads
                                ' the agency table, Center reads the centers table, and any other
                                ' Source value adds no text.
                                If ds.Tables(0).Rows(i).Item("Version").ToString = 1 Then

                                    If Trim(ds.Tables(0).Rows(i).Item("Source").ToString) = "Agency" Then
                                        ' The source code is read from row 0 of the result, which
                                        ' holds the lowest version because of the order by.
                                        sql = "select description from agency where agencycode=" & Val(Trim(ds.Tables(0).Rows(0).Item("Sourcecode").ToString))
                                        ds1 = conn.getqueryresult(sql)
                                        If ds1.Tables(0).Rows.Count > 0 Then
                                            name = name & " SOURCE : " & ds1.Tables(0).Rows(0).Item("description").ToString
                                        End If
                                        ds1.Dispose()
                                        ds1 = Nothing
                                    ElseIf Trim(ds.Tables(0).Rows(i).Item("Source").ToString) = "Center" Then
                                        sql = "select description from centers where centercode=" & Val(Trim(ds.Tables(0).Rows(0).Item("Sourcecode").ToString))
                                        ds1 = conn.getqueryresult(sql)
                                        If ds1.Tables(0).Rows.Count > 0 Then
                                            name = name & " SOURCE : " & ds1.Tables(0).Rows(0).Item("description").ToString
                                        End If
                                        ds1.Dispose()
                                        ds1 = Nothing
                                    End If

                                Else

                                    ' Versions other than 1 are credited to the owner as editor.
                                    ' displayname keeps that name for the approval text below.
                                    sql = "select displayname from employee where employeecode='" & Replace(Trim(ds.Tables(0).Rows(i).Item("owner").ToString), "'", "''") & "'"
                                    ds1 = conn.getqueryresult(sql)
                                    If ds1.Tables(0).Rows.Count > 0 Then
                                        name = name & " EDITED BY :  " & ds1.Tables(0).Rows(0).Item("displayname").ToString
                                        displayname = ds1.Tables(0).Rows(0).Item("displayname").ToString
                                    End If
                                    ds1.Dispose()
                                    ds1 = Nothing

                                    If Trim(ds.Tables(0).Rows(i).Item("Status").ToString) = "Approved" Then

                                        ' When owner and author differ, the line is restarted so
                                        ' that only the author's name appears as approver, and the
                                        ' EDITED BY text is dropped. When they match, the editor
                                        ' name saved above is appended as approver. Example: owner
                                        ' E2, author E7, status Approved gives " APPROVED BY :  "
                                        ' followed by E7's display name.
                                        If Trim(ds.Tables(0).Rows(i).Item("Owner").ToString) <> Trim(ds.Tables(0).Rows(i).Item("Author").ToString) Then
                                            sql = "select displayname from employee where employeecode='" & Replace(Trim(ds.Tables(0).Rows(i).Item("Author").ToString), "'", "''") & "'"
                                            ds1 = conn.getqueryresult(sql)
                                            If ds1.Tables(0).Rows.Count > 0 Then
                                                name = ""
                                                name = name & " APPROVED BY :  " & ds1.Tables(0).Rows(0).Item("displayname").ToString
                                            End If
                                            ds1.Dispose()
                                            ds1 = Nothing

                                        Else

                                            name = name & " APPROVED BY :  " & displayname
                                        End If

                                    End If

                                End If

                            End If

                            ' Date, status and version are appended to every row's line, whichever
                            ' branch ran above.
                            name = name & " DATETIME :  " & ds.Tables(0).Rows(i).Item("storydate").ToString
                            name = name & " STATUS :  " & ds.Tables(0).Rows(i).Item("Status").ToString


                            name = name & "      VERSION :    " & ds.Tables(0).Rows(i).Item("Version").ToString

                            ' Fetches the assignment details for this exact story and version,
                            ' joined to the assignment header on sno. Only the first returned row
                            ' is used.
                            sql = "Select assigneddate,assignedby,sad.assignedto from storyassignment sa, storyassignmentdetails sad where sad.storycode='" & Replace(ds.Tables(0).Rows(i).Item("Storycode").ToString, "'", "''") & "' and sad.versioncode = '" & Replace(ds.Tables(0).Rows(i).Item("version").ToString, "'", "''") & "' and sa.sno=sad.sno"
                            ds1 = conn.getqueryresult(sql)
                            If ds1.Tables(0).Rows.Count > 0 Then
                                ' An assignment splits the output. The version line is committed,
                                ' and a new line starts with the assignment date and the name of
                                ' whoever assigned it.
                                .lstversionhistory.Items.Add(name)
                                name = ""
                                name = name & " Assigneddate: " & ds1.Tables(0).Rows(0).Item("assigneddate").ToString
                                Dim ds12 As New DataSet
                                sql = "select displayname from employee where employeecode='" & Replace(Trim(ds1.Tables(0).Rows(0).Item("assignedby").ToString), "'", "''") & "'"
                                ds12 = conn.getqueryresult(sql)
                                If ds12.Tables(0).Rows.Count > 0 Then
                                    name = name & " ASSIGNED BY :   " & ds12.Tables(0).Rows(0).Item("displayname").ToString
                                End If

                                ' ItemArray(2) is assignedto. This lookup replaces ds1, so the
                                ' Dispose after End If releases the employee result. If the
                                ' assignee is found, the assigner line is committed and the
                                ' assignee starts a new line; otherwise the assigner text stays in
                                ' name and is added below.
                                sql = "select displayname from employee where employeecode='" & Replace(Trim(ds1.Tables(0).Rows(0).ItemArray(2).ToString), "'", "''") & "'"
                                ds1 = conn.getqueryresult(sql)
                                If ds1.Tables(0).Rows.Count > 0 Then
                                    .lstversionhistory.Items.Add(name)
                                    name = ""
                                    name = name & "  ASSIGNED TO  :   " & ds1.Tables(0).Rows(0).Item("displayname").ToString
                                End If
                            End If
                            ds1.Dispose()
                            ds1 = Nothing
                            ' Any text still pending for this version is committed, and name is
                            ' then cleared so the next row starts empty.
                            If Not name = "" Then .lstversionhistory.Items.Add(name)
                            name = ""
                            ' Pads lstversionhistory1 so that item k in it is the key for item k
                            ' of lstversionhistory. Example: if lstversionhistory grew from 4 to 7
                            ' items for storycode S9 version 2, three "S9~2" entries are added.
                            Do While .lstversionhistory1.Items.Count < .lstversionhistory.Items.Count
                                .lstversionhistory1.Items.Add(ds.Tables(0).Rows(i).Item("storycode").ToString & "~" & ds.Tables(0).Rows(i).Item("version").ToString)
                            Loop
                        Next
                        ' Show opens the form modelessly, so the method returns while the form
                        ' stays open.
                        versionform.Show()
                    End With
                Else
                    ' Walks the transfer chain. Each pass lists every version of the current
                    ' storycode and then moves storycode to that story's TransferStoryCode. A
                    ' value shorter than three characters becomes "0", and the first pass whose
                    ' query returns no rows leaves through Exit Do, after which the form is shown
                    ' with all collected lines.
                    Dim versionform As New versiondetails
                    Dim ds123 As New DataSet
                    ' version holds the editor's display name, the same role displayname has in
                    ' the other branch; it is not a version number.
                    Dim version As String
                    With versionform
                        Do
                            ' The same query as the main one, plus pickedby. TransferStoryCode
                            ' stays at ItemArray(1) even though storycode is selected twice.
                            sql = "select storycode,isnull(TransferStoryCode,'') as TransferStoryCode,(select description from desks where desks.deskcode=storyinfo.deskcode) as desk,storycode,status,version,source,sourcecode,storydate,isnull(author,'') as author,isnull(owner,'') as owner,isnull(pickedby,'') as pickedby   from storyinfo where storycode='" & Replace(storycode, "'", "''") & "' order by version"

                            sql = convertquery.changequery(sql)

                            ds123 = conn.getqueryresult(sql)
                            If ds123.Tables(0).Rows.Count > 0 Then
                                ' storycode is advanced before this pass's rows are listed. The
                                ' For loop reads only ds123, so the new value matters only for the
                                ' next pass.
                                storycode = ds123.Tables(0).Rows(0).ItemArray(1).ToString
                                If Len(ds123.Tables(0).Rows(0).ItemArray(1).ToString) < 3 Then
                                    storycode = "0"
                                End If
                                For i = 0 To ds123.Tables(0).Rows.Count - 1
                                    ' name is cleared at the start of each row.
                                    name = ""

                                    If (ds123.Tables(0).Rows(i).Item("Version").ToString = 1) And (Trim(ds123.Tables(0).Rows(i).Item("Author").ToString) <> "") And Val(Trim(ds123.Tables(0).Rows(i).Item("Sourcecode").ToString)) <> 0 Then
                                        sql = "select displayname from employee where employeecode='" & Replace(Trim(ds123.Tables(0).Rows(i).Item("Author").ToString), "'", "''") & "'"
                                        ds1 = conn.getqueryresult(sql)
                                        If ds1.Tables(0).Rows.Count > 0 Then
                                            name = name & "  AUTHOR :  " & ds1.Tables(0).Rows(0).Item("displayname").ToString
                                        End If
                                        ds1.Dispose()
                                        ds1 = Nothing
                                    Else
                                        If ds123.Tables(0).Rows(i).Item("Version").ToString = 1 Then

                                            If Trim(ds123.Tables(0).Rows(i).Item("Source").ToString) = "Agency" Then
                                                ' Here the source code comes from row i itself.
                                                sql = "select description from agency where agencycode=" & Val(Trim(ds123.Tables(0).Rows(i).Item("Sourcecode").ToString))
                                                ds1 = conn.getqueryresult(sql)
                                                If ds1.Tables(0).Rows.Count > 0 Then
                                                    name = name & " SOURCE : " & ds1.Tables(0).Rows(0).Item("description").ToString
                                                End If
                                                ds1.Dispose()
                                                ds1 = Nothing
                                            ElseIf Trim(ds123.Tables(0).Rows(i).Item("Source").ToString) = "Center" Then
                                                sql = "select description from centers where centercode=" & Val(Trim(ds123.Tables(0).Rows(i).Item("Sourcecode").ToString))
                                                ds1 = conn.getqueryresult(sql)
                                                If ds1.Tables(0).Rows.Count > 0 Then
                                                    name = name & " SOURCE : " & ds1.Tables(0).Rows(0).Item("description").ToString
                                                End If
                                                ds1.Dispose()
                                                ds1 = Nothing
                                            End If

                                        Else

                                            ' The owner is credited as editor, and version keeps
                                            ' that name for an approval where owner and author
                                            ' match.
                                            sql = "select displayname from employee where employeecode='" & Replace(Trim(ds123.Tables(0).Rows(i).Item("owner").ToString), "'", "''") & "'"
                                            ds1 = conn.getqueryresult(sql)
                                            If ds1.Tables(0).Rows.Count > 0 Then
                                                name = name & " EDITED BY :  " & ds1.Tables(0).Rows(0).Item("displayname").ToString
                                                version = ds1.Tables(0).Rows(0).Item("displayname").ToString
                                            End If
                                            ds1.Dispose()
                                            ds1 = Nothing

                                            If Trim(ds123.Tables(0).Rows(i).Item("Status").ToString) = "Approved" Then

                                                If Trim(ds123.Tables(0).Rows(i).Item("Owner").ToString) <> Trim(ds123.Tables(0).Rows(i).Item("Author").ToString) Then
                                                    sql = "select displayname from employee where employeecode='" & Replace(Trim(ds123.Tables(0).Rows(i).Item("Author").ToString), "'", "''") & "'"
                                                    ds1 = conn.getqueryresult(sql)
                                                    If ds1.Tables(0).Rows.Count > 0 Then
                                                        name = ""
                                                        name = name & " APPROVED BY :  " & ds1.Tables(0).Rows(0).Item("displayname").ToString
                                                    End If
                                                    ds1.Dispose()
                                                    ds1 = Nothing
                                                Else
                                                    name = name & " APPROVED BY :  " & version
                                                End If

                                            End If
                                        End If
                                    End If

                                    ' Only these four statuses get status or transfer text. Rows
                                    ' with any other status go straight to the assignment lookup
                                    ' with only the credit text built above.
                                    If ds123.Tables(0).Rows(i).Item("status").ToString = "Transfer" Or ds123.Tables(0).Rows(i).Item("status").ToString = "New" Or ds123.Tables(0).Rows(i).Item("status").ToString = "Submit" Or ds123.Tables(0).Rows(i).Item("status").ToString = "Approved" Then
                                        ' Reads the storytransfer entry for this row's
                                        ' TransferStoryCode. Scalar subqueries give the
                                        ' transferring employee's name and the from and to desk
                                        ' descriptions, followed by transferdate and version,
                                        ' which are read below by positions 0 to 4.
                                        ds2 = conn.getqueryresult("SELECT (SELECT  displayname FROM employee WHERE employeecode =(SELECT transferredby FROM storytransfer WHERE storycode = '" & Replace(ds123.Tables(0).Rows(i).Item("TransferStoryCode").ToString, "'", "''") & "')), (select  description from desks where deskcode=(select fromdeskcode from  storytransfer where storycode='" & Replace(ds123.Tables(0).Rows(i).Item("TransferStoryCode").ToString, "'", "''") & "')),(select  description from desks where deskcode=(select todeskcode from  storytransfer where storycode='" & Replace(ds123.Tables(0).Rows(i).Item("TransferStoryCode").ToString, "'", "''") & "')),transferdate,version FROM storytransfer WHERE storycode = '" & Replace(ds123.Tables(0).Rows(i).Item("TransferStoryCode").ToString, "'", "''") & "'")

                                        ' When pickedby holds a value other than "true", the
                                        ' credit text plus status, desk and version is committed
                                        ' as its own line, ahead of any transfer lines.
                                        If (Not IsDBNull(ds123.Tables(0).Rows(i).Item("pickedby").ToString)) And (ds123.Tables(0).Rows(i).Item("pickedby").ToString <> "") And ds123.Tables(0).Rows(i).Item("pickedby").ToString <> "true" Then
                                            name = name & "  STATUS  : " & ds123.Tables(0).Rows(i).Item("status").ToString
                                            name = name & "  DESK    : " & ds123.Tables(0).Rows(i).Item("desk").ToString
                                            name = name & "      VERSION :     " & ds123.Tables(0).Rows(i).Item("version").ToString
                                            .lstversionhistory.Items.Add(name)
                                            name = ""
                                        End If

                                        ' A transfer between two different desks adds two lines:
                                        ' first the transferrer and date, then the from desk, the
                                        ' to desk and a positive version. If the desks are the
                                        ' same, no transfer line is added and any pending text
                                        ' waits for the assignment step.
                                        If ds2.Tables(0).Rows.Count > 0 Then
                                            If ds2.Tables(0).Rows(0).ItemArray(1).ToString <> ds2.Tables(0).Rows(0).ItemArray(2).ToString Then
                                                If Not IsDBNull(ds2.Tables(0).Rows(0).ItemArray(0).ToString) Then
                                                    name = " Transfer By  :  " & ds2.Tables(0).Rows(0).ItemArray(0).ToString

                                                End If

                                                If Not IsDBNull(ds2.Tables(0).Rows(0).ItemArray(3).ToString) Then

                                                    name = name & "     Date    :  " & ds2.Tables(0).Rows(0).ItemArray(3).ToString
                                                End If
                                                .lstversionhistory.Items.Add(name)
                                                name = ""
                                                If Not IsDBNull(ds2.Tables(0).Rows(0).ItemArray(1).ToString) Then
                                                    name = "   Transfer From     :  " & ds2.Tables(0).Rows(0).ItemArray(1).ToString

                                                End If
                                                If Not IsDBNull(ds2.Tables(0).Rows(0).ItemArray(2).ToString) Then
                                                    name = name & "    Transfer To      :  " & ds2.Tables(0).Rows(0).ItemArray(2).ToString

                                                End If
                                                If Not IsDBNull(ds2.Tables(0).Rows(0).ItemArray(4).ToString) Then
                                                    ' The version text is compared with 0 through
                                                    ' late-bound numeric conversion, so a version of 0
                                                    ' is left out of the line.
                                                    If ds2.Tables(0).Rows(0).ItemArray(4).ToString > 0 Then
                                                        name = name & "     Version   :  " & ds2.Tables(0).Rows(0).ItemArray(4).ToString
                                                    End If

                                                End If
                                                .lstversionhistory.Items.Add(name)
                                                name = ""
                                                ds2.Dispose()
                                                ds2 = Nothing
                                            End If
                                        Else
                                            ' With no transfer record, date, status, desk and
                                            ' version are appended to name but not added yet. The
                                            ' assignment step or the final check commits them.
                                            name = name & "  DATETIME : " & ds123.Tables(0).Rows(i).Item("storydate").ToString

                                            name = name & "  STATUS  : " & ds123.Tables(0).Rows(i).Item("status").ToString
                                            name = name & "  DESK    : " & ds123.Tables(0).Rows(i).Item("desk").ToString
                                            name = name & "      VERSION :     " & ds123.Tables(0).Rows(i).Item("version").ToString

                                        End If
                                    End If
                                    ' Assignments are handled as in the single-story branch:
                                    ' pending text is committed first, then the assigner line and
                                    ' the assignee line follow.
                                    sql = "Select assigneddate,assignedby,sad.assignedto from storyassignment sa, storyassignmentdetails sad where sad.storycode='" & Replace(ds123.Tables(0).Rows(i).Item("Storycode").ToString, "'", "''") & "' and sad.versioncode = '" & Replace(ds123.Tables(0).Rows(i).Item("version").ToString, "'", "''") & "' and sa.sno=sad.sno"
                                    ds1 = conn.getqueryresult(sql)
                                    If ds1.Tables(0).Rows.Count > 0 Then

                                        .lstversionhistory.Items.Add(name)
                                        name = ""
                                        name = name & " Assigneddate: " & ds1.Tables(0).Rows(0).Item("assigneddate").ToString
                                        Dim ds0 As New DataSet
                                        sql = "select displayname from employee where employeecode='" & Replace(Trim(ds1.Tables(0).Rows(0).Item("assignedby").ToString), "'", "''") & "'"
                                        ds0 = conn.getqueryresult(sql)
                                        If ds0.Tables(0).Rows.Count > 0 Then
                                            name = name & " ASSIGNED BY :   " & ds0.Tables(0).Rows(0).Item("displayname").ToString
                                        End If

                                        sql = "select displayname from employee where employeecode='" & Replace(Trim(ds1.Tables(0).Rows(0).ItemArray(2).ToString), "'", "''") & "'"
                                        ds1 = conn.getqueryresult(sql)
                                        If ds1.Tables(0).Rows.Count > 0 Then
                                            .lstversionhistory.Items.Add(name)
                                            name = ""
                                            name = name & "  ASSIGNED TO  :   " & ds1.Tables(0).Rows(0).Item("displayname").ToString
                                        End If
                                    End If
                                    ds1.Dispose()
                                    ds1 = Nothing

                                    If Not name = "" Then .lstversionhistory.Items.Add(name)
                                    name = ""
                                    ' Keeps the key list aligned with the display list by adding
                                    ' one storycode~version key for each display line this row
                                    ' added.
                                    Do While .lstversionhistory1.Items.Count < .lstversionhistory.Items.Count
                                        .lstversionhistory1.Items.Add(ds123.Tables(0).Rows(i).Item("storycode").ToString & "~" & ds123.Tables(0).Rows(i).Item("version").ToString)
                                    Loop
                                Next
                            Else
                                Exit Do

                            End If

                        Loop
                        ' The form is shown once, after the whole chain has been walked.
                        versionform.Show()
                    End With
                End If
            End If
        Catch ex As Exception
            ' Any failure in a lookup or a list update stops the whole history before Show is
            ' reached, so no form appears. The message is shown to the user and the same text is
            ' logged.
            MsgBox("versionhistory," & ex.Message)
            getfunction.createLogFile("versionhistory :" & ex.Message)
        End Try

    End Function
    '------------------------------------------------------------------
    Private Sub CommentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentsToolStripMenuItem.Click
        Try
            ' The selected row index comes from getfunction.getgridrowid. Its Storycode cell is
            ' stored in the storycode variable declared outside this method, which overwrites its
            ' previous value.
            Dim rowid As Integer = getfunction.getgridrowid(DataGridViewStory)
            storycode = getfunction.getgridval(DataGridViewStory, "Storycode", rowid)

            ' getcomment is called before Show, so frmcomment has received this story's code by
            ' the time it is displayed.
            frmcomment.getcomment(storycode)
            frmcomment.Show()
        Catch ex As Exception
            MsgBox("CommentsToolStripMenuItem_Click, " & ex.Message)
            getfunction.createLogFile("CommentsToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns DTPfromdate.Value formatted with the pattern dformat1 followed by definetime. Both
    ''' branches of the hour test against definetime1 make the same call, so the current time does
    ''' not change the result. The result is untyped and stays Nothing if an exception is caught.
    ''' </summary>
    Private Function startingdate()
        Try

            If Hour(Now()) >= definetime1 Then
                startingdate = Format(DTPfromdate.Value, dformat1 & definetime)
            Else
                startingdate = Format(DTPfromdate.Value, dformat1 & definetime)
            End If
        Catch ex As Exception
            MsgBox("startingdate," & ex.Message)
            getfunction.createLogFile("startingdate :" & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Works the same way as startingdate but reads DTPtodate, giving the end of the range in the
    ''' same format.
    ''' </summary>
    Private Function endingdate()
        Try
            If Hour(Now()) >= definetime1 Then
                endingdate = Format(DTPtodate.Value, dformat1 & definetime)
            Else
                endingdate = Format(DTPtodate.Value, dformat1 & definetime)
            End If
        Catch ex As Exception
            MsgBox("endingdate, " & ex.Message)
            getfunction.createLogFile("endingdate :" & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Moves the one DataGridViewStory into the child control of CustTabStory at indexvalue. Adding
    ''' a control to a new Controls collection removes it from its old parent, so a single grid
    ''' serves every tab. An index out of range raises an exception that the Catch reports.
    ''' </summary>
    Sub CreateGrid(ByVal indexvalue As Integer)
        Try
            ' datagridRefrsh is True only while the grid is being re-parented, so any code that
            ' checks it during the Add sees True.
            datagridRefrsh = True

            CustTabStory.Controls.Item(indexvalue).Controls.Add(DataGridViewStory)
            datagridRefrsh = False
        Catch ex As Exception
            MsgBox("CreateGrid, " & ex.Message)
            getfunction.createLogFile("CreateGrid :" & ex.Message)
        End Try
    End Sub

    Private Sub FrameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrameToolStripMenuItem.Click
        Try
            ' Unchecking the Frame item moves the Splittools splitter to 0 with no minimum on
            ' Panel2, which collapses the first panel. Checking it sets a 25-pixel minimum for
            ' Panel2 and puts the splitter back at 38 pixels.
            If FrameToolStripMenuItem.Checked = False Then
                Splittools.Panel2MinSize = 0
                Splittools.SplitterDistance = 0
            Else
                Splittools.Panel2MinSize = 25
                Splittools.SplitterDistance = 38
            End If
        Catch ex As Exception
            MsgBox("FrameToolStripMenuItem_Click," & ex.Message)
            getfunction.createLogFile("FrameToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub
    Private Sub NewFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewFileToolStripMenuItem.Click
        Try
            ' suchi is cleared before FrmNewStory is shown, so the flag is False when that form
            ' opens.
            suchi = False
            FrmNewStory.Show()
        Catch ex As Exception
            MsgBox("FrameToolStripMenuItem_Click," & ex.Message)
            getfunction.createLogFile("FrameToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub
End Class
