' Builds a readable version history for a story and shows it in a versiondetails window. It also
' holds small helpers that open an editor, find an editor window that is already open, and apply
' the form's colour theme. versionhistory first resolves the starting story code through
' storyinfo. It then either lists one story's versions or walks a chain of TransferStoryCode
' links, and it runs follow-up queries through the shared conn object for employee names, sources,
' transfers and assignments. Each version becomes one or more text lines, built in a working
' string and pushed into lstversionhistory, while the story codes go into lstversionhistory1.
' Every routine reports its own errors in a message box and writes them to the log through
' getfunction.createLogFile instead of rethrowing.
Imports System.Data.SqlClient
Imports System.Windows.Forms.Form
Imports MySql.Data.MySqlClient


Partial Public Class frmImage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes an untyped story code and shows the result as a window. No path assigns the return
    ''' value, so callers receive Nothing. Any exception ends the whole listing in the catch block,
    ''' including a Version text that cannot be converted for the comparison with 1. In that case
    ''' the form that was being filled is never shown.
    ''' </summary>
    Public Function versionhistory(ByVal storycodea) As Object
        Try
            Dim dsagency As New DataSet
            Dim transferds As New DataSet
            Dim transid() As String
            Dim transfercode As String
            Dim storycode As String
            Dim selectquery As String
            Dim dsverstory As DataSet
            Dim versionform As versiondetails
            Dim i As Integer
            Dim k As Integer
            ' Working line of text. It starts as Nothing, which VB string concatenation treats as
            ' empty text. It is pushed into lstversionhistory at several points and cleared after
            ' each push.
            Dim versiono As String
            Dim editby As String
            ' editby and editby1 keep the last editor name found and carry it over between rows. A
            ' later Approved row whose owner lookup finds nobody therefore appends the previous
            ' row's name.
            Dim editby1 As String
            Dim dst As DataSet
            Dim transdst As DataSet
            Dim transferform As versiondetails
            Dim dsreceived As DataSet
            ' An empty code skips every lookup, so no window opens.
            If storycodea <> "" Then
                storycode = storycodea
                ' Finds a story whose TransferStoryCode points at the given code and, when one
                ' exists, starts the listing from that story instead. For example, if story 500
                ' has TransferStoryCode 600 and 600 is passed in, the listing starts at 500 and
                ' then follows its links.
                selectquery = "select storycode  from storyinfo where TransferStoryCode='" & storycodea & "'"
                dsverstory = conn.getqueryresult(selectquery)
                If dsverstory.Tables(0).Rows.Count > 0 Then
                    storycode = dsverstory.Tables(0).Rows(0)("storycode").ToString
                    selectquery = "select storycode from storyinfo where TransferStoryCode='" + dsverstory.Tables(0).Rows(0)("storycode").ToString + "'"
                    dsverstory.Dispose()
                    dsverstory = Nothing
                    dsverstory = conn.getqueryresult(selectquery)
                End If
                dsverstory.Dispose()
                dsverstory = Nothing
                ' Reads every version row of the resolved story in version order. isnull turns a
                ' NULL TransferStoryCode, author or owner into empty text, which the length and
                ' blank tests below depend on. The desk name comes from a correlated subquery on
                ' desks.
                selectquery = "select storycode,isnull(TransferStoryCode,'') as TransferStoryCode,(select description from desks where desks.deskcode=storyinfo.deskcode) as desk,status,version,source,sourcecode,storydate,isnull(author,'') as author,isnull(owner,'') as owner from storyinfo where storycode='" + storycode + "' order by version"
                ' The query text is passed through convertquery.changequery, and the text it
                ' returns is what actually runs.
                selectquery = convertquery.changequery(selectquery)
                dsverstory = conn.getqueryresult(selectquery)

                ' No version rows means there is nothing to list, so the function leaves without
                ' opening a window.
                If dsverstory.Tables(0).Rows.Count = 0 Then
                    Exit Function
                End If


                ' The first row's TransferStoryCode chooses the layout. Fewer than three
                ' characters, which includes the empty text produced by isnull, lists only this
                ' story's versions. Anything longer walks the transfer chain in the Else part.
                If Len(dsverstory.Tables(0).Rows(0).ItemArray(1).ToString) < 3 Then
                    versionform = New versiondetails
                    With versionform
                        ' Each row adds one code to lstversionhistory1 and at least one line to
                        ' lstversionhistory, plus more lines when an assignment exists. The two
                        ' lists therefore do not line up entry for entry.
                        For i = 0 To dsverstory.Tables(0).Rows.Count - 1
                            .lstversionhistory1.Items.Add(dsverstory.Tables(0).Rows(i).ItemArray(0).ToString)
                            ' A version-1 row shows its author only when Author is not blank and
                            ' Val of Sourcecode is non-zero. Val returns 0 for empty or
                            ' non-numeric text, so a row with Sourcecode "abc" falls through to
                            ' the source lookup. The And operator does not short-circuit, so all
                            ' three tests are always evaluated.
                            If dsverstory.Tables(0).Rows(i).Item("Version").ToString = 1 And Trim(dsverstory.Tables(0).Rows(i).Item("Author").ToString) <> "" And Val(Trim(dsverstory.Tables(0).Rows(i).Item("Sourcecode").ToString)) <> 0 Then
                                selectquery = "select displayname from employee where employeecode='" + Trim(dsverstory.Tables(0).Rows(i).Item("Author").ToString) + "'"
                                dsagency = conn.getqueryresult(selectquery)
                                If dsagency.Tables(0).Rows.Count > 0 Then
                                    versiono = versiono + "  AUTHOR :  " + dsagency.Tables(0).Rows(0)("displayname").ToString


                                End If
                                dsagency.Dispose()
                                dsagency = Nothing
                            Else
                                ' A version-1 row without an author is labelled by its Source
                                ' text. "Agency" and "Center" choose the lookup table, and any
                                ' other value adds no source text at all.
                                If dsverstory.Tables(0).Rows(i).Item("Version").ToString = 1 Then
                                    If Trim(dsverstory.Tables(0).Rows(i).Item("Source").ToString) = "Agency" Then
                                        selectquery = "select description from agency where agencycode=" + Trim(dsverstory.Tables(0).Rows(0)("Sourcecode").ToString)
                                        dsagency = conn.getqueryresult(selectquery)
                                        If dsagency.Tables(0).Rows.Count > 0 Then
                                            versiono = versiono + " SOURCE : " + dsagency.Tables(0).Rows(0)("description").ToString
                                        End If
                                        dsagency.Dispose()
                                        dsagency = Nothing
                                    ElseIf Trim(dsverstory.Tables(0).Rows(i).Item("Source").ToString) = "Center" Then
                                        selectquery = "select description from centers where centercode=" + Trim(dsverstory.Tables(0).Rows(0)("Sourcecode").ToString)
                                        dsagency = conn.getqueryresult(selectquery)
                                        If dsagency.Tables(0).Rows.Count > 0 Then
                                            versiono = versiono + " SOURCE : " + dsagency.Tables(0).Rows(0)("description").ToString
                                        End If
                                        dsagency.Dispose()
                                        dsagency = Nothing
                                    End If
                                Else
                                    ' A later version is credited to its owner, and the name found
                                    ' is kept in editby for the approval text.
                                    selectquery = "select displayname from employee where employeecode='" + Trim(dsverstory.Tables(0).Rows(i).Item("owner").ToString) + "'"
                                    dsagency = conn.getqueryresult(selectquery)
                                    If dsagency.Tables(0).Rows.Count > 0 Then
                                        versiono = versiono + " EDITED BY :  " + dsagency.Tables(0).Rows(0)("displayname").ToString
                                        editby = dsagency.Tables(0).Rows(0)("displayname").ToString
                                    End If
                                    dsagency.Dispose()
                                    dsagency = Nothing
                                    ' For an Approved row whose owner differs from its author, a
                                    ' found author name replaces the line built so far. The EDITED
                                    ' BY text is then lost and only " APPROVED BY : <author name>"
                                    ' remains. When owner and author match, the owner's name is
                                    ' appended a second time as approver.
                                    If Trim(dsverstory.Tables(0).Rows(i)("Status").ToString) = "Approved" Then

                                        If Trim(dsverstory.Tables(0).Rows(i)("Owner").ToString) <> Trim(dsverstory.Tables(0).Rows(i)("Author").ToString) Then

                                            selectquery = "select displayname from employee where employeecode='" + Trim(dsverstory.Tables(0).Rows(i)("Author").ToString) + "'"
                                            dsagency = conn.getqueryresult(selectquery)
                                            If dsagency.Tables(0).Rows.Count > 0 Then
                                                versiono = ""
                                                versiono = versiono + " APPROVED BY :  " + dsagency.Tables(0).Rows(0)("displayname").ToString

                                            End If
                                            dsagency.Dispose()
                                            dsagency = Nothing
                                        Else

                                            versiono = versiono + " APPROVED BY :  " + editby
                                        End If
                                    End If
                                End If
                            End If
                            ' Every row then gets its date, status and version appended, whichever
                            ' attribution branch ran.
                            versiono = versiono + " DATETIME :  " + dsverstory.Tables(0).Rows(i).Item("storydate").ToString
                            versiono = versiono + " STATUS :  " + dsverstory.Tables(0).Rows(i).Item("Status").ToString
                            versiono = versiono + "      VERSION :    " + dsverstory.Tables(0).Rows(i).Item("Version").ToString

                            ' Looks up assignments for this exact story and version, joining
                            ' storyassignment to its details on sno. Only the first matching row
                            ' is used.
                            selectquery = "Select assigneddate,assignedby,sad.assignedto from storyassignment sa, storyassignmentdetails sad where sad.storycode='" + dsverstory.Tables(0).Rows(i).Item("Storycode").ToString + "' and sad.versioncode = '" + dsverstory.Tables(0).Rows(i).Item("version").ToString + "' and sa.sno=sad.sno"
                            dsagency = conn.getqueryresult(selectquery)

                            ' When an assignment exists, the attribution line is written out
                            ' first. A second line then holds the assignment date and the name of
                            ' the assigning employee, and the assignee's name starts a third line.
                            If dsagency.Tables(0).Rows.Count > 0 Then
                                .lstversionhistory.Items.Add(versiono)
                                versiono = ""
                                versiono = versiono + " Assigneddate: " + dsagency.Tables(0).Rows(0)("assigneddate").ToString
                                dsreceived = New DataSet
                                selectquery = "select displayname from employee where employeecode='" + Trim(dsagency.Tables(0).Rows(0)("assignedby").ToString) + "'"
                                dsreceived = conn.getqueryresult(selectquery)


                                If dsreceived.Tables(0).Rows.Count > 0 Then
                                    versiono = versiono + " ASSIGNED BY :   " + dsreceived.Tables(0).Rows(0)("displayname").ToString
                                End If


                                ' The assignee code is read from the third column while the query
                                ' text is built, before dsagency is overwritten by the name
                                ' lookup. After that overwrite the assignment rows can no longer
                                ' be reached.
                                selectquery = "select displayname from employee where employeecode='" + Trim(dsagency.Tables(0).Rows(0).ItemArray(2).ToString) + "'"
                                dsagency = conn.getqueryresult(selectquery)
                                If dsagency.Tables(0).Rows.Count > 0 Then
                                    .lstversionhistory.Items.Add(versiono)
                                    versiono = ""
                                    versiono = versiono + "  ASSIGNED TO  :   " + dsagency.Tables(0).Rows(0)("displayname").ToString
                                End If
                            End If
                            dsagency.Dispose()
                            dsagency = Nothing
                            ' Writes out whatever line is still open. That is the attribution line
                            ' when there was no assignment, or the last assignment line otherwise.
                            ' An empty working string is skipped.
                            If versiono <> "" Then
                                .lstversionhistory.Items.Add(versiono)
                            End If
                            versiono = ""
                        Next
                        versionform.Show()
                    End With
                Else
                    ' Transfer layout: one window collects the versions of every story along the
                    ' TransferStoryCode chain, one story per pass of the loop.
                    transferform = New versiondetails
                    transdst = New DataSet
                    With transferform

                        ' Each pass lists one story and moves storycode to that story's
                        ' TransferStoryCode. The loop ends only when the lookup for the current
                        ' code returns no rows.
                        While True
                            ' Same version query as above, plus pickedby, which decides whether a
                            ' status line is written on its own before any transfer details.
                            selectquery = "select storycode,isnull(TransferStoryCode,'') as TransferStoryCode,(select description from desks where desks.deskcode=storyinfo.deskcode) as desk,storycode,status,version,source,sourcecode,storydate,isnull(author,'') as author,isnull(owner,'') as owner,isnull(pickedby,'') as pickedby   from storyinfo where storycode='" + storycode + "' order by version"
                            selectquery = convertquery.changequery(selectquery)

                            transdst = conn.getqueryresult(selectquery)
                            If transdst.Tables(0).Rows.Count > 0 Then
                                ' The next code is taken from the first row only. A value shorter
                                ' than three characters becomes "0", so the next pass looks up
                                ' code 0 and exits when that finds no rows. Example: rows for 500
                                ' carry 600, so the next pass lists 600. If 600's rows carry empty
                                ' text, the pass after that searches for "0".
                                storycode = transdst.Tables(0).Rows(0).ItemArray(1).ToString
                                If Len(transdst.Tables(0).Rows(0).ItemArray(1).ToString) < 3 Then
                                    storycode = "0"
                                End If

                                For k = 0 To transdst.Tables(0).Rows.Count - 1
                                    versiono = ""
                                    .lstversionhistory1.Items.Add(transdst.Tables(0).Rows(k)("storycode").ToString)
                                    ' Attribution follows the same author, source, editor and
                                    ' approver rules as the single-story listing, with editby1
                                    ' carrying the last editor name from row to row.
                                    If transdst.Tables(0).Rows(k).Item("Version").ToString = 1 And Trim(transdst.Tables(0).Rows(k).Item("Author").ToString) <> "" And Val(Trim(transdst.Tables(0).Rows(k).Item("Sourcecode").ToString)) <> 0 Then
                                        selectquery = "select displayname from employee where employeecode='" + Trim(transdst.Tables(0).Rows(k).Item("Author").ToString) + "'"
                                        dsagency = conn.getqueryresult(selectquery)
                                        If dsagency.Tables(0).Rows.Count > 0 Then
                                            versiono = versiono + "  AUTHOR :  " + dsagency.Tables(0).Rows(0)("displayname").ToString

                                        End If
                                        dsagency.Dispose()
                                        dsagency = Nothing
                                    Else
                                        If transdst.Tables(0).Rows(k).Item("Version").ToString = 1 Then
                                            If Trim(transdst.Tables(0).Rows(k).Item("Source").ToString) = "Agency" Then

                                                selectquery = "select description from agency where agencycode=" + Trim(transdst.Tables(0).Rows(k)("Sourcecode").ToString)
                                                dsagency = conn.getqueryresult(selectquery)
                                                If dsagency.Tables(0).Rows.Count > 0 Then
                                                    versiono = versiono + " SOURCE : " + dsagency.Tables(0).Rows(0)("description").ToString
                                                End If
                                                dsagency.Dispose()
                                                dsagency = Nothing
                                            ElseIf Trim(transdst.Tables(0).Rows(k).Item("Source").ToString) = "Center" Then
                                                selectquery = "select description from centers where centercode=" + Trim(transdst.Tables(0).Rows(k)("Sourcecode").ToString)
                                                dsagency = conn.getqueryresult(selectquery)
                                                If dsagency.Tables(0).Rows.Count > 0 Then
                                                    versiono = versiono + " SOURCE : " + dsagency.Tables(0).Rows(0)("description").ToString
                                                End If
                                                dsagency.Dispose()
                                                dsagency = Nothing
                                            End If
                                        Else
                                            selectquery = "select displayname from employee where employeecode='" + Trim(transdst.Tables(0).Rows(k)("owner").ToString) + "'"

                                            dsagency = conn.getqueryresult(selectquery)
                                            If dsagency.Tables(0).Rows.Count > 0 Then
                                                versiono = versiono + " EDITED BY :  " + dsagency.Tables(0).Rows(0)("displayname").ToString
                                                editby1 = dsagency.Tables(0).Rows(0)("displayname").ToString
                                            End If
                                            dsagency.Dispose()
                                            dsagency = Nothing
                                            If Trim(transdst.Tables(0).Rows(k)("Status").ToString) = "Approved" Then
                                                If Trim(transdst.Tables(0).Rows(k)("Owner").ToString) <> Trim(transdst.Tables(0).Rows(k)("Author").ToString) Then
                                                    selectquery = "select displayname from employee where employeecode='" + Trim(transdst.Tables(0).Rows(k)("Author").ToString) + "'"

                                                    dsagency = conn.getqueryresult(selectquery)
                                                    If dsagency.Tables(0).Rows.Count > 0 Then
                                                        versiono = ""
                                                        versiono = versiono + " APPROVED BY :  " + dsagency.Tables(0).Rows(0)("displayname").ToString

                                                    End If
                                                    dsagency.Dispose()
                                                    dsagency = Nothing
                                                Else
                                                    versiono = versiono + " APPROVED BY :  " + editby1
                                                End If
                                            End If
                                        End If
                                    End If


                                    ' Only the statuses Transfer, New, Submit and Approved get
                                    ' status and transfer details. A row with any other status
                                    ' keeps just its attribution text before the assignment step.
                                    If (transdst.Tables(0).Rows(k).Item("status").ToString = "Transfer" Or transdst.Tables(0).Rows(k).Item("status").ToString = "New" Or transdst.Tables(0).Rows(k).Item("status").ToString = "Submit" Or transdst.Tables(0).Rows(k).Item("status").ToString = "Approved") Then
                                        ' One storytransfer query, keyed by this row's
                                        ' TransferStoryCode, returns five unnamed columns that are
                                        ' read by position. They are: index 0, the transferring
                                        ' employee's name; 1, the source desk name; 2, the target
                                        ' desk name; 3, transferdate; and 4, version.
                                        transferds = conn.getqueryresult("SELECT (SELECT  displayname FROM employee WHERE employeecode =(SELECT transferredby FROM storytransfer WHERE storycode = '" + transdst.Tables(0).Rows(k).Item("TransferStoryCode").ToString + "')), (select  description from desks where deskcode=(select fromdeskcode from  storytransfer where storycode='" + transdst.Tables(0).Rows(k).Item("TransferStoryCode").ToString + "')),(select  description from desks where deskcode=(select todeskcode from  storytransfer where storycode='" + transdst.Tables(0).Rows(k).Item("TransferStoryCode").ToString + "')),transferdate,version FROM storytransfer WHERE storycode = '" & transdst.Tables(0).Rows(k).Item("TransferStoryCode").ToString & "'")
                                        ' A pickedby value that is neither empty nor the text
                                        ' "true" writes a status, desk and version line straight
                                        ' away.
                                        If Not IsDBNull(transdst.Tables(0).Rows(k).Item("pickedby").ToString) And transdst.Tables(0).Rows(k).Item("pickedby").ToString <> "" And transdst.Tables(0).Rows(k).Item("pickedby").ToString <> "true" Then
                                            versiono = versiono + "  STATUS  : " + transdst.Tables(0).Rows(k).Item("status").ToString
                                            versiono = versiono + "  DESK    : " + transdst.Tables(0).Rows(k).Item("desk").ToString
                                            versiono = versiono + "      VERSION :     " + transdst.Tables(0).Rows(k).Item("version").ToString
                                            .lstversionhistory.Items.Add(versiono)
                                            versiono = ""
                                        End If
                                        If transferds.Tables(0).Rows.Count > 0 Then
                                            ' Transfer lines are written only when the source and
                                            ' target desk names differ. A transfer within one
                                            ' desk, or one where both names come back empty, adds
                                            ' nothing here.
                                            If transferds.Tables(0).Rows(0).ItemArray(1).ToString <> transferds.Tables(0).Rows(0).ItemArray(2).ToString Then
                                                If Not IsDBNull(transferds.Tables(0).Rows(0).ItemArray(0).ToString) Then
                                                    ' The transfer record produces two lines: one with
                                                    ' who made the transfer and when, and one with the
                                                    ' source desk, target desk and version.
                                                    versiono = " Transfer By  :  " + transferds.Tables(0).Rows(0).ItemArray(0).ToString
                                                End If
                                                If Not IsDBNull(transferds.Tables(0).Rows(0).ItemArray(3).ToString) Then
                                                    versiono = versiono + "     Date    :  " + transferds.Tables(0).Rows(0).ItemArray(3).ToString
                                                End If
                                                .lstversionhistory.Items.Add(versiono)
                                                versiono = ""
                                                If Not IsDBNull(transferds.Tables(0).Rows(0).ItemArray(1).ToString) Then
                                                    versiono = "   Transfer From     :  " + transferds.Tables(0).Rows(0).ItemArray(1).ToString
                                                End If
                                                If Not IsDBNull(transferds.Tables(0).Rows(0).ItemArray(2).ToString) Then
                                                    versiono = versiono + "    Transfer To      :  " + transferds.Tables(0).Rows(0).ItemArray(2).ToString

                                                End If
                                                If Not IsDBNull(transferds.Tables(0).Rows(0).ItemArray(4).ToString) Then
                                                    ' The version text is converted for the comparison
                                                    ' with 0, so the version appears only when it is
                                                    ' positive. A transfer version of 0 is left out.
                                                    If (transferds.Tables(0).Rows(0).ItemArray(4).ToString) > 0 Then
                                                        versiono = versiono + "     Version   :  " + transferds.Tables(0).Rows(0).ItemArray(4).ToString
                                                    End If
                                                End If
                                                .lstversionhistory.Items.Add(versiono)
                                                versiono = ""
                                                transferds.Dispose()
                                                transferds = Nothing


                                            End If
                                        Else
                                            ' With no transfer record, date, status, desk and
                                            ' version are appended to the open line instead. The
                                            ' assignment step or the final flush writes that line
                                            ' out.
                                            versiono = versiono + "  DATETIME : " + transdst.Tables(0).Rows(k).Item("storydate").ToString
                                            versiono = versiono + "  STATUS  : " + transdst.Tables(0).Rows(k).Item("status").ToString
                                            versiono = versiono + "  DESK    : " + transdst.Tables(0).Rows(k).Item("desk").ToString
                                            versiono = versiono + "      VERSION :     " + transdst.Tables(0).Rows(k).Item("version").ToString
                                        End If



                                    End If
                                    ' Assignment lines are built exactly as in the single-story
                                    ' listing, using this row's story code and version.
                                    selectquery = "Select assigneddate,assignedby,sad.assignedto from storyassignment sa, storyassignmentdetails sad where sad.storycode='" + transdst.Tables(0).Rows(k).Item("Storycode").ToString + "' and sad.versioncode = '" + transdst.Tables(0).Rows(k).Item("version").ToString + "' and sa.sno=sad.sno"
                                    dsagency = conn.getqueryresult(selectquery)
                                    If dsagency.Tables(0).Rows.Count > 0 Then
                                        .lstversionhistory.Items.Add(versiono)
                                        versiono = ""
                                        versiono = versiono + " Assigneddate: " + dsagency.Tables(0).Rows(0)("assigneddate").ToString
                                        dst = New DataSet
                                        selectquery = "select displayname from employee where employeecode='" + Trim(dsagency.Tables(0).Rows(0)("assignedby").ToString) + "'"
                                        dst = conn.getqueryresult(selectquery)
                                        If dst.Tables(0).Rows.Count > 0 Then
                                            versiono = versiono + " ASSIGNED BY :   " + dst.Tables(0).Rows(0)("displayname").ToString
                                        End If


                                        selectquery = "select displayname from employee where employeecode='" + Trim(dsagency.Tables(0).Rows(0).ItemArray(2).ToString) + "'"
                                        dsagency = conn.getqueryresult(selectquery)
                                        If dsagency.Tables(0).Rows.Count > 0 Then
                                            .lstversionhistory.Items.Add(versiono)
                                            versiono = ""
                                            versiono = versiono + "  ASSIGNED TO  :   " + dsagency.Tables(0).Rows(0)("displayname").ToString

                                        End If
                                    End If
                                    dsagency.Dispose()
                                    dsagency = Nothing
                                    ' Writes out whatever line remains for this row. An empty
                                    ' working string is skipped.
                                    If versiono <> "" Then
                                        .lstversionhistory.Items.Add(versiono)
                                    End If
                                    versiono = ""
                                Next

                            Else
                                Exit While
                            End If

                        End While
                        ' The window is shown only after the whole chain has been read, so a
                        ' failure partway through shows no history at all.
                        transferform.Show()
                    End With
                End If
            End If
        Catch ex As Exception
            ' Both the message and the log entry are prefixed with the routine name so the source
            ' of the error can be identified.
            MsgBox("versionhistory," + ex.Message)
            getfunction.createLogFile("versionhistory :" + ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Sets the shared suchi flag to False before FrmNewStory is shown, so that form opens with the
    ''' flag already cleared.
    ''' </summary>
    Private Sub NewFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            suchi = False
            FrmNewStory.Show()
        Catch ex As Exception
            MsgBox("FrameToolStripMenuItem_Click," + ex.Message)
            getfunction.createLogFile("FrameToolStripMenuItem_Click :" + ex.Message)
        End Try
    End Sub
    Private Sub buttomimage()

    End Sub
    ''' <summary>
    ''' Each call builds a new editor and stores it in the shared edit field, replacing the previous
    ''' reference. The window's Name becomes "edit" followed by the story code, for example
    ''' "edit1234". check_editor matches on a window's Text, not on this Name.
    ''' </summary>
    Public Sub showeditor(ByVal storycode As String)
        edit = New editor
        edit.Name = "edit" + storycode
        edit.Show()
    End Sub
    ''' <summary>
    ''' Looks for an open window whose title contains the code anywhere after its first character.
    ''' IndexOf must be greater than 0, so the title "Story 1234" matches "1234" at index 6, while a
    ''' title that is exactly "1234" (index 0) or one without the code (-1) does not. An empty code
    ''' never matches. The test is a plain substring search, so "12" also matches a title containing
    ''' "1234".
    ''' </summary>
    Public Function check_editor(ByVal edit_storycode As String) As Boolean
        ' Scans Application.OpenForms from the last entry backwards, so the highest-index match is
        ' the one stored in frm_focus, maximized and focused, and then False is returned. True
        ' means no window matched.
        For i As Integer = (Application.OpenForms.Count - 1) To 0 Step -1
            If (Application.OpenForms.Item(i).Text.IndexOf(edit_storycode) > 0) Then

                frm_focus = Application.OpenForms.Item(i)
                Application.OpenForms(i).WindowState = FormWindowState.Maximized
                Application.OpenForms.Item(i).Focus()
                Return (False)

            End If
        Next i
        Return (True)
    End Function

    ''' <summary>
    ''' Applies the theme in a fixed order. Background images are cleared first, because a panel's
    ''' BackgroundImage is painted over its BackColor. Colours and captions are set next, and the
    ''' labels and text boxes are recoloured last. Each step catches its own errors, so a failure in
    ''' one step is logged and the later steps still run.
    ''' </summary>
    Public Sub formtheem()
        Try
            removebackground()
            backcol()

            controlbackground()
        Catch ex As Exception
            MsgBox("formtheem," + ex.Message)
            getfunction.createLogFile("formtheem :" + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Caption labels take the shared controlcolor and their text boxes take lightcolor. Both
    ''' shared values must already hold the wanted colours when formtheem runs.
    ''' </summary>
    Private Sub controlbackground()
        Try
            Pnl_capchange.BackColor = controlcolor
            lblcaption.BackColor = controlcolor
            lblpersonality.BackColor = controlcolor

            lblphotographer.BackColor = controlcolor
            lblpublishdate.BackColor = controlcolor
            lblcopyright.BackColor = controlcolor
            lblcity.BackColor = controlcolor

            lblfilename.BackColor = controlcolor
            lblfilesize.BackColor = controlcolor
            lbledition.BackColor = controlcolor

            lblsource1.BackColor = controlcolor
            lblpage.BackColor = controlcolor
            lblcountry.BackColor = controlcolor

            txtpersonality.BackColor = lightcolor
            txtphotographer.BackColor = lightcolor
            txtpublishdate.BackColor = lightcolor
            txtcopyright.BackColor = lightcolor
            txtcity.BackColor = lightcolor
            txtcountry.BackColor = lightcolor
            txtcaption.BackColor = lightcolor
            txtfilename.BackColor = lightcolor
            txtfilesize.BackColor = lightcolor
            txtedition.BackColor = lightcolor
            txtsource1.BackColor = lightcolor
            txtpage.BackColor = lightcolor
        Catch ex As Exception
            MsgBox("controlbackground," + ex.Message)
            getfunction.createLogFile("controlbackground :" + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the background images of both panels in the two split containers, so the BackColor
    ''' values set in backcol are what actually shows.
    ''' </summary>
    Private Sub removebackground()
        Try
            Splitertoobar.Panel1.BackgroundImage = Nothing
            Splitertoobar.Panel2.BackgroundImage = Nothing
            Splittreeview.Panel1.BackgroundImage = Nothing
            Splittreeview.Panel2.BackgroundImage = Nothing

        Catch ex As Exception
            MsgBox("removebackground," + ex.Message)
            getfunction.createLogFile("removebackground :" + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The bottom bar and the track bar get fixed RGB colours. The tree splitter panels and the
    ''' picture grid use the shared bg colour.
    ''' </summary>
    Private Sub backcol()
        Try
            Panelbottombar.BackColor = Color.FromArgb(227, 236, 249)
            Splittreeview.Panel1.BackColor = bg
            Splittreeview.Panel2.BackColor = bg

            DataGridViewPicture.BackgroundColor = bg

            TrackBar2.BackColor = Color.FromArgb(140, 189, 255)


            ' Passes the file name 2Controlcaption.xml to fillLanuageOfControls and then runs
            ' fillColorOfControls. Both run inside this Try, so an exception from either is
            ' reported under the backcol name.
            fillLanuageOfControls("2Controlcaption.xml")
            fillColorOfControls()
        Catch ex As Exception
            MsgBox("backcol," + ex.Message)
            getfunction.createLogFile("backcol :" + ex.Message)
        End Try

    End Sub

End Class
