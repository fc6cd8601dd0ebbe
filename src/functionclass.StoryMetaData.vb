' Parses tagged story text into a "#"-separated metadata string and changes a story's workflow
' state in the database. GetMetaData walks marker sections (%StoryInfo, %StoryFormat, %Headline
' followed by a number, %Bodytext) and reads backslash tags whose values end at the next "}".
' GetStoryMetaData fills the same nine-field layout from a body's length alone. TransferStory,
' deletestory and pendingstory query and update storyinfo and TempStoryAssignment through conn,
' write a story log through getfunction and report with message boxes. Positions come from 1-based
' InStr, but text is cut with 0-based String.Substring, hence the recurring "- 1".
Option Explicit On
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class functionclass
    ''' <summary>
    ''' Reads the whole story text StyFile in this order: the %StoryInfo block up to %StoryFormat,
    ''' the format block, one %Headline block per counted headline, then everything from %Bodytext
    ''' to the end. If %StoryInfo, %StoryFormat or \Headlines is missing, it exits before assigning
    ''' a result, so the caller gets Nothing, as it also does after any caught exception.
    ''' </summary>
    Public Function GetMetaData(ByVal StyFile As String)
        Try
            Dim pPos As Long, pEndPos As Long
            Dim pTempStr As String, pVersion As String
            Dim pPageCount As String, pPageNo As Integer
            Dim pPageWidth As String, Modifier As String
            Dim SubLen As Long, i As Long, PagesArr() As String
            Dim MetaStr As String, pMinPageNo As Integer
            Dim K As Integer, pPages() As Object, pStoryBody As String
            Dim pAssignedDesk As String, pPosEnd As Long
            Dim pCenter As String, Keywords As String, pAuther As String, Refrences As String
            Dim pBodyText As String, pCharCount As String
            Dim pCategories As String, pOwner As String, Versions As String
            Dim pVersionMain As String, Categories As String
            Dim BodyText As String
            Dim pSubCategories As String, pTempStr1 As String
            Dim pColumn As String, pTempStr2 As String, nPages As Integer
            Dim pNoOfLinerPerColumn As String, pPos1 As Long, pPos2 As Long
            Dim pTempStr3 As String, source As String, pPriority As String
            Dim ActualPageCounter As Integer, pTemplate() As Integer, pPageBody() As String
            Dim pColumns() As String, pLinesPerColumn() As String

            Dim Pos As Integer, Pos2 As Integer, tmp As String
            pVersion = ""
            MetaStr = ""
            pBodyText = ""
            ' InStr returns a 1-based position, or 0 when the text is absent. Every tag and marker
            ' search uses vbTextCompare, so case is ignored and "%Storyformat" further down finds
            ' the same marker as "%StoryFormat".
            Pos = InStr(1, StyFile, "%StoryInfo", vbTextCompare)
            If Pos = 0 Then Exit Function

            ' Starting 10 characters on skips the "%StoryInfo" marker itself. tmp then holds the
            ' info block from its marker up to, but not including, "%StoryFormat".
            Pos2 = InStr(Pos + 10, StyFile, "%StoryFormat", vbTextCompare)
            If Pos2 = 0 Then Exit Function

            tmp = StyFile.Substring(Pos - 1, Pos2 - Pos)
            ' Every tag is read the same way. Adding the tag's length moves pPos to the first
            ' value character, the next "}" closes the value, and Substring(pPos - 1, pPos1 -
            ' pPos) converts to 0-based. For tmp = "\KeyWords{ab}", pPos becomes 11, "}" is at 13,
            ' and Substring(10, 2) gives "ab". A tag with no closing brace gives a negative length
            ' and lands in the Catch.
            pPos = InStr(1, tmp, "\KeyWords{", vbTextCompare)
            If Not pPos = 0 Then
                pPos = pPos + 10
                pPos1 = InStr(pPos, tmp, "}", vbBinaryCompare)
                Keywords = tmp.Substring(pPos - 1, pPos1 - pPos)
            End If
            pPos = 0


            pPos = InStr(1, tmp, "\Refrences{", vbTextCompare)
            If Not pPos = 0 Then
                pPos = pPos + 11
                pPos1 = InStr(pPos, tmp, "}", vbBinaryCompare)
                Refrences = tmp.Substring(pPos - 1, pPos1 - pPos)
            End If
            pPos = 0

            pPos = InStr(1, tmp, "\Priority{", vbTextCompare)
            If Not pPos = 0 Then
                pPos = pPos + 10
                pPos1 = InStr(pPos, tmp, "}", vbBinaryCompare)
                pPriority = tmp.Substring(pPos - 1, pPos1 - pPos)
            End If
            pPos = 0
            '\Owner
            pPos = InStr(1, tmp, "\Owner{", vbTextCompare)
            If Not pPos = 0 Then
                pPos = pPos + 7
                pPos1 = InStr(pPos, tmp, "}", vbBinaryCompare)
                pOwner = tmp.Substring(pPos - 1, pPos1 - pPos)
            End If
            pPos = 0

            pPos = InStr(1, tmp, "\Author{", vbTextCompare)
            If Not pPos = 0 Then
                pPos = pPos + 8
                pPos1 = InStr(pPos, tmp, "}", vbBinaryCompare)
                pAuther = tmp.Substring(pPos - 1, pPos1 - pPos)
            End If
            pPos = 0
            pPos = InStr(1, tmp, "\Categories{", vbTextCompare)
            If Not pPos = 0 Then
                pPos = pPos + 12
                pPos1 = InStr(pPos, tmp, "}", vbBinaryCompare)
                Categories = tmp.Substring(pPos - 1, pPos1 - pPos)
            End If
            pPos = 0
            '---------------
            pPos = InStr(1, tmp, "\Source{", vbTextCompare)
            If Not pPos = 0 Then
                pPos = pPos + 8
                pPos1 = InStr(pPos, tmp, "}", vbBinaryCompare)
                source = tmp.Substring(pPos - 1, pPos1 - pPos)
            End If
            pPos = 0


            pPos = InStr(1, tmp, "\Version{", vbTextCompare)
            If Not pPos = 0 Then
                pPos = pPos + 9
                pPos1 = InStr(pPos, tmp, "}", vbBinaryCompare)
                Versions = tmp.Substring(pPos - 1, pPos1 - pPos)
            End If
            pPos = 0
            ' The search text has no brace, so +12 skips the 11-character tag plus one following
            ' character, and the brace search starts one character later still. This finds the
            ' same first \Categories tag as the earlier lookup.
            pPos = InStr(1, tmp, "\Categories", vbTextCompare)
            If Not pPos = 0 Then
                pPos = pPos + 12
                pPos1 = InStr(pPos + 1, tmp, "}", vbBinaryCompare)
                pCategories = tmp.Substring(pPos - 1, pPos1 - pPos)
                pTempStr2 = pCategories
            End If

            ' Same skip-one-extra pattern: the tag is 14 characters long and 15 are skipped.
            pPos = InStr(1, tmp, "\SubCategories", vbTextCompare)
            If Not pPos = 0 Then
                pPos = pPos + 15
                pPos1 = InStr(pPos + 1, tmp, "}", vbBinaryCompare)
                pSubCategories = tmp.Substring(pPos - 1, pPos1 - pPos)
                pTempStr3 = pSubCategories
            End If

            pPos = InStr(1, tmp, "\Center", vbTextCompare)
            If pPos = 0 Then
                pCenter = ""
            Else
                pPos = pPos + 8
                pPos1 = InStr(pPos, tmp, "}", vbBinaryCompare)
                pCenter = tmp.Substring(pPos - 1, pPos1 - pPos)
            End If

            '-------End---------
            '------Get Story Format is from story object model-------------------------------
            Dim intpos As Long, intPos1 As Long
            ' intPos1 is the next "%" after the marker, so the format block ends where the next
            ' marker begins.
            intpos = InStr(1, StyFile, "%Storyformat", vbTextCompare)
            If intpos = 0 Then Exit Function
            intPos1 = InStr(intpos + 10, StyFile, "%", vbTextCompare)
            If intPos1 = 0 Then Exit Function
            pTempStr = StyFile.Substring(intpos - 1, intPos1 - intpos)

            pPos = InStr(1, pTempStr, "\columns", vbTextCompare)
            If pPos = 0 Then
                ' Without a \columns tag the column count defaults to 4. Otherwise Val takes the
                ' leading number of the value, so "3x" gives 3 and non-numeric text gives 0.
                pColumn = 4
            Else
                pPos = pPos + 9
                pPos1 = InStr(pPos + 1, pTempStr, "}", vbBinaryCompare)
                pColumn = Val(pTempStr.Substring(pPos - 1, pPos1 - pPos))
            End If
            '--------------
            pPos = InStr(1, pTempStr, "\LinesPerColumn{", vbTextCompare)
            If Not pPos = 0 Then
                pPos = pPos + 16
                pPos1 = InStr(pPos + 1, pTempStr, "}", vbBinaryCompare)

                pNoOfLinerPerColumn = Val(pTempStr.Substring(pPos - 1, pPos1 - pPos))
            End If

            pPos2 = InStr(1, pTempStr, "\Headlines", vbTextCompare)
            If pPos2 = 0 Then Exit Function

            pPos2 = pPos2 + 10
            pTempStr1 = ""
            ' Scans from the character right after "\Headlines" to the first "}", keeping only
            ' digits, so "\Headlines{ 3 }" yields "3". If no "}" follows, the scan runs off the
            ' string and ends in the Catch.
            Do While Not pTempStr.Substring(pPos2 - 1, 1) = "}"
                If InStr(1, "1234567890", pTempStr.Substring(pPos2 - 1, 1), vbBinaryCompare) > 0 Then
                    pTempStr1 = pTempStr1 & pTempStr.Substring(pPos2 - 1, 1)
                End If
                pPos2 = pPos2 + 1
            Loop
            pCharCount = Val(pTempStr1)
            ' The count is raised by one and used as the upper bound of every per-headline array,
            ' which are indexed from 1. For three headlines pCharCount becomes 4, the arrays get
            ' indices 0 to 4, and the loop visits K = 1 to 4. A digit-free count gives Val("") =
            ' 0, so only K = 1 is visited.
            pCharCount = CDbl(pCharCount) + 1
            ReDim pPages(CInt(pCharCount))
            ReDim PagesArr(CInt(pCharCount))
            ReDim pTemplate(CInt(pCharCount))
            ReDim pPageBody(CInt(pCharCount))
            ReDim pColumns(CInt(pCharCount))
            ReDim pLinesPerColumn(CInt(pCharCount))

            For K = 1 To pCharCount
                ' A headline number with no "%Headline" block leaves that index of every array at
                ' its default.
                pPos2 = InStr(1, StyFile, "%Headline" & K, vbTextCompare)
                If pPos2 > 0 Then
                    ' The block runs from the marker through the next "%" inclusive. Adding 1 to
                    ' the "%" position makes pPosEnd - pPos2 the exact length.
                    pPosEnd = InStr(pPos2 + 10, StyFile, "%", vbTextCompare) + 1
                    pVersionMain = StyFile.Substring(pPos2 - 1, pPosEnd - pPos2)
                    pPos2 = InStr(1, pVersionMain, "\Template", vbTextCompare)
                    If pPos2 > 0 Then
                        ' Digits between "\Template" and the next "}" form the template number.
                        ' The digit string is converted on assignment to the Integer array, so an
                        ' empty run cannot convert and ends in the Catch. A missing tag stores 0.
                        pPos2 = pPos2 + 10
                        pTempStr1 = ""
                        Do While Not pVersionMain.Substring(pPos2 - 1, 1) = "}"
                            If InStr(1, "1234567890", pVersionMain.Substring(pPos2 - 1, 1), vbBinaryCompare) > 0 Then
                                pTempStr1 = pTempStr1 & pVersionMain.Substring(pPos2 - 1, 1)
                            End If
                            pPos2 = pPos2 + 1
                        Loop
                        pTemplate(K) = pTempStr1
                    Else
                        pTemplate(K) = 0
                    End If

                    'colume No
                    pPos2 = InStr(1, pVersionMain, "\lines", vbTextCompare)
                    If pPos2 > 0 Then
                        ' Substring(pPos2 + 6, 1) is 0-based, so reading starts at the 1-based
                        ' position pPos2 + 7, past the six characters of "\lines" and the one
                        ' after it. Characters are appended until "}".
                        Do While Not pVersionMain.Substring(pPos2 + 6, 1) = "}"
                            pLinesPerColumn(K) = pLinesPerColumn(K) & pVersionMain.Substring(pPos2 + 6, 1)
                            pPos2 = pPos2 + 1
                        Loop
                    Else
                        pLinesPerColumn(K) = ""
                    End If
                    'colume end----
                    pPos2 = InStr(1, pVersionMain, "\Matter{", vbTextCompare)
                    pEndPos = InStr(pPos2 + 1, pVersionMain, "}EndOfMatter", vbTextCompare)
                    If pPos2 > 0 Then
                        Do While pPos2 < pEndPos
                            pPages(K) = pPages(K) & pVersionMain.Substring(pPos2 - 1, 1)
                            pPos2 = pPos2 + 1
                        Loop
                        ' The formatting codes are removed case-insensitively, so "\C" and "\c"
                        ' both go.
                        pPages(K) = Replace(pPages(K), "\c", "", , , vbTextCompare)
                        pPages(K) = Replace(pPages(K), "\S", "", , , vbTextCompare)
                        pPages(K) = Replace(pPages(K), "\l", "", , , vbTextCompare)
                        pPages(K) = Replace(pPages(K), "\B", "", , , vbTextCompare)
                        pPages(K) = Replace(pPages(K), "\I", "", , , vbTextCompare)
                    Else
                        pPages(K) = ""
                    End If
                End If

            Next
            '==========================
            '-----The begining of body text-----
            pPos2 = InStr(1, StyFile, "%Bodytext", vbTextCompare)
            pPos = 0
            ' \Lines{ and \Characters{ are searched only from the %Bodytext marker onward.
            If pPos2 > 0 Then pPos = InStr(pPos2, StyFile, "\Lines{", vbTextCompare)
            If Not pPos = 0 Then
                pPos = pPos + 7
                pPos1 = InStr(pPos + 1, StyFile, "}", vbBinaryCompare)
                Modifier = Val(StyFile.Substring(pPos - 1, pPos1 - pPos))
            End If
            pPos = 0
            If pPos2 > 0 Then pPos = InStr(pPos2, StyFile, "\Characters{", vbTextCompare)
            If Not pPos = 0 Then
                pPos = pPos + 12
                pPos1 = InStr(pPos + 1, StyFile, "}", vbBinaryCompare)
                pPageWidth = Val(StyFile.Substring(pPos - 1, pPos1 - pPos))
            End If
            pPos2 = InStr(1, StyFile, "%Bodytext", vbTextCompare)
            If pPos2 > 0 Then

                ' BodyText holds everything from "%Bodytext" to the end of StyFile.
                BodyText = StyFile.Substring(pPos2 - 1, Len(StyFile) - pPos2 + 1)
                pPos2 = InStr(1, BodyText, "\Matter{", vbTextCompare)
                ' Max keeps the start position at 1 when "\Matter{" is missing, since InStr
                ' rejects a start below 1.
                pEndPos = InStr(Max(pPos2, 1), BodyText, "}EndOfMatter", vbTextCompare)

                ' With no "}EndOfMatter", the copy stops before the last eleven characters of
                ' BodyText.
                If pEndPos = 0 Then pEndPos = Len(BodyText) - 10
                If pPos2 > 0 Then
                    ' Unlike the headlines, the body copy starts after the 8-character "\Matter{".
                    pPos2 = pPos2 + 8
                    pStoryBody = ""

                    Do While pPos2 < pEndPos
                        pStoryBody = pStoryBody & BodyText.Substring(pPos2 - 1, 1)
                        pPos2 = pPos2 + 1
                    Loop
                    pStoryBody = Replace(pStoryBody, "\S", "", , , vbTextCompare)
                    pStoryBody = Replace(pStoryBody, "\l", "", , , vbTextCompare)
                    pStoryBody = Replace(pStoryBody, "\B", "", , , vbTextCompare)
                    pStoryBody = Replace(pStoryBody, "\I", "", , , vbTextCompare)
                    pStoryBody = Replace(pStoryBody, "\R", "", , , vbTextCompare)
                    pStoryBody = Replace(pStoryBody, "}EndOfMatte", "", , , vbBinaryCompare)
                    pStoryBody = Replace(pStoryBody, "<VBCRLF>", "", , , vbTextCompare)
                    ' When headline 1 has no text, it is filled with up to 50 characters of the
                    ' cleaned body, starting at the second character because Mid is 1-based.
                    If Trim(pPages(1)) = "" Then

                        pPages(1) = Mid(pStoryBody, 2, 50)
                    End If
                Else
                    ' A body section without "\Matter{" gets this fixed placeholder body.
                    pStoryBody = "12345"
                End If
            End If
            '-----The end of body text-----
            If Not Trim(pPages(1)) = "" And Not Len(Trim(pPages(1))) <= 1 Then
                pBodyText = Trim(Mid(Trim(pPages(1)), InStr(Trim(pPages(1)), "{") + 1, Len(Trim(pPages(1)))))
            End If

            ' Nine "#"-terminated fields: desks, words, page width, lines per column, author,
            ' source, the \Lines value, dateline, msc. Apostrophes are dropped from author and
            ' source. If \Author{ or \Source{ is absent, that field is left empty.
            GetMetaData = "desks#words#" & pPageWidth & "#" & pNoOfLinerPerColumn & "#" & Replace(pAuther, "'", "") & "#" & Replace(source, "'", "") & "#" & Modifier & "#dateline#msc#"

        Catch ex As Exception
            ' After any failure inside the Try, the error is shown and logged, and the function
            ' returns Nothing.
            MsgBox("functionclass_GetMetaData" & ex.Message)

            getfunction.createLogFile("functionclass_GetMetaData :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds the same nine-field "#" string as GetMetaData from the body text alone. Only the
    ''' third field carries data, the character count, and the four after it are empty, so "Hello"
    ''' gives "desks#words#5####dateline#msc#".
    ''' </summary>
    Public Function GetStoryMetaData(ByVal story As String) 'story is Body Text
        Dim pCharCount As String = ""
        Dim pCategories As String = ""
        Dim pBodyText As String, pAuther As String, pPriority As String
        pBodyText = ""

        ' These locals are declared without a value, so they start as Nothing. They are set to
        ' empty strings before Replace is called on them.
        If pAuther = Nothing Then pAuther = ""
        If pPriority = Nothing Then pPriority = ""

        ' This runs before the Try, so a Nothing story raises NullReferenceException to the caller
        ' instead of being logged. Clearing story afterwards affects only the ByVal copy.
        pCharCount = Convert.ToString(story.Length)
        Try
            story = ""
            GetStoryMetaData = "desks#words#" & pCharCount & "#" & pBodyText & "#" & pAuther.Replace("'", "") & "#" & pPriority.Replace("'", "") & "#" & pCategories & "#dateline#msc#"
        Catch ex As Exception
            MsgBox("functionclass_GetMetaData" & ex.Message)

            getfunction.createLogFile("functionclass_GetMetaData :" & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Blocks the transfer when any of three lookups finds a row; otherwise it hands the story to
    ''' CreateNewStory. No result is ever assigned, so the function returns Nothing.
    ''' </summary>
    Public Function TransferStory(ByVal storycode As String, ByVal version As Integer, ByVal deskcodes As Integer)
        Try
            Dim strstoryname As String = storycode
            Dim strversions As Integer = version
            Dim DeskStatus As String = "NO"
            Dim ds As New DataSet
            Dim strsql As String
            Dim positionincode As String
            Dim desknames As String
            Dim deskposition As String
            Dim flowpages As String

            ' Story codes are embedded in the SQL with single quotes doubled. Version and desk
            ' code are Integers and are concatenated without quotes. This first check finds a
            ' pending assignment of this version.
            strsql = "Select StoryCode from TempStoryAssignment where StoryCode='" & Replace(strstoryname, "'", "''") & "' and VersionCode=" & strversions
            ds = conn.getqueryresult(strsql)
            If ds.Tables(0).Rows.Count > 0 Then

                DeskStatus = "YES"

            End If
            strsql = "Select StoryCode from storyinfo where StoryCode='" & Replace(strstoryname, "'", "''") & "' and Version=" & strversions & " and status='Transfer'"
            ds = conn.getqueryresult(strsql)
            If ds.Tables(0).Rows.Count > 0 Then

                DeskStatus = "YES"

            End If
            ' Each check only ever sets DeskStatus to "YES", so their order does not matter and
            ' one match is enough to block.
            strsql = "Select StoryCode from storyinfo where StoryCode='" & Replace(strstoryname, "'", "''") & "' and Version=" & strversions & " and deskcode=" & deskcodes
            ds = conn.getqueryresult(strsql)
            If ds.Tables(0).Rows.Count > 0 Then

                DeskStatus = "YES"

            End If

            ' Only when cavarcode is "App_bas" is the flow value of the first
            ' STORYPAGEASSIGNMENTDETAILS row for the story read into positionincode.
            If cavarcode = "App_bas" Then
                flowpages = "Select * from STORYPAGEASSIGNMENTDETAILS where StoryCode='" & Replace(strstoryname, "'", "''") & "'"
                ds = conn.getqueryresult(flowpages)
                If ds.Tables(0).Rows.Count > 0 Then
                    positionincode = ds.Tables(0).Rows(0).Item("flow").ToString
                End If
            End If


            ' With no blocking row, the desk name is looked up and CreateNewStory gets the same
            ' story, version and desk plus True. Any match shows the same-desk message, whichever
            ' check caused it.
            If Not DeskStatus = "YES" Then
                Dim deskposi As Boolean = True
                desknames = getdeskname(deskcodes)
                CreateNewStory(strstoryname, strversions, deskcodes, deskposi)
            Else
                MsgBox("You can't transfer story on same desk" & "=" & strstoryname, MsgBoxStyle.Information, "Transfer")
                Exit Function
            End If
        Catch ex As Exception
            MsgBox("functionclass_TransferStory" & ex.Message)

            getfunction.createLogFile("functionclass_TransferStory :" & ex.Message)
        End Try

    End Function

    Public Function deletestory(ByVal storycodedel As String, ByVal versiondel As Integer)
        Try
            ' This update filters on story code only, so every version's storyinfo row gets status
            ' 'Delete' and an empty deskpriority. The delete that follows removes
            ' TempStoryAssignment rows for versiondel alone. If the update raises an exception,
            ' the delete is not run.
            conn.executenonquery1("Update storyinfo set status='Delete',deskpriority='' where storycode='" & Replace(storycodedel, "'", "''") & "'")
            conn.executenonquery1("Delete from TempStoryAssignment where StoryCode='" & Replace(storycodedel, "'", "''") & "' and VersionCode=" & versiondel & " ")
            ' The log line records EmployeeName and the time. It is written against storycode, not
            ' the storycodedel argument.
            Dim logdetail As String = "-> " & EmployeeName & " deleted it at " & DateTime.Now.ToLongTimeString & vbCrLf
            getfunction.Storylog(storycode, logdetail)
            MsgBox("Delete Successfully", MsgBoxStyle.Information, "Galvevo")
        Catch ex As Exception
            MsgBox("functionclass_deletestory" & ex.Message)

            getfunction.createLogFile("functionclass_deletestory :" & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Moves a story to the pending basket only when it has no assignment rows for the given
    ''' version.
    ''' </summary>
    Public Function pendingstory(ByVal storycodepen As String, ByVal versionpen As Integer)
        Dim ds As New DataSet
        Dim strsql As String
        Dim pendinglog As String
        Try
            strsql = "select count(*) from TempStoryAssignment where StoryCode='" & Replace(storycodepen, "'", "''") & "' and Versioncode=" & versionpen & " "
            ds = conn.getqueryresult(strsql)
            ' The count comes back as the single cell of the first row. A non-zero count shows a
            ' refusal and leaves the status and the log untouched.
            If ds.Tables(0).Rows(0).ItemArray(0) = 0 Then
                ' As in deletestory, the status change applies to every storyinfo row with this
                ' story code, regardless of version.
                conn.executenonquery1("Update Storyinfo set status='Pending' where StoryCode='" & Replace(storycodepen, "'", "''") & "'")
            Else
                MsgBox("You can't move to this story on pending basket", MsgBoxStyle.Information, "Galvevo")
                Exit Function
            End If
            pendinglog = "-> " & EmployeeName & " pending story at " & DateTime.Now.ToLongTimeString & vbCrLf
            ' The log entry goes against Module1.storycode, not the storycodepen argument.
            getfunction.Storylog(Module1.storycode, pendinglog)
            MsgBox("Pending Successfully", MsgBoxStyle.Information, "Galvevo")
        Catch ex As Exception
            MsgBox("functionclass_pendingstory" & ex.Message)

            getfunction.createLogFile("functionclass_pendingstory :" & ex.Message)
        End Try


    End Function

End Class
