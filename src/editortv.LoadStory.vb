' Loads a story into the editor form from the story tables. It first refuses to open a story that
' another employee holds in employeework. Outside assignment mode it may copy the latest storyinfo
' row as a new version owned by the current employee. It then reads the newest non-Paginator
' version and opens it either as plain text or as a styled file. It also builds a page-assignment
' string for quarkcomp and records the current employee as working on the story. editorclear
' empties the heading and body boxes.
Imports Galvevo.functionclass
Imports System.Windows.Forms.MouseEventArgs
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports Microsoft.VisualBasic
Imports pdv = PDFView.PDFView
Imports Scripting
Imports VB = Microsoft.VisualBasic
Imports ADS = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports VBAB_VBNET
Imports stdf = TOGETCONVERTCodeinVB.standardroutines
Imports INI_Functions
Imports vj = VistaControls.aeroforms
Imports WMPLib
Imports Galvevo.My.Resources
Imports System.text.RegularExpressions
Imports System.Drawing.Drawing2D

Partial Public Class editortv
    Inherits System.Windows.Forms.Form

    '' Declared a function Globally 

    Private Sub text3show(ByVal strss As String, Optional ByVal strss1 As String = "", Optional ByVal ad As String = "")
        ' Any exception in the load shows a message box, is written to the log file with the
        ' method name as prefix, and ends the load. Steps already run, such as the version copy,
        ' stay done.
        Try
            Dim strq As String
            Dim strq1 As String
            Dim dst21d As DataSet = New DataSet()
            Dim dst2d As DataSet
            Dim i As Integer
            Dim firstname As String
            Dim bycode As Integer
            Dim Str As String
            Dim vno As Integer
            Dim tdate As String
            Dim dst2, dst3 As DataSet
            Dim rn1 As Object
            Dim lastedno As Integer
            Dim addvcontent As String
            Dim addvhead As String
            Dim addv As String
            Dim A As String
            Dim n, j As String
            Dim heading As String
            Dim priority, Source, keywords, tstyfile As String
            Dim openstoryc, openversionc As String
            Dim blocked, ss, usedbyother As Boolean


            Str = strss
            A = ""
            A = strss
            Dim dsss As New DataSet

            ' Lists every employee other than the current one who has this story in employeework,
            ' with their display name and their IP from logtrack. A missing logtrack row gives an
            ' empty string rather than null, so the message below always has text to show.
            strq = "select (select displayname from employee where employee.EMPLOYEECODE=employeework.empcode) as name,isnull((select IPADD from logtrack where logtrack.LOGIN_NAME=employeework.empcode),'') as ipadd  from employeework where storycode='" & strss & "' and empcode<>'" & Empcode & "'"
            strq = convertquery.changequery(strq)

            dsss = conn.getqueryresult(strq)
            ' A claim by any other employee stops the load before anything is read into the editor
            ' or written to the database. Only the first claimant is named.
            If dsss.Tables(0).Rows.Count > 0 Then
                MsgBox("Story is being used by " & dsss.Tables(0).Rows(0).Item("name").ToString & " Ip:" & dsss.Tables(0).Rows(0).Item("ipadd").ToString)
                Exit Sub
            End If
            dsss.Dispose()
            dsss = Nothing

            ' Every mode except Str_Ass reads the latest version row that has an author. That row
            ' sets the column size and the plan label, and may be copied as a new version.
            If cavarcode <> "Str_Ass" Then
                strq = "select  * from storyinfo where storycode='" & strss & "' AND VERSION=(select max(version) from storyinfo b where b.storycode=storyinfo.storycode) and author is not null"
                strq = convertquery.changequery(strq)
                dsss = conn.getqueryresult(strq)

                If dsss.Tables(0).Rows.Count > 0 Then
                    comcolumnsize.Text = dsss.Tables(0).Rows(0).Item("COLS").ToString
                    ' The label text opens with "{ Duration Plan: " followed by the page_acquired
                    ' value. This code adds no closing brace.
                    lbl_plandur.Text = "{ Duration Plan: " & dsss.Tables(0).Rows(0).Item("page_acquired").ToString

                    ' When the latest version was written by someone else, the row is copied with
                    ' version + 1 and both author columns set to Empcode. For example, if version
                    ' 3 is by another author, a version 4 row is added for the current employee.
                    ' The max-version reads below then pick up this copy. The insert-select
                    ' matches columns by position, so the aliases in the select list do not change
                    ' the target columns. original_author gets its first letter upper-cased.
                    If Empcode <> dsss.Tables(0).Rows(0).Item("AUTHOR").ToString Then
                        strq = "insert into storyinfo select STORYCODE,HEADING,COMMENTS,KEYWORDS,SOURCE,REFERENCEINFO,STATUS," & (dsss.Tables(0).Rows(0).Item("version") + 1) & ",MULTIPLECENTERS,PUBLISHED,'" & Empcode & "','" & Empcode & "',FILEPATH,DATEINTENDED,PRIORITY,SOURCECODE,now(),STORY,LANGUAGECODE,ASSIGNED,DESKCODE,DESKPRIORITY,STYFILE,NEWSTORY,TEXTFILE,now(),SLUG,COLS,DEPTH,ISPRESSRELEASE,NO_OF_STORY,MARKER,ArchiveStoryCode,TransferStoryCode,Pickedby,mergecoode,category,publicationcode,manual_filename,article_type,email_reference,reference_filename,mail_to,Action_TakenBy,Is_Reference,Is_Accepted as Is_Acpt,Is_Hardcopy,Page_Acquired as Pg_Aq,Article_Reference_Number as Ref_No,Acknowledgement_Sent,ProofReadBy,concat(ucase(left(original_author,1)),substring(original_author,2)) as original_author,wire_id,centercode,ASSIGNEDFILENAME from storyinfo where storycode='" & strss & "' AND VERSION=(select max(version) from storyinfo b where b.storycode=storyinfo.storycode) and author is not null"
                        strq = convertquery.changequery(strq)
                        conn.executenonquery1(strq)
                    End If

                End If
            End If

            i = 0
            strq = "select storyheight from storyheight where storycode='" & strss & "'"
            dst2d = conn.getqueryresult(strq)
            If dst2d.Tables(0).Rows.Count > 0 Then
                i = CStr(dst2d.Tables(0).Rows(0).Item(0).ToString)
            End If
            dst2d.Dispose()
            dst2d = Nothing

            ' In My_Bas mode the load stops when the story's unblocked assignment names another
            ' employee. If there is no assignment row, or the row names the current employee, the
            ' load goes on.
            If cavarcode = "My_Bas" Then

                strq = "select ASSIGNEDTO from storyassignmentdetails where storycode='" & strss & "' and blocked<>'Y'"
                dst2d = conn.getqueryresult(strq)


                If dst2d.Tables(0).Rows.Count > 0 AndAlso dst2d.Tables(0).Rows(0).Item("ASSIGNEDTO").ToString <> Empcode Then
                    MsgBox("This Story have been removed from your assignment")
                    dst2d.Dispose()
                    dst2d = Nothing
                    Exit Sub
                End If
            End If

            If ((n <> strss1 Or strss1 = "") And j <> strss) Then
                n = strss1
                j = strss

            End If
            ' The category list is filled only when Categoryc is blank, so later loads reuse it.
            If Trim(Categoryc) = "" Then
                fillcategory()
            End If
            If Hour(TimeOfDay) < 4 Then
                tdate = Format(Date.Today.AddDays(-1) & definetime, dformat)
            Else
                tdate = Format(Date.Today & definetime, dformat)
            End If

            Dim str222 As String
            ' Reads the metadata of the highest version whose status is not Paginator. If several
            ' rows share that version, the order by storydate desc puts the newest first, and only
            ' row 0 is used.
            If cavarcode = "For_App" Or cavarcode = "App_bas" Or cavarcode = "Rej_bas" Or cavarcode = "Str_Ass" Then
                str222 = "select keywords,source,version,priority,languagecode,styfile,tdate,slug,owner,storydate,cols from storyinfo where storycode='" & strss & "'  " & " and  Version =(SELECT MAX(Version)FROM StoryInfo WHERE status <> 'Paginator' and StoryCode = '" & strss & "') order by storydate desc"
            Else
                str222 = "select keywords,source,version,priority,languagecode,styfile,tdate,slug,owner,storydate,cols from storyinfo where storycode='" & strss & "'" & " and Version =(SELECT MAX(Version)FROM StoryInfo WHERE status <> 'Paginator' and StoryCode = '" & strss & "') order by storydate desc"

            End If
            dst2 = conn.getqueryresult(str222)
            ' Everything below depends on this row. With no row, nothing is shown and employeework
            ' is left as it was.
            If dst2.Tables(0).Rows.Count > 0 Then
                Dim styfilename As String
                styfilename = dst2.Tables(0).Rows(0).Item("styfile").ToString

                firstname = dst2.Tables(0).Rows(0).Item("storydate").ToString
                ' IsDBNull on the String from ToString is always False, so only the blank test
                ' decides. A non-blank styfile becomes the content to open, except the literal
                ' text "null", which jumps to the fallback that reads the story body.
                If IsDBNull(styfilename) = False And (Trim(styfilename) <> "") Then

                    If styfilename = "null" Or styfilename = "" Then GoTo locoption
                    rn1 = styfilename

                    ' A non-blank cols value on the version row replaces the column size set
                    ' earlier from the authored row.
                    If (IsDBNull((dst2.Tables(0).Rows(0).Item("cols"))) = False) And (Trim(dst2.Tables(0).Rows(0).Item("cols").ToString) <> "") Then
                        comcolumnsize.Text = ""
                        comcolumnsize.SelectedText = dst2.Tables(0).Rows(0).Item("cols").ToString
                    End If
                Else
' This fallback reads the story body, heading and slug. When gdata is True it reads storyinfo,
' otherwise storyinfo2. In both cases the version number comes from StoryInfo. The heading is set
' only on this path, so a styfile-based load has an empty heading.
locoption:              Dim strde As String
                    If gdata = True Then

                        strde = "select story,heading,slug from storyinfo where StoryCode='" & strss & "' and version = (SELECT MAX(Version)FROM StoryInfo WHERE status <> 'Paginator' and StoryCode = '" & strss & "')"
                    Else
                        strde = "select story,heading,slug from storyinfo2 where StoryCode='" & strss & "' and version = (SELECT MAX(Version)FROM StoryInfo WHERE status <> 'Paginator' and StoryCode = '" & strss & "')"
                    End If
                    dst21d = conn.getqueryresult(strde)
                    If dst21d.Tables(0).Rows.Count > 0 Then
                        rn1 = dst21d.Tables(0).Rows(0).Item("story").ToString
                        heading = dst21d.Tables(0).Rows(0).Item("heading").ToString
                    End If
                    ' When the body is empty, the slug is used as content, with its <VBCRLF>
                    ' markers turned into line breaks.
                    If rn1 = "" Or IsDBNull(rn1) Then
                        If IsDBNull(dst21d.Tables(0).Rows(0).Item("slug").ToString) = False Then
                            rn1 = Replace(dst21d.Tables(0).Rows(0).Item("slug").ToString, "<VBCRLF>", vbCrLf)
                        End If

                    End If
                    dst21d.Dispose()
                    dst21d = Nothing


                End If

                ' With no ad argument, setvaluequark is given an empty string and the page
                ' assignments are gathered for quarkcomp. With an ad value, it goes to
                ' setvaluequark and addv stays empty.
                If ad = "" Then
                    setvaluequark("")

                    If stdvar <> "" Then
                        ' Page assignment rows for the current version, ordered by EDUADD,
                        ' EDSUPCODE and PAGEno. The columns are addressed by position below: 0
                        ' EDSUPCODE, 1 PAGEno, 2 PRIORITY, 3 EDUADD, 4 GROUPTITLE.
                        strq1 = "select EDSUPCODE,PAGEno,PRIORITY,EDUADD,GROUPTITLE from storypageassignmentdetails where STORYCODE='" & strss & "' and VERSIONCODE= (SELECT MAX(Version)FROM StoryInfo WHERE status <> 'Paginator' and StoryCode = '" & strss & "')  order by EDUADD,EDSUPCODE,PAGEno"
                        dst3 = conn.getqueryresult(strq1)


                        If dst3.Tables(0).Rows.Count > 0 Then
                            Dim vadd As Integer

                            For vadd = 0 To dst3.Tables(0).Rows.Count - 1
                                ' Each row goes to exactly one list. A row with a non-blank EDUADD
                                ' is added to addvcontent as EDUADD^PRIORITY, but only the first
                                ' row for each EDUADD is kept. A row with a GROUPTITLE goes to
                                ' addvhead in the same way. Any other row is appended to addv as
                                ' ,EDSUPCODE~PAGEno~PRIORITY. Entries in addvcontent and addvhead
                                ' have no separator, so "A^1" followed by "B^2" gives "A^1B^2".
                                If Trim(dst3.Tables(0).Rows(vadd).ItemArray(3)) <> "" Then
                                    If InStr(addvcontent, Trim(dst3.Tables(0).Rows(vadd).ItemArray(3)) & "^") Then
                                    Else
                                        addvcontent = addvcontent & Trim(dst3.Tables(0).Rows(vadd).ItemArray(3)) & "^" & Trim(dst3.Tables(0).Rows(vadd).ItemArray(2))
                                    End If
                                ElseIf Trim(dst3.Tables(0).Rows(vadd).ItemArray(4)) <> "" Then
                                    If InStr(addvhead, Trim(dst3.Tables(0).Rows(vadd).ItemArray(4)) & "^") Then
                                    Else
                                        addvhead = addvhead & Trim(dst3.Tables(0).Rows(vadd).ItemArray(4)) & "^" & Trim(dst3.Tables(0).Rows(vadd).ItemArray(2))

                                    End If
                                Else
                                    addv = addv & "," & Trim(dst3.Tables(0).Rows(vadd).ItemArray(0)) & "~" & Trim(dst3.Tables(0).Rows(vadd).ItemArray(1)) & "~" & Trim(dst3.Tables(0).Rows(vadd).ItemArray(2))
                                End If

                            Next

                        End If
                        ' The three lists are joined as content*plain*head. For example, EDUADD
                        ' row A with priority 1 plus a plain row E1 on page 5 with priority 2, and
                        ' no group rows, gives "A^1*,E1~5~2*".
                        addv = addvcontent & "*" & addv & "*" & addvhead
                        dst3.Dispose()
                        dst3 = Nothing
                    End If
                Else

                    setvaluequark(ad)
                End If

                ' Stored content keeps line breaks and quotes as placeholder tags. They are turned
                ' back into real characters before display.
                If rn1 <> "" Then
                    rn1 = Replace(rn1, "<VBCRLF>", vbCrLf)
                    rn1 = Replace(rn1, "<DBL-QTS>", """")
                    rn1 = Replace(rn1, "<SNG-QTS>", "'")
                    ' The language code is converted to Integer. Code 1 gets the two-pane layout
                    ' with the Roman text box below.
                    bycode = dst2.Tables(0).Rows(0).Item("languagecode").ToString
                    ' A blank source defaults to "Center" and blank priority or keywords become
                    ' empty strings before the values are passed to the open routines.
                    If IsDBNull(dst2.Tables(0).Rows(0).Item("source").ToString) = False And Trim(dst2.Tables(0).Rows(0).Item("source").ToString) <> "" Then
                        Source = dst2.Tables(0).Rows(0).Item("source").ToString
                    Else
                        Source = "Center"
                    End If
                    If IsDBNull(dst2.Tables(0).Rows(0).Item("priority").ToString) = False And Trim(dst2.Tables(0).Rows(0).Item("priority").ToString) <> "" Then
                        priority = dst2.Tables(0).Rows(0).Item("priority").ToString
                    Else
                        priority = ""
                    End If

                    vno = dst2.Tables(0).Rows(0).Item("version")

                    strq = "select distinct version from storyinfo where storycode ='" & strss & "' AND STORY IS NOT NULL order by version"
                    dst3 = conn.getqueryresult(strq)
                    If dst3.Tables(0).Rows.Count > 0 Then
                        For lastedno = 0 To dst3.Tables(0).Rows.Count - 1
                        Next
                    Else
                    End If
                    If IsDBNull(dst2.Tables(0).Rows(0).Item("keywords").ToString) = False And Trim(dst2.Tables(0).Rows(0).Item("keywords").ToString) <> "" Then
                        keywords = dst2.Tables(0).Rows(0).Item("keywords").ToString
                    Else
                        keywords = ""
                    End If
                    ' The owner column is passed twice to the open routines, in both the
                    ' style-file and the user positions.
                    tstyfile = dst2.Tables(0).Rows(0).Item("owner").ToString
                    openstoryc = ""
                    openversionc = ""

                    openstoryc = strss
                    openversionc = dst2.Tables(0).Rows(0).Item("version")


                    ' Content without the "\Matter{\" marker is opened as plain text through
                    ' OpenSimpleText. Content with the marker goes to OpenSTYFile in the else
                    ' branch.
                    If InStr(rn1, "\Matter{\") = 0 Then
                        ' Assignment mode and normal mode differ only in the Roman box. Here it
                        ' stays editable and keeps its default font for the heading. In normal
                        ' mode it is read-only and the regional fonts are set on the main boxes.
                        If cavarcode = "Str_Ass" Then
                            OpenSimpleText(rn1, "", "", "", (tstyfile), dst2.Tables(0).Rows(0).Item("version"), (Source), (tstyfile), (firstname), (strss), (Trim(bycode)), usercentercode)
                            ' For language 1, the heading and body go into the Roman pane and the
                            ' main story box is cleared. Other languages collapse that pane and
                            ' fill the heading and body boxes directly.
                            If Trim(bycode) = "1" Then
                                txttopheading.Text = "11"
                                txtstory.Text = ""
                                txtRomanStory.Text = heading & vbNewLine & rn1
                                txtRomanStory.Font = New System.Drawing.Font(englishfont, englishfontsize, FontStyle.Regular)
                                splitStoryBothLang.Panel1Collapsed = False
                            Else
                                splitStoryBothLang.Panel1Collapsed = True
                                txttopheading.Text = heading
                                txtstory.Text = rn1
                            End If
                            If comcolumnsize.Text = "" Then
                                comcolumnsize.Text = "2"
                            End If
                            If stdvar <> "" Then
                                quarkcomp(stdvar, addv)
                            End If
                        Else
                            If ss Or usedbyother Then
                            Else
                                OpenSimpleText(rn1, "", "", "", (tstyfile), dst2.Tables(0).Rows(0).Item("version"), (Source), (tstyfile), (firstname), (strss), (Trim(bycode)), usercentercode)
                                If Trim(bycode) = "1" Then
                                    txttopheading.Text = "11"
                                    txtstory.Text = ""
                                    txtRomanStory.Text = ""
                                    txtRomanStory.Text = heading & vbNewLine & rn1
                                    txtRomanStory.ReadOnly = True
                                    splitStoryBothLang.Panel1Collapsed = False
                                    txtRomanStory.Font = New System.Drawing.Font(englishfont, englishfontsize, FontStyle.Regular)
                                    txttopheading.Font = New System.Drawing.Font(regionalfont, regionalfontsize, FontStyle.Regular)
                                    txtstory.Font = New System.Drawing.Font(regionalfont, regionalfontsize, FontStyle.Regular)
                                Else
                                    splitStoryBothLang.Panel1Collapsed = True
                                    txttopheading.Text = heading
                                    txtstory.Text = rn1

                                End If
                                ' An empty column size after loading falls back to 2 columns.
                                If comcolumnsize.Text = "" Then
                                    comcolumnsize.Text = "2"
                                End If
                                ' quarkcomp runs only when stdvar is set. It receives the joined
                                ' assignment string, which is empty when ad was supplied.
                                If stdvar <> "" Then
                                    quarkcomp(stdvar, addv)
                                End If
                            End If
                        End If
                    Else 'for treating other files as story file 
                        ' Styled files always collapse the Roman pane, whatever the language code.
                        If cavarcode = "Str_Ass" Then

                            OpenSTYFile(rn1, Categoryc, SubCategoryc, Centerc, tstyfile, "", Source, tstyfile, firstname, strss, priority, keywords, (Trim(bycode)), usercentercode)

                            If Trim(bycode) = "1" Then
                                splitStoryBothLang.Panel1Collapsed = True
                            Else
                                splitStoryBothLang.Panel1Collapsed = True
                            End If
                            ' In assignment mode the loaded text is read-only unless runorderflag
                            ' was set. The flag is cleared after each load, so it applies to one
                            ' load only.
                            If Not runorderflag Then
                                txtstory.ReadOnly = True
                                txttopheading.ReadOnly = True
                                splitStoryBothLang.Panel1Collapsed = True
                            End If
                            runorderflag = False
                            If stdvar <> "" Then
                                quarkcomp(stdvar, addv)
                            End If
                        Else
                            If ss Or usedbyother Then
                            Else

                                OpenSTYFile(rn1, Categoryc, SubCategoryc, Centerc, tstyfile, "", Source, tstyfile, firstname, strss, priority, keywords, (Trim(bycode)), usercentercode)

                                If Trim(bycode) = "1" Then
                                    splitStoryBothLang.Panel1Collapsed = True

                                Else
                                    splitStoryBothLang.Panel1Collapsed = True
                                End If
                                ' In normal mode the heading and body are made editable again,
                                ' which undoes a read-only state left by an earlier
                                ' assignment-mode load.
                                txtstory.ReadOnly = False
                                txttopheading.ReadOnly = False

                                If stdvar <> "" Then
                                    quarkcomp(stdvar, addv)
                                End If
                            End If

                        End If
                    End If

                    ' In assignment mode the save button follows blocked. All of the current
                    ' employee's employeework rows are then deleted, so this load leaves no claim
                    ' that the check at the top would see.
                    If cavarcode = "Str_Ass" Then
                        If blocked = False Then cmdsave.Enabled = True Else cmdsave.Enabled = False
                        conn.executenonquery1("delete from employeework where empcode='" & Empcode & "'")
                    Else
                        ' In other modes, whatever the count, any existing claim on this story is
                        ' replaced by one for the current employee. Later loads by other employees
                        ' then stop at the check at the top.
                        strq = "select count(*) from employeework where empcode='" & Empcode & "'"
                        Dim dsI As DataSet = conn.getqueryresult(strq)
                        If dsI.Tables(0).Rows(0).ItemArray(0) > 0 Then
                            conn.executenonquery1("delete from employeework where storycode='" & strss & "'")
                            conn.executenonquery1("insert into employeework(empcode,storycode) values('" & Empcode & "','" & strss & "')")
                        Else
                            conn.executenonquery1("delete from employeework where storycode='" & strss & "'")
                            conn.executenonquery1("insert into employeework(empcode,storycode) values('" & Empcode & "','" & strss & "')")
                        End If
                        dsI.Dispose()
                        dsI = Nothing

                    End If

                End If

            End If
        Catch ex As Exception

            MsgBox("editor_text3show :" & ex.Message)
            getfunction.createLogFile("editor_text3show :" & ex.Message)
            Exit Sub

        End Try

    End Sub
    ''' <summary>
    ''' Clears only the heading and body boxes. The column size, the Roman pane and the read-only
    ''' states are left as they are.
    ''' </summary>
    Private Function editorclear()
        Try


            txtstory.Text = ""
            txttopheading.Text = ""
        Catch ex As Exception
            MsgBox("editor_editorclear :" & ex.Message)
            getfunction.createLogFile("editor_editorclear :" & ex.Message)
        End Try
    End Function


End Class
