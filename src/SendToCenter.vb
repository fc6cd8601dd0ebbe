''' <summary>
''' A form that lists the printing centers other than the user's own as checkable tree nodes, and
''' sends the current story to each center the user ticks. Loading fills the tree from the Centers
''' table. Send walks the ticked nodes and, for each center, first records a pending
''' Communicationinfo row, then calls sendfile. sendfile turns pending rows into new storyinfo
''' copies, using Generate_Newstycodev for each new story code, and then marks those rows as done.
''' The story, version, user, center and publication come from globals such as sty_code_for_com,
''' comm_ver and publicationcode, which Send clears once it finishes.
''' </summary>
Public Class SendToCenter

    Private Sub SendToCenter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fill_center()

    End Sub
    Private Sub fill_center()
        Try
            Dim mrs As New DataSet
            ' Clearing first keeps Nodes(0) as the single "Centers" root, and btnSend_Click reads
            ' the center nodes from under that root.
            tvcenter.Nodes.Clear()
            tvcenter.Nodes.Add("Centers")
            Dim str As String
            Dim i As Integer
            ' usercentercode is pasted straight into the NOT IN list, so it must already be
            ' SQL-ready text such as "3" or "3,4". Only centers with isprintingcenter=1 are
            ' listed.
            str = "select description,centercode from centers where centercode not in(" & usercentercode & ") and isprintingcenter=1 order by description"
            mrs = conn.getqueryresult(str)
            ' conn reports failures through err1 rather than by throwing. Rethrowing sends the
            ' failure to the message box, and the tree is left holding only the root.
            If conn.err1 <> "" Then Throw New Exception(conn.err1)
            For i = 0 To mrs.Tables(0).Rows.Count - 1
                ' Column 1 (centercode) becomes the node key and column 0 (description) the shown
                ' text. btnSend_Click reads the key back through cn.Name.
                tvcenter.Nodes(0).Nodes.Add(mrs.Tables(0).Rows(i).Item(1).ToString, mrs.Tables(0).Rows(i).Item(0).ToString)
            Next
            tvcenter.Nodes(0).ExpandAll()
            mrs.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Galvevo")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim flag As Boolean
        Dim str As String
        Dim mcenter As String = ""
        ' Only direct children of the root are checked, which are the center nodes added by
        ' fill_center.
        For Each cn As TreeNode In tvcenter.Nodes(0).Nodes
            If cn.Checked Then
                flag = True
                str = cn.Name
                mcenter = mcenter & str & ","
            End If
        Next
        If flag = False Then
            MsgBox("Please select the center", MsgBoxStyle.Information, "Galvevo")
            Exit Sub
        End If
        ' Removes the trailing comma, so ticking centers 3 and 7 turns "3,7," into "3,7". The flag
        ' check above guarantees the string is never empty here, so Len - 1 is at least 1.
        mcenter = Mid(mcenter, 1, Len(mcenter) - 1)
        Dim tcen() As String
        Dim i As Integer
        tcen = Split(mcenter, ",")
        For i = 0 To UBound(tcen)
            ' For each target center, a Communicationinfo row is inserted first, because sendfile
            ' only copies rows that are still marked Updated='N'. If the user declines the resend
            ' prompt, no row is added, but sendfile still runs and processes any other pending
            ' rows for the story.
            send_selected_file_comminfo(sty_code_for_com, comm_ver, "", Empcode, usercentercode, deskcod, tcen(i), "", "", publicationcode, comm_lancod, publicationcode)
            sendfile(sty_code_for_com, publicationcode)
        Next
        ' Clearing the globals stops a later opening of this form from resending the same story.
        sty_code_for_com = ""
        comm_ver = ""

        Me.Close()
    End Sub
    ''' <summary>
    ''' Records one story send in Communicationinfo with Updated='N', so that sendfile will pick it
    ''' up.
    ''' </summary>
    Sub send_selected_file_comminfo(ByVal comm_storycode As String, ByVal ver As String, ByVal head As String, ByVal Sendby As String, ByVal CenterBy As String, ByVal DeskBy As String, ByVal CenterTo As String, ByVal DeskTo As String, ByVal globefilepath As String, ByVal Pubcode As String, ByVal langcod As String, ByVal dest_pub_code As String)
        Dim q1, q2 As String
        Dim mrs As New DataSet
        Dim stry_date As Object
        Dim chk As Object
        q1 = ""
        stry_date = Date.Today

        ' Appending the time gives a cutoff of 04:00 today. Only sends at or after that time to
        ' the same story, version, publication and center count as repeats.
        stry_date = stry_date & " 04:00:00"
        q1 = "Select Storycode from Communicationinfo where storydate>='" & Format(stry_date, dformat) & "' and storycode='" & comm_storycode & "' and version='" & ver & "' and publicationto='" & dest_pub_code & "' and CenterTo='" & CenterTo & "' "
        mrs = conn.getqueryresult(q1)
        If mrs.Tables(0).Rows.Count > 0 Then
            ' Answering No skips the insert, so nothing new becomes pending for this center.
            chk = MsgBox("This story has been sent earlier.Do you want sent it again.", MsgBoxStyle.YesNo)
            If chk = MsgBoxResult.Yes Then
                q2 = ""
                ' Unlike the first-send insert below, this one does not set storydate. ver is
                ' inserted without quotes, so it must be numeric text.
                q2 = "Insert Into Communicationinfo(StoryCode, Version, Heading, SendBy, CenterBy, DeskBy, CenterTo, DeskTo, FilePath, Updated,PublicationBy,PublicationTo,Languagecode) values ('" & comm_storycode & "'," & ver & ",'" & head & "','" & Sendby & "','" & CenterBy & "','" & DeskBy & "','" & CenterTo & "','" & DeskTo & "','" & globefilepath & "','" & "N" & "','" & Pubcode & "','" & dest_pub_code & "','" & langcod & "') "
                conn.executenonquery1(q2)
            End If
        Else
            q2 = ""
            q2 = "Insert Into Communicationinfo(StoryCode, Version, Heading, SendBy, CenterBy, DeskBy, CenterTo, DeskTo, FilePath, Updated,PublicationBy,PublicationTo,Languagecode,storydate) values ('" & comm_storycode & "'," & ver & ",'" & head & "','" & Sendby & "','" & CenterBy & "','" & DeskBy & "','" & CenterTo & "','" & DeskTo & "','" & globefilepath & "','" & "N" & "','" & Pubcode & "','" & dest_pub_code & "','" & langcod & "',getdate()) "
            conn.executenonquery1(q2)
        End If
    End Sub
    Private Sub sendfile(ByVal commstorycodev As String, ByVal dest_pub_code As String)
        Dim I As Integer

        Dim newstycodev As String
        Dim mrst As New DataSet
        Dim scngstry As String
        Dim ver As Integer
        Dim mcen As String
        Dim mcenc As String
        Dim str As String
        Dim Insertinstory As String
        Dim str1 As String

        ' Rows with Updated null are treated the same as 'N', as pending.
        str = "select * from communicationinfo where (updated='N' or updated is null) and storycode='" & commstorycodev & "'"
        mrst = conn.getqueryresult(str)
        For I = 0 To mrst.Tables(0).Rows.Count - 1 Step 1
            scngstry = mrst.Tables(0).Rows(I).Item("storycode")
            ver = mrst.Tables(0).Rows(I).Item("version")
            mcen = mrst.Tables(0).Rows(I).Item("centerby")
            mcenc = mrst.Tables(0).Rows(I).Item("centerto")
            ' A fresh code is made for each target center, and that call also bumps the center's
            ' StoryCount.
            newstycodev = Generate_Newstycodev("R", mcenc)
            Insertinstory = ""
            ' The two branches differ only in the current-date function: getdate() when db_name is
            ' "sql", now() otherwise.
            If db_name = "sql" Then
                Insertinstory = "insert into storyinfo (STORYCODE, HEADING, COMMENTS, KEYWORDS, SOURCE, REFERENCEINFO, STATUS, VERSION, MULTIPLECENTERS, PUBLISHED, AUTHOR, OWNER, FILEPATH, DATEINTENDED, PRIORITY, SOURCECODE, STORYDATE, STORY, LANGUAGECODE, ASSIGNED, DESKCODE, DESKPRIORITY, STYFILE, NEWSTORY, TEXTFILE, TDATE, SLUG, COLS, DEPTH, ISPRESSRELEASE, NO_OF_STORY, MARKER, ArchiveStoryCode, TransferStoryCode, Pickedby, mergecoode, category, Publicationcode, Manual_Filename, Article_type, Email_Reference, Reference_Filename, Mail_To, Action_TakenBy, Is_Reference, Is_Accepted, Is_Hardcopy, Page_Acquired, Article_Reference_Number, Acknowledgement_Sent, ProofReadBy, Original_Author, Wire_Id,centercode"
                ' Copies the source version's row into a new story for the target center. The copy
                ' gets SOURCE 'Center', STATUS 'New', VERSION 1, SOURCECODE set to the sending
                ' center, and Publicationcode set to dest_pub_code. AUTHOR, OWNER and ASSIGNED are
                ' null, Is_Reference is 'Y', and Article_Reference_Number holds EmployeeName with
                ' its quotes doubled. If that version is missing, nothing is inserted.
                str1 = ") select '" & newstycodev & "', HEADING, COMMENTS, KEYWORDS, '" & "Center" & "', REFERENCEINFO, '" & "New" & "', " & 1 & ", MULTIPLECENTERS, PUBLISHED, NULL, NULL, FILEPATH, DATEINTENDED, PRIORITY, " & mcen & ", getdate(), STORY, LANGUAGECODE, NULL, DESKCODE, DESKPRIORITY, STYFILE, NEWSTORY, TEXTFILE, TDATE, SLUG, COLS, DEPTH, ISPRESSRELEASE, NO_OF_STORY, MARKER, ArchiveStoryCode, TransferStoryCode, Pickedby, mergecoode, category, " & dest_pub_code & ", Manual_Filename, Article_type, Email_Reference, Reference_Filename, Mail_To, Action_TakenBy, '" & "Y" & "', Is_Accepted, Is_Hardcopy, Page_Acquired, '" & Replace(EmployeeName, "'", "''") & "', Acknowledgement_Sent, ProofReadBy, Original_Author, Wire_Id," & mcenc & " from storyinfo where storycode='" & scngstry & "' and version='" & ver & "'"
                Insertinstory = Insertinstory & str1
            Else
                Insertinstory = "insert into storyinfo (STORYCODE, HEADING, COMMENTS, KEYWORDS, SOURCE, REFERENCEINFO, STATUS, VERSION, MULTIPLECENTERS, PUBLISHED, AUTHOR, OWNER, FILEPATH, DATEINTENDED, PRIORITY, SOURCECODE, STORYDATE, STORY, LANGUAGECODE, ASSIGNED, DESKCODE, DESKPRIORITY, STYFILE, NEWSTORY, TEXTFILE, TDATE, SLUG, COLS, DEPTH, ISPRESSRELEASE, NO_OF_STORY, MARKER, ArchiveStoryCode, TransferStoryCode, Pickedby, mergecoode, category, Publicationcode, Manual_Filename, Article_type, Email_Reference, Reference_Filename, Mail_To, Action_TakenBy, Is_Reference, Is_Accepted, Is_Hardcopy, Page_Acquired, Article_Reference_Number, Acknowledgement_Sent, ProofReadBy, Original_Author, Wire_Id,centercode"
                str1 = ") select '" & newstycodev & "', HEADING, COMMENTS, KEYWORDS, '" & "Center" & "', REFERENCEINFO, '" & "New" & "', " & 1 & ", MULTIPLECENTERS, PUBLISHED, NULL, NULL, FILEPATH, DATEINTENDED, PRIORITY, " & mcen & ", now(), STORY, LANGUAGECODE, NULL, DESKCODE, DESKPRIORITY, STYFILE, NEWSTORY, TEXTFILE, TDATE, SLUG, COLS, DEPTH, ISPRESSRELEASE, NO_OF_STORY, MARKER, ArchiveStoryCode, TransferStoryCode, Pickedby, mergecoode, category, " & dest_pub_code & ", Manual_Filename, Article_type, Email_Reference, Reference_Filename, Mail_To, Action_TakenBy, '" & "Y" & "', Is_Accepted, Is_Hardcopy, Page_Acquired, '" & Replace(EmployeeName, "'", "''") & "', Acknowledgement_Sent, ProofReadBy, Original_Author, Wire_Id," & mcenc & " from storyinfo where storycode='" & scngstry & "' and version='" & ver & "'"
                Insertinstory = Insertinstory & str1
            End If
            conn.executenonquery1(Insertinstory)
            str1 = ""
            ' This marks every communication row for the story and version as done, not only this
            ' center's row. Pending rows for other centers that belong to the same version are
            ' therefore skipped by later loop passes.
            str1 = "update communicationinfo set updated='Y' where storycode='" & scngstry & "' and version='" & ver & "'"
            conn.executenonquery1(str1) 'update it             
        Next
        mrst.Dispose()
    End Sub



    ''' <summary>
    ''' Builds the code as initstring-center-publication-employee part plus millisecond-count, and
    ''' stores the count back to Centers. Example: "R", center 5, publication 2, Empcode "EM1234",
    ''' millisecond 357 and StoryCount 9 give "R-5-2-1234357-10". A center with no row starts the
    ''' count at 1.
    ''' </summary>
    Public Function Generate_Newstycodev(ByVal initstring As String, ByVal myCenCode As String) As String
        Dim mrst As New DataSet
        Dim ccnt As Integer
        Dim str As String
        str = "Select StoryCount from Centers where CenterCode=" & myCenCode
        mrst = conn.getqueryresult(str)
        If mrst.Tables(0).Rows.Count > 0 Then
            ccnt = mrst.Tables(0).Rows(0).Item("StoryCount")
            ccnt = ccnt + 1
        Else
            ccnt = 1
        End If
        mrst.Dispose()
        Generate_Newstycodev = initstring & "-" & myCenCode & "-" & publicationcode & "-" & Mid(Empcode, 3, 6) & Now.Millisecond & "-" & CStr(ccnt)
        str = ""
        ' Saves the incremented count so that the next code for this center uses the following
        ' number.
        str = "UPdate Centers set StoryCount=" & ccnt & " where CenterCode=" & myCenCode
        conn.executenonquery1(str)
    End Function

End Class
