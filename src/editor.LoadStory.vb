Partial Public Class editor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the story into the editor (run once by Timer2 after the form opens), on the model of
    ''' editortv.text3show: refuses a story that another user has open, starts a new version when
    ''' another author opens it, and fills the heading and story boxes from the latest version
    ''' (the STY layout through OpenSTYFile, plain text otherwise).
    ''' </summary>
    Private Sub text3show(ByVal strss As String, Optional ByVal strss1 As String = "", Optional ByVal ad As String = "")
        Try
            Dim dsss As DataSet
            dsss = conn.getqueryresult("select (select displayname from employee where employee.EMPLOYEECODE=employeework.empcode) as name,ifnull((select IPADD from logtrack where logtrack.LOGIN_NAME=employeework.empcode limit 1),'') as ipadd from employeework where storycode=@p0 and empcode<>@p1", strss, Empcode)
            If dsss.Tables(0).Rows.Count > 0 Then
                MsgBox("Story is being used by " & dsss.Tables(0).Rows(0).Item("name").ToString & " Ip:" & dsss.Tables(0).Rows(0).Item("ipadd").ToString)
                Exit Sub
            End If

            If cavarcode <> "Str_Ass" Then
                dsss = conn.getqueryresult("select version,author,cols from storyinfo where storycode=@p0 and version=(select max(version) from storyinfo b where b.storycode=@p0) and author is not null", strss)
                If dsss.Tables(0).Rows.Count > 0 Then
                    comcolumnsize.Text = dsss.Tables(0).Rows(0).Item("cols").ToString
                    ' Another author's story gets a new version owned by this user.
                    If Empcode <> dsss.Tables(0).Rows(0).Item("author").ToString Then
                        conn.getqueryresult("insert into storyinfo (storycode,heading,comments,keywords,source,referenceinfo,status,version,multiplecenters,published,author,owner,filepath,dateintended,priority,sourcecode,storydate,story,languagecode,assigned,deskcode,deskpriority,styfile,newstory,textfile,tdate,slug,cols,depth,ispressrelease,no_of_story,marker,archivestorycode,transferstorycode,pickedby,mergecoode,category,publicationcode,manual_filename,article_type,email_reference,reference_filename,mail_to,action_takenby,is_reference,is_accepted,is_hardcopy,page_acquired,article_reference_number,acknowledgement_sent,proofreadby,original_author,wire_id,centercode,assignedfilename) " & _
                            "select storycode,heading,comments,keywords,source,referenceinfo,status,version+1,multiplecenters,published,@p1,@p1,filepath,dateintended,priority,sourcecode,now(),story,languagecode,assigned,deskcode,deskpriority,styfile,newstory,textfile,now(),slug,cols,depth,ispressrelease,no_of_story,marker,archivestorycode,transferstorycode,pickedby,mergecoode,category,publicationcode,manual_filename,article_type,email_reference,reference_filename,mail_to,action_takenby,is_reference,is_accepted,is_hardcopy,page_acquired,article_reference_number,acknowledgement_sent,proofreadby,original_author,wire_id,centercode,assignedfilename from storyinfo where storycode=@p0 and version=@p2", strss, Empcode, dsss.Tables(0).Rows(0).Item("version"))
                    End If
                End If
            End If

            If cavarcode = "My_Bas" Then
                dsss = conn.getqueryresult("select ASSIGNEDTO from storyassignmentdetails where storycode=@p0 and blocked<>'Y'", strss)
                If dsss.Tables(0).Rows.Count > 0 AndAlso dsss.Tables(0).Rows(0).Item("ASSIGNEDTO").ToString <> Empcode Then
                    MsgBox("This Story have been removed from your assignment")
                    Exit Sub
                End If
            End If

            Dim dst2 As DataSet = conn.getqueryresult("select keywords,source,version,priority,languagecode,styfile,slug,owner,storydate,cols,heading,story from storyinfo where storycode=@p0 and version=(select max(version) from storyinfo where status<>'Paginator' and storycode=@p0) order by storydate desc", strss)
            If dst2.Tables(0).Rows.Count = 0 Then Exit Sub
            Dim row As DataRow = dst2.Tables(0).Rows(0)
            Dim rn1 As String = row.Item("styfile").ToString
            If Trim(rn1) = "" Or rn1 = "null" Then
                rn1 = row.Item("story").ToString
                If rn1 = "" Then rn1 = row.Item("slug").ToString
            End If
            If row.Item("cols").ToString.Trim <> "" Then comcolumnsize.Text = row.Item("cols").ToString
            rn1 = Replace(rn1, "<VBCRLF>", vbCrLf)
            rn1 = Replace(rn1, "<DBL-QTS>", """")
            rn1 = Replace(rn1, "<SNG-QTS>", "'")
            Dim Source As String = row.Item("source").ToString
            If Trim(Source) = "" Then Source = "Center"
            Dim bycode As Integer = Val(row.Item("languagecode").ToString)

            If InStr(rn1, "\Matter{\") = 0 Then
                txttopheading.Text = row.Item("heading").ToString
                txtstory.Text = rn1
            Else
                OpenSTYFile(rn1, Categoryc, SubCategoryc, Centerc, row.Item("owner").ToString, "", Source, row.Item("owner").ToString, row.Item("storydate").ToString, strss, row.Item("priority").ToString, row.Item("keywords").ToString, bycode, Val(usercentercode))
            End If
            splitStoryBothLang.Panel1Collapsed = True
            ' savecheck is shared by all editors: a save made in another one does not cover this story.
            savecheck = False
            If comcolumnsize.Text = "" Then comcolumnsize.Text = "2"
            txtstory.ReadOnly = False
            txttopheading.ReadOnly = False
        Catch ex As Exception
            MsgBox("editor_text3show :" & ex.Message)
            getfunction.createLogFile("editor_text3show :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Target of a5Thread, which is never started (the form only aborts it when it closes).
    ''' </summary>
    Private Sub getsatatusofline()
    End Sub

    ''' <summary>
    ''' Called at the start of savefile; savefile reads no result from it.
    ''' </summary>
    Private Sub getsource()
    End Sub

    ''' <summary>
    ''' Called at the start of savefile; savefile reads no result from it.
    ''' </summary>
    Private Sub getmedia()
    End Sub

    ''' <summary>
    ''' File path stored with the latest version of the story.
    ''' </summary>
    Private Function getpath(ByVal storycod As String) As String
        Dim ds As DataSet = conn.getqueryresult("select filepath from storyinfo where storycode=@p0 order by version desc limit 1", storycod)
        If ds.Tables(0).Rows.Count > 0 Then Return ds.Tables(0).Rows(0).Item(0).ToString
        Return ""
    End Function

    ''' <summary>
    ''' The size combo acts through SelectedIndexChanged; a click alone changes nothing
    ''' (as in editortv).
    ''' </summary>
    Private Sub TSCmbFntSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSCmbFntSize.Click
    End Sub

    ''' <summary>
    ''' Keeps the caret position and clears the style combo, so the same style can be chosen again
    ''' for the next selection (as editortv's txtstory_Click does).
    ''' </summary>
    Private Sub txtstory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstory.Click
        sel_cur_pos = txtstory.SelectionStart
        ' Cleared through the index: on Mono an empty Text keeps the old index, and the same
        ' style could then not be chosen again.
        ToolStripComboBox2.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Shows or hides the Roman (English, language 1) first version of the story beside it,
    ''' as editortv's ToolStripbtnRoman_Click does.
    ''' </summary>
    Private Sub ToolStripbtnRoman_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripbtnRoman.Click
        If splitStoryBothLang.Panel1Collapsed = True Then
            Dim ds As DataSet = conn.getqueryresult("select story from storyinfo where storycode=@p0 and version='1' and languagecode='1'", editorstorycode)
            If ds.Tables(0).Rows.Count > 0 Then
                txtRomanStory.Text = Replace(ds.Tables(0).Rows(0).Item("story").ToString, "<VBCRLF>", vbCrLf)
                txtRomanStory.SelectAll()
                txtRomanStory.SelectionFont = New System.Drawing.Font(englishfont, englishfontsize, FontStyle.Regular)
            End If
            txtRomanStory.ReadOnly = False
            splitStoryBothLang.Panel1Collapsed = False
        Else
            splitStoryBothLang.Panel1Collapsed = True
        End If
    End Sub

    ''' <summary>
    ''' Prints the headings and the story (editortv's ToolStripPrint_Click): the parts go into
    ''' RichTextBoxPrintCtrl1 under their labels, then PrintDocument1 pages through it. Here the
    ''' heading boxes are RichTextBoxes.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Try
            RichTextBoxPrintCtrl1.Text = ""
            RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
            RichTextBoxPrintCtrl1.Text = "Print By " & EmployeeName & vbCrLf & vbCrLf
            Dim parts(,) As String = {{"txttopheading", "Heading"}, {"txtsubheading", "Sub Heading"}, {"txtComment", "Comment"}, {"txtIntro", "Intro"}}
            For i As Integer = 0 To parts.GetUpperBound(0)
                Dim found() As Control = Me.Controls.Find(parts(i, 0), True)
                If found.Length > 0 Then
                    Dim box As TextBoxBase = CType(found(0), TextBoxBase)
                    RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                    RichTextBoxPrintCtrl1.SelectionLength = 0
                    RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
                    RichTextBoxPrintCtrl1.SelectedText = parts(i, 1) & vbCrLf
                    RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                    RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font(box.Font.Name, 16, FontStyle.Bold)
                    RichTextBoxPrintCtrl1.SelectedText = box.Text & vbCrLf
                End If
            Next
            RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
            RichTextBoxPrintCtrl1.SelectionLength = 0
            RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
            RichTextBoxPrintCtrl1.SelectedText = "Story" & vbCrLf
            RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
            ' The story goes in as text in its own font: Mono's RTF loses Devanagari.
            RichTextBoxPrintCtrl1.SelectionFont = txtstory.Font
            RichTextBoxPrintCtrl1.SelectedText = txtstory.Text
            If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                PrintDocument1.Print()
            End If
        Catch ex As Exception
            MsgBox("Editor_ToolStripPrint_Click :" & ex.Message)
            getfunction.createLogFile("Editor_ToolStripPrint_Click :" & ex.Message)
        End Try
    End Sub

End Class
