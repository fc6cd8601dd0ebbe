' Loads one story into the preview pane and fills the metadata boxes beside it, and saves and
' restores the column widths of DataGridViewStory. Storypreview picks its query from cavarcode and
' the startingdate/endingdate window, reads the text from a sty file or the story column, and then
' sets fonts and text from the first row returned. setgridvaluesindatabase writes a comma list of
' widths into gridprep, keyed by Empcode and cavarcode. restoregridsize reads that same list back,
' falling back to other keys when needed. Both grid methods rely on the third gridprep column
' holding the list.
Imports System.Windows.Forms.Application
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports VB = Microsoft.VisualBasic
Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

#Region "Funtion storypreview"
    ''' <summary>
    ''' Returns Nothing on the early exits and False otherwise, including after a caught error, so
    ''' callers get no success signal from the return value. Every failure inside the Try shows a
    ''' message box and writes a log line.
    ''' </summary>
    Function Storypreview(ByVal strss As String)
        Dim a As Object
        Try
            Dim scriptstatus As String = ""
            ' When the publication uses a scripting font, the same string is appended to the
            ' viewer text and then removed, which leaves the text content unchanged.
            scriptstatus = IsScriptingFont(publicationcode)
            If Trim(scriptstatus) = "Y" Then
                StoryViewer.Text += "ક્કक"
                StoryViewer.Text = StoryViewer.Text.Replace("ક્કक", "")
            End If
            ' While datagridRefrsh is set, the preview is skipped entirely and the viewer keeps
            ' whatever it showed before.
            If datagridRefrsh = True Then
                Return a
            Else
                ' In VB, comparing a String to Nothing is also true for "", so an empty story code
                ' returns early too.
                If strss = Nothing Then
                    Return a
                Else
                    ' Single quotes are doubled so the code can sit inside the SQL string literals
                    ' below. The date bounds get the same treatment.
                    Dim safecode As String = strss.Replace("'", "''")
                    timeout = 0
                    ' The viewer is set to a single space here and keeps it if neither query below
                    ' returns a row.
                    StoryViewer.Text = " "
                    matterc = ""
                    Dim sdate As String
                    Dim edate As String
                    sdate = Replace(startingdate(), "'", "''")
                    edate = Replace(endingdate(), "'", "''")
                    Dim i As Long
                    Dim fontname As String
                    Dim fontsize As Integer
                    matterc = ""
                    Dim code As String
                    Dim catchword As String
                    ' Hold_bas takes the highest version with no date filter. Bue_bas takes
                    ' version 1 inside the date window. Any other cavarcode takes the highest
                    ' version inside the window. All three queries skip rows whose styfile is
                    ' null.
                    If cavarcode = "Hold_bas" Then
                        code = "select languagecode,styfile,story,heading,deskcode,storydate from storyinfo where storycode='" & safecode & "' and version=(SELECT max(VERSION) FROM STORYINFO WHERE storycode='" & safecode & "')  and styfile is not null"
                    ElseIf cavarcode = "Bue_bas" Then
                        code = "select languagecode,styfile,story,heading,deskcode,storydate from storyinfo where storydate between '" & sdate & "' and '" & edate & "' and storycode='" & safecode & "' and version=1  and styfile is not null"
                    Else
                        code = "select languagecode,styfile,story,heading,deskcode,storydate from storyinfo where storydate between '" & sdate & "' and '" & edate & "' and storycode='" & safecode & "' and version=(SELECT max(VERSION) FROM STORYINFO WHERE storydate between '" & sdate & "' and '" & edate & "' and storycode='" & safecode & "')  and styfile is not null"
                    End If
                    Dim rs As DataSet
                    rs = conn.getqueryresult(code)

                    If rs.Tables(0).Rows.Count > 0 Then
                        ' Column 1 is styfile and column 2 is story. An empty styfile means the
                        ' story column itself is the text. Otherwise catchword holds the styfile
                        ' value, which is then passed to OpenSTYFile.
                        If rs.Tables(0).Rows(0).ItemArray(1).ToString = "" Then
                            catchword = rs.Tables(0).Rows(0).ItemArray(2).ToString
                        Else
                            catchword = rs.Tables(0).Rows(0).ItemArray(1).ToString
                        End If
                        i = 1
                        If rs.Tables(0).Rows(0).ItemArray(1).ToString <> "" Then
                            Dim txt As String
                            txt = getfunction.OpenSTYFile(catchword)
                            matterc = txt
                        Else
                            matterc = catchword
                        End If
                        Dim s As String = ""
                        s = getfunction.GetMetaData(catchword)
                        Dim rsx As New clsReadXML
                        Dim rsccommon As New clsCommon
                        If s = Nothing Then
                            s = ""
                        End If
                        If s.IndexOf("#") > 0 Then
                            Dim showmetadatastr As Array = s.Split("#")
                            txtchar.Text = showmetadatastr(2)
                            txtdepth.Text = showmetadatastr(3)
                            txtAuthor.Text = rsx.readXML(Application.StartupPath & filepathspretor & "allemployee.xml", "Employeecode", "displayname", showmetadatastr(4))
                            txtsource.Text = showmetadatastr(5)
                            txtlines.Text = showmetadatastr(6)
                        End If
                        txtheading.Text = rs.Tables(0).Rows(0).Item("heading").ToString
                        txtdesk.Text = rsx.readXML(Application.StartupPath & filepathspretor & "desks.xml", "deskcode", "description", rs.Tables(0).Rows(0).Item("deskcode").ToString)
                        txtwords.Text = rsccommon.getWordCount(strss)
                        txtdateline.Text = rs.Tables(0).Rows(0).Item("storydate").ToString
                        ' Unless catchword contains "%StoryInfo", the char box is overwritten with
                        ' catchword's length, replacing any metadata value set above.
                        If InStr(catchword, "%StoryInfo") > 0 Then
                        Else
                            txtchar.Text = catchword.Length
                        End If
                        txtmsc.Text = ""
                        fontname = getfunction.getfontname(rs.Tables(0).Rows(0).Item("languagecode"))
                        ' getfontname's result is "name~size". For example, "Arial~14" gives
                        ' fontname Arial and fontsize 14. A result without '~' throws at index 1
                        ' and is caught.
                        Dim fontnamesplit() As String = fontname.Split("~")
                        fontname = fontnamesplit(0)
                        fontsize = fontnamesplit(1)
                    Else
                        ' This branch runs when no styfile row matched. It takes the lowest
                        ' version in the date window with no styfile condition and turns <VBCRLF>
                        ' markers into line breaks straight away.
                        Dim rsx As New clsReadXML
                        Dim rsccommon As New clsCommon
                        code = "select story,languagecode,heading,deskcode,storydate,source from storyinfo where storydate between '" & sdate & "' and '" & edate & "' and  storycode='" & safecode & "' and version=(SELECT MIN(VERSION) FROM STORYINFO WHERE storydate between '" & sdate & "' and '" & edate & "' and storycode='" & safecode & "')"
                        rs = conn.getqueryresult(code)
                        If rs.Tables(0).Rows.Count > 0 Then
                            matterc = rs.Tables(0).Rows(0).ItemArray(0).ToString.Replace("<VBCRLF>", vbCrLf)
                            Dim s As String
                            s = getfunction.GetStoryMetaData(matterc)
                            If s = Nothing Then
                                s = ""
                            End If
                            If s.IndexOf("#") > 0 Then
                                If s = Nothing Then
                                    s = ""
                                End If
                                Dim showmetadatastr As Array = s.Split("#")
                                txtchar.Text = showmetadatastr(2)
                                txtdepth.Text = showmetadatastr(3)
                                txtAuthor.Text = rsx.readXML(Application.StartupPath & filepathspretor & "allemployee.xml", "Employeecode", "displayname", showmetadatastr(4))
                                txtlines.Text = showmetadatastr(6)
                            End If
                            Dim strPubState As String
                            strPubState = getfunction.getfontname(rs.Tables(0).Rows(0).Item("languagecode"))
                            Dim strState As String() = strPubState.Split("~")
                            fontname = strState(0)
                            fontsize = strState(1)
                            txtheading.Text = rs.Tables(0).Rows(0).Item("heading").ToString
                            txtdesk.Text = rsx.readXML(Application.StartupPath & filepathspretor & "desks.xml", "deskcode", "description", rs.Tables(0).Rows(0).Item("deskcode").ToString)
                            txtwords.Text = rsccommon.getWordCount(strss)
                            txtsource.Text = rs.Tables(0).Rows(0).Item("source").ToString
                            txtdateline.Text = rs.Tables(0).Rows(0).Item("storydate").ToString
                            txtmsc.Text = ""

                            ' For Wir_bas the author box shows the assignee instead. It is matched
                            ' by wire_id containing the story code, within the user's center and
                            ' publication, and only the first row returned is used.
                            If cavarcode = "Wir_bas" Then
                                lblauthor.Text = "Assigned To"
                                Dim code1 As String
                                Dim rs1 As New DataSet
                                code1 = "select (select displayname from employee where employeecode=(select assignedto from storyassignmentdetails where storyassignmentdetails.storycode=storyinfo.STORYCODE and storyassignmentdetails.versioncode=1 " & MainFunction.top2() & ")) as ass from storyinfo where storydate between '" & sdate & "' and '" & edate & "' and wire_id like '%" & safecode & "%' and centercode='" & Replace(usercentercode, "'", "''") & "' and publicationcode='" & Replace(publicationcode, "'", "''") & "'"
                                rs1 = conn.getqueryresult(code1)
                                If rs1.Tables(0).Rows.Count > 0 Then
                                    txtAuthor.Text = rs1.Tables(0).Rows(0).Item(0).ToString
                                Else
                                    txtAuthor.Text = ""
                                End If
                                rs1.Dispose()
                            Else
                                lblauthor.Text = "Author"
                            End If
                        End If
                    End If
                    ' The story body uses the configured default size (deffntsize), while the
                    ' heading uses the size from the language's font entry. A non-numeric
                    ' deffntsize throws here and is caught.
                    Dim fsize As Integer = Int32.Parse(deffntsize)
                    ' rs is whichever query ran last, so when the fallback query also found
                    ' nothing, fonts and text are left untouched. This check also keeps the
                    ' unassigned fontname from being used.
                    If rs.Tables(0).Rows.Count > 0 Then
                        StoryViewer.Font = New Font(fontname, fsize, FontStyle.Regular)
                        txtheading.Font = New Font(fontname, fontsize, FontStyle.Regular)
                        txtdesk.Font = New Font(englishfont, englishfontsize, FontStyle.Regular)
                        txtwords.Font = New Font(englishfont, englishfontsize, FontStyle.Regular)
                        txtchar.Font = New Font(englishfont, englishfontsize, FontStyle.Regular)
                        txtdepth.Font = New Font(englishfont, englishfontsize, FontStyle.Regular)
                        txtAuthor.Font = New Font(englishfont, englishfontsize, FontStyle.Regular)
                        txtsource.Font = New Font(englishfont, englishfontsize, FontStyle.Regular)
                        txtlines.Font = New Font(englishfont, englishfontsize, FontStyle.Regular)
                        txtdateline.Font = New Font(englishfont, englishfontsize, FontStyle.Regular)
                        txtmsc.Font = New Font(englishfont, englishfontsize, FontStyle.Regular)
                        Dim total As String
                        ' Stored markers are turned back into line breaks and quote characters,
                        ' and "\R" becomes a space. This expanded text is shown only when the
                        ' story font is the English font or Times New Roman. Other fonts get
                        ' matterc as read.
                        total = Replace(matterc, "<VBCRLF>", vbCrLf)
                        total = Replace(total, "<DBL-QTS>", Chr(34))
                        total = Replace(total, "<SNG-QTS>", Chr(39))
                        total = Replace(total, "\R", " ")
                        Dim code1 As String
                        Dim rs1 As DataSet
                        Dim words As String
                        code1 = "select wordcount from wordcount where storycode='" & safecode & "'"
                        rs1 = conn.getqueryresult(code1)
                        If rs1.Tables(0).Rows.Count > 0 Then
                            words = rs1.Tables(0).Rows(0).ItemArray(0).ToString
                        Else
                            words = ""
                        End If

                        If englishfont = fontname Or fontname = "Times New Roman" Then
                            If words = "" Then
                                StoryViewer.Text = total
                            Else
                                StoryViewer.Text = total
                            End If
                        Else
                            If words = "" Then
                                StoryViewer.Text = matterc
                            Else
                                StoryViewer.Text = matterc
                            End If
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox("Storypreview " & ex.Message)
            getfunction.createLogFile("Storypreview :" & ex.Message)
        End Try
        a = False
        Return a
    End Function
#End Region



#Region "Function setgridvaluesindatabase"
    ''' <summary>
    ''' Each column's slot becomes "0" when it is hidden or narrower than 10, so restoregridsize
    ''' later hides it. For example, widths 120, hidden and 80 build "120,0,80," here.
    ''' </summary>
    Function setgridvaluesindatabase()
        Dim d As Object
        Dim dgvpreview As DataGridView
        dgvpreview = DataGridViewStory
        Dim z As String = ""
        Dim i As Integer
        Try
            For i = 0 To dgvpreview.Columns.Count - 1
                If dgvpreview.Columns(i).Width < 10 Or dgvpreview.Columns(i).Visible = False Then
                    z = z + "0" + ","
                Else
                    z = z + dgvpreview.Columns(i).Width.ToString + ","
                End If
            Next
            ' Swapping commas for spaces, trimming and swapping back drops the trailing comma,
            ' turning "120,0,80," into "120,0,80". With zero columns the list ends up empty.
            z = Replace(z, ",", " ")
            z = Trim(z)
            z = Replace(z, " ", ",")
            ' Deleting before inserting keeps at most one gridprep row per employee and cavar
            ' pair. The insert lists values by position: employee, cavar, then widths, which is
            ' the column order restoregridsize reads with ItemArray(2).
            conn.executenonquery1("delete from gridprep where EMPLOYEECODE='" & Replace(Empcode, "'", "''") & "' and cavar='" & Replace(cavarcode, "'", "''") & "'")
            conn.executenonquery1("insert into gridprep values('" & Replace(Empcode, "'", "''") & "','" & Replace(cavarcode, "'", "''") & "','" & z & "')")
        Catch ex As Exception
            MsgBox("setgridvaluesindatabase " & ex.Message)
            getfunction.createLogFile("setgridvaluesindatabase :" & ex.Message)
        End Try
        Return d
    End Function
#End Region

#Region "Function restoregridsize"
    ''' <summary>
    ''' Applies saved widths in this order: the employee's own row, then the group's row, then the
    ''' 'default' row. If no 'default' row exists either, Rows(0) throws and the error is caught
    ''' below. The widths it sets are not the user's: Gridmouseclick is off meanwhile, so
    ''' DataGridViewStory_ColumnWidthChanged does not save them half restored.
    ''' </summary>
    Function restoregridsize()
        Dim d As Object
        Gridmouseclick = False
        Try
            Dim dgvpreview As DataGridView
            dgvpreview = DataGridViewStory
            Dim rs As New DataSet
            rs = conn.getqueryresult("select * from gridprep where EMPLOYEECODE='" & Replace(Empcode, "'", "''") & "' and cavar='" & Replace(cavarcode, "'", "''") & "'")
            If rs.Tables(0).Rows.Count = 0 Then
                rs.Dispose()
                rs = Nothing
                rs = conn.getqueryresult("select * from gridprep where EMPLOYEECODE='" & Replace(GroupCode, "'", "''") & "' and cavar='" & Replace(cavarcode, "'", "''") & "'")
                If rs.Tables(0).Rows.Count = 0 Then
                    rs.Dispose()
                    rs = Nothing
                    rs = conn.getqueryresult("select * from gridprep where EMPLOYEECODE='default' and cavar='" & Replace(cavarcode, "'", "''") & "'")
                End If
                Dim values As String
                ' In the fallback path, a saved value above 5 becomes the width and anything else
                ' hides the column. For example, "120,0,80" on four columns sets widths 120 and
                ' 80, hides column 1 and leaves column 3 as it was.
                values = rs.Tables(0).Rows(0).ItemArray(2).ToString
                Dim value() As String
                Dim i1 As Integer
                value = Split(values, ",")
                For i1 = 0 To UBound(value)
                    ' Extra saved values beyond the grid's column count are ignored by leaving the
                    ' loop, while fewer values simply leave the remaining columns unchanged.
                    If dgvpreview.ColumnCount = i1 Then
                        Exit For
                    End If
                    ' value(i1) is a string compared to a number, so VB converts it. An empty or
                    ' non-numeric entry throws and is caught, leaving later columns unrestored.
                    If value(i1) > 5 Then
                        dgvpreview.Columns(i1).Width = value(i1)
                    Else
                        dgvpreview.Columns(i1).Visible = False
                    End If
                Next
            Else

                Dim values As String
                values = rs.Tables(0).Rows(0).ItemArray(2).ToString
                Dim value() As String
                Dim i1 As Integer
                value = Split(values, ",")
                For i1 = 0 To UBound(value)
                    If dgvpreview.ColumnCount = i1 Then
                        Exit For
                    End If
                    ' When the employee's own row is used, the threshold is 6 rather than 5, so a
                    ' saved width of exactly 6 hides the column here but not in the fallback path.
                    If value(i1) > 6 Then
                        dgvpreview.Columns(i1).Width = value(i1)
                    Else
                        dgvpreview.Columns(i1).Visible = False
                    End If
                Next
            End If

        Catch ex As Exception
            MsgBox("restoregridsize " & ex.Message)
            getfunction.createLogFile("restoregridsize :" & ex.Message)
        End Try
        ' This sits after the Try block, so width-change saving is switched back on even when
        ' restoring failed.
        Gridmouseclick = True
        Return d
    End Function
#End Region
End Class
