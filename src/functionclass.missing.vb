' Members of functionclass that the callers use and no other piece holds.
Partial Public Class functionclass

    ' Pulls an old picture into the current news day. "New"/"orignal" start it again as a new
    ' picture (its old day's story pictures go); "modify" keeps its state and only moves the dates.
    Public Sub currentDatePull(ByVal picturepath As String, ByVal fromDate As String, ByVal toDate As String, ByVal status As String, ByVal mode As String)
        ' Both branches touch only rows dated in the half-open window from fromDate up to but not
        ' including toDate, so rows for the same path on other days are left as they are. An error
        ' is shown and logged, not rethrown, so the caller goes on as if the pull succeeded.
        Try
            ' Only the exact string "modify" keeps the scanner state; any other mode, "New" and
            ' "orignal" included, takes the Else branch.
            If mode = "modify" Then
                conn.getqueryresult("update storypictures set currentdate=now() where path=@p0 and currentdate>=@p1 and currentdate<@p2", picturepath, fromDate, toDate)
                conn.getqueryresult("update photoinfo set photodate=now() where filepath=@p0 and photodate>=@p1 and photodate<@p2", picturepath, fromDate, toDate)
            Else
                ' The old day's story-picture rows are removed and toscanner and scanned go back
                ' to '0', so the picture reads as not yet sent; toScanner is what sets toscanner
                ' to '1' again.
                conn.getqueryresult("delete from storypictures where path=@p0 and currentdate>=@p1 and currentdate<@p2", picturepath, fromDate, toDate)
                conn.getqueryresult("update photoinfo set photodate=now(),toscanner='0',scanned='0' where filepath=@p0 and photodate>=@p1 and photodate<@p2", picturepath, fromDate, toDate)
            End If
        Catch ex As Exception
            MsgBox("functionclass_currentDatePull :" & ex.Message)
            getfunction.createLogFile("functionclass_currentDatePull :" & ex.Message)
        End Try
    End Sub

    ' Sends a picture of today to the scanner (processing) queue with its caption and columns.
    Public Sub toScanner(ByVal picturepath As String, ByVal caption As String, ByVal storycode As String, ByVal cols As String)
        Try
            ' "none" is the caller's marker for a picture with no story; it is stored as an empty
            ' storycode.
            If storycode = "none" Then storycode = ""
            ' The two image paths come from uppercasing the whole path and swapping the folder
            ' name, e.g. "d:\centerstories\a.jpg" gives "D:\PROCESSEDIMAGE\A.JPG"; a path without
            ' that folder just comes back uppercased. @p4 fills deskcode and parentdeskcode, @p5
            ' fills caption and imagecaption.
            conn.getqueryresult("insert into storypictures(path,storycode,processimagepath,semiimagepath,scan,deskcode,parentdeskcode,caption,imagecaption,col,mergepicture,currentdate) values(@p0,@p1,@p2,@p3,'0',@p4,@p4,@p5,@p5,@p6,'N',now())",
                picturepath, storycode, picturepath.ToUpper().Replace("CENTERSTORIES", "PROCESSEDIMAGE"), picturepath.ToUpper().Replace("CENTERSTORIES", "SEMIPROCESSEDIMAGE"), deskcod, caption, cols)
            ' Only photoinfo rows dated from fromdate() on are flagged, so an older row for the
            ' file keeps its flags unless currentDatePull has first moved its date to now.
            conn.getqueryresult("update photoinfo set toscanner='1',col=@p1 where filepath=@p0 and photodate>=@p2", picturepath, cols, fromdate())
        Catch ex As Exception
            MsgBox("functionclass_toScanner :" & ex.Message)
            getfunction.createLogFile("functionclass_toScanner :" & ex.Message)
        End Try
    End Sub

    ' Assigns a bureau-basket story to an employee.
    Public Sub Assign_Bureau_Story(ByVal storycode As String, ByVal assignee As String)
        ' The priority is fixed at "Low"; the assignment itself is done by assignstory_Bureau_New.
        assignstory_Bureau_New(storycode, assignee, "Low")
    End Sub

    ' Transfer: a new version of the story on the other desk, with status Transfer.
    Public Sub CreateNewStory(ByVal storycode As String, ByVal version As Object, ByVal deskcode As Object, ByVal deskposition As Boolean)
        Try
            Dim ds As DataSet = conn.getqueryresult("select max(version) from storyinfo where storycode=@p0", storycode)
            ' The new version is one past the highest stored version, not past the version
            ' argument: with versions 1 to 3 stored and version 2 copied, the copy is version 4. A
            ' story with no rows gives NULL, and CInt throws into the Catch.
            Dim newversion As Integer = CInt(ds.Tables(0).Rows(0)(0)) + 1
            Dim values As New Dictionary(Of String, Object)
            values("version") = newversion
            values("deskcode") = CStr(deskcode)
            values("status") = "Transfer"
            values("assigned") = "N"
            values("storydate") = Format(Now, dformat)
            ' Keys must be lowercase, because CopyStory matches them against lowercased column
            ' names; every other column comes from the copied version.
            CopyStory(storycode, CInt(version), values)
            Storylog(storycode, "-> Story transferred by " & EmployeeName & " to desk " & getdeskname(CStr(deskcode)) & " at " & Date.Now.ToLongTimeString & vbCrLf)
        Catch ex As Exception
            MsgBox("functionclass_CreateNewStory :" & ex.Message)
            getfunction.createLogFile("functionclass_CreateNewStory :" & ex.Message)
        End Try
    End Sub

    ' A bureau story taken to a desk as a new story assigned to assignee.
    Public Sub CreateNewStory_Bureau(ByVal storycode As String, ByVal version As String, ByVal deskcode As String, ByVal byName As String, ByVal flag As Boolean, ByVal x As String, ByVal assignee As String)
        Try
            Dim ds As DataSet = conn.getqueryresult("select max(version) from storyinfo where storycode=@p0", storycode)
            ' The source is the story's latest version; an empty story and takes keep the source
            ' text and add no multitake record.
            NewAssignedStory(storycode, CInt(ds.Tables(0).Rows(0)(0)), deskcode, assignee, "", "")
        Catch ex As Exception
            MsgBox("functionclass_CreateNewStory_Bureau :" & ex.Message)
            getfunction.createLogFile("functionclass_CreateNewStory_Bureau :" & ex.Message)
        End Try
    End Sub

    ' Several wire takes ("'A','B'") joined into one new story assigned to assignee.
    Public Sub CreateNewStory_Wire_take(ByVal storycodes As String, ByVal version As String, ByVal deskcode As String, ByVal byName As String, ByVal flag As Boolean, Optional ByVal x As String = "", Optional ByVal assignee As String = "")
        Try
            ' Quotes are stripped and the list is split on commas, so "'A','B'" gives A and B.
            ' Spaces are not trimmed, so a code with a leading space matches no row.
            Dim codes() As String = storycodes.Replace("'", "").Split(","c)
            Dim story As String = ""
            For Each code As String In codes
                Dim ds As DataSet = conn.getqueryresult("select story from storyinfo where storycode=@p0 and version=(select max(version) from storyinfo where storycode=@p0)", code)
                ' The latest text of each take is joined with CRLF in the given order; takes with
                ' no row are skipped silently.
                If ds.Tables(0).Rows.Count > 0 Then story &= If(story = "", "", vbCrLf) & ds.Tables(0).Rows(0)(0).ToString()
            Next
            Dim first As DataSet = conn.getqueryresult("select max(version) from storyinfo where storycode=@p0", codes(0))
            ' The first take supplies every other column of the new story, and the codes, rejoined
            ' without quotes, become the takes list.
            NewAssignedStory(codes(0), CInt(first.Tables(0).Rows(0)(0)), deskcode, assignee, story, String.Join(",", codes))
        Catch ex As Exception
            MsgBox("functionclass_CreateNewStory_Wire_take :" & ex.Message)
            getfunction.createLogFile("functionclass_CreateNewStory_Wire_take :" & ex.Message)
        End Try
    End Sub

    ' New story code of this center (as CreateNewStory_Archive makes it) copied from a source
    ' story, assigned to assignee; story/takes are set for joined wire takes.
    Private Sub NewAssignedStory(ByVal oldcode As String, ByVal oldversion As Integer, ByVal deskcode As String, ByVal assignee As String, ByVal story As String, ByVal takes As String)
        Dim ds As DataSet = conn.getqueryresult("select StoryCount from Centers where CenterCode=@p0", usercentercode)
        Dim count As Integer = 1
        ' The counter starts at 1 when the center row is missing or StoryCount is NULL. It is
        ' written back before the code is built.
        If ds.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(ds.Tables(0).Rows(0)(0)) Then count = CInt(ds.Tables(0).Rows(0)(0)) + 1
        conn.getqueryresult("update Centers set StoryCount=@p0 where CenterCode=@p1", count, usercentercode)
        ' Count and millisecond are joined with no separator: center 5, publication P, employee
        ' 12, count 7 and millisecond 340 give "C-5-P-12-7340".
        Dim newcode As String = "C-" & usercentercode & "-" & publicationcode & "-" & Empcode & "-" & count & Date.Now.Millisecond
        Dim values As New Dictionary(Of String, Object)
        values("storycode") = newcode
        values("version") = 1
        values("status") = "New"
        values("assigned") = "Y"
        values("deskcode") = deskcode
        ' wire_id keeps the source code as the link back to the story this one was made from.
        values("wire_id") = oldcode
        values("storydate") = Format(Now, dformat)
        values("pickedby") = Empcode
        values("centercode") = usercentercode
        values("publicationcode") = publicationcode
        If story <> "" Then values("story") = story
        CopyStory(oldcode, oldversion, values)

        ds = conn.getqueryresult("select max(sno) from StoryAssignment")
        Dim sno As Integer = 1
        ' max(sno) is NULL on an empty table, so the first assignment gets sno 1.
        If Not IsDBNull(ds.Tables(0).Rows(0)(0)) Then sno = CInt(ds.Tables(0).Rows(0)(0)) + 1
        conn.getqueryresult("insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values(@p0,@p1,now(),@p2)", sno, Empcode, usercentercode)
        ' The due date is two hours from now, and VersionCode 1 matches the version set above.
        conn.getqueryresult("insert into StoryAssignmentdetails(Sno,AssignedTo,StoryCode,VersionCode,DueDate,InchargePriority,blocked) values(@p0,@p1,@p2,1,@p3,'Low','N')", sno, assignee, newcode, Format(DateAdd("h", 2, Now), dformat))
        If takes <> "" Then conn.getqueryresult("insert into multitakeassignment(stcodemain,assignedby,stcodes,tdate) values(@p0,@p1,@p2,now())", newcode, Empcode, takes)
        Dim words As String = New clsCommon().getWordCount(oldcode)
        ' The word count is taken from the source story; an empty result is stored as "1".
        conn.getqueryresult("insert into wordcount(storycode,wordcount) values(@p0,@p1)", newcode, If(words = "", "1", words))
        Storylog(newcode, "-> Story created from " & oldcode & " by " & EmployeeName & " at " & Date.Now.ToLongTimeString & vbCrLf)
    End Sub

    ' Inserts a copy of a storyinfo row with some columns set to new values.
    Private Sub CopyStory(ByVal storycode As String, ByVal version As Integer, ByVal values As Dictionary(Of String, Object))
        Dim ds As DataSet = conn.getqueryresult("select * from storyinfo where storycode=@p0 and version=@p1", storycode, version)
        ' The thrown exception reaches the calling method's Catch, which shows and logs the
        ' message.
        If ds.Tables(0).Rows.Count = 0 Then Throw New Exception("story " & storycode & " version " & version & " not found")
        Dim row As DataRow = ds.Tables(0).Rows(0)
        Dim names As New List(Of String)
        Dim args As New List(Of Object)
        For Each c As DataColumn In ds.Tables(0).Columns
            names.Add(c.ColumnName)
            Dim key As String = c.ColumnName.ToLower()
            ' Columns keep their table order; a key with capitals, or one naming no column, never
            ' matches and has no effect.
            args.Add(If(values.ContainsKey(key), values(key), row(c)))
        Next
        Dim marks As New List(Of String)
        For i As Integer = 0 To names.Count - 1
            marks.Add("@p" & i)
        Next
        ' Placeholders @p0 to @pN-1 pair with args by position; the column names are put into the
        ' SQL text as the schema returned them.
        conn.getqueryresult("insert into storyinfo(" & String.Join(",", names) & ") values(" & String.Join(",", marks) & ")", args.ToArray())
    End Sub

End Class
