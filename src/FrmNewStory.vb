''' <summary>
''' Creates version 1 of a new story on the user's desk, puts it in the user's basket and opens
''' it in the editor (the editor can only save a story that already has a storyinfo row).
''' </summary>
Public Class FrmNewStory

    ''' <summary>
    ''' Languages are bound as a table, showing description and keeping languagecode as the value,
    ''' while categories are added as plain description strings; the create handler reads both back.
    ''' </summary>
    Private Sub FrmNewStory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim ds As DataSet = conn.getqueryresult("select languagecode,description from language order by languagecode")
            cmblanguage.DisplayMember = "description"
            cmblanguage.ValueMember = "languagecode"
            cmblanguage.DataSource = ds.Tables(0)
            ds = conn.getqueryresult("select description from category order by description")
            cmbcategory.Items.Clear()
            For Each r As DataRow In ds.Tables(0).Rows
                cmbcategory.Items.Add(r(0).ToString)
            Next
            ' With no category rows, cmbcategory.Text stays empty and the create handler skips the
            ' STORYCATEGORIES insert.
            If cmbcategory.Items.Count > 0 Then cmbcategory.SelectedIndex = 0
            cmbpriority.Text = "Low"
            cmbcols.Text = "1"
        Catch ex As Exception
            MsgBox("FrmNewStory_Load " & ex.Message)
            getfunction.createLogFile("FrmNewStory_Load :" & ex.Message)
        End Try
    End Sub

    Private Sub btncreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncreate.Click
        Try
            ' The heading is trimmed first, so one made only of spaces counts as empty and is
            ' refused.
            Dim heading As String = Trim(txtheading.Text)
            If heading = "" Then
                MsgBox("Please enter the heading", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If
            Dim languagecode As String = CStr(cmblanguage.SelectedValue)

            Dim code As String = NewStoryCode()

            ' Parameters are reused: Empcode (@p2) fills both AUTHOR and OWNER, and usercentercode
            ' (@p4) fills both sourcecode and centercode. tdate gets only today's date, while
            ' storydate gets the full current time.
            conn.getqueryresult("insert into StoryInfo(StoryCode,Version,Heading,Comments,source,Status,AUTHOR,OWNER,Priority,sourcecode,styfile,NewStory,FilePath,Assigned,STORY,LanguageCode,DeskCode,textfile,COLS,tdate,Publicationcode,centercode,storydate,category) " &
                 "values(@p0,1,@p1,'','Center','New',@p2,@p2,@p3,@p4,@p5,'Y','','N','',@p6,@p7,'A',@p8,@p9,@p10,@p4,@p11,@p12)",
                 code, heading, Empcode, cmbpriority.Text, usercentercode, "", languagecode, userdeskcode, cmbcols.Text, Date.Today, publicationcode, Now, cmbcategory.Text)
            If cmbcategory.Text <> "" Then
                ' STORYCATEGORIES holds the category code, storyinfo.category the name the grid shows.
                conn.getqueryresult("insert into STORYCATEGORIES(STORYCODE,VERSION,CATEGORY) select @p0,1,categorycode from category where description=@p1", code, cmbcategory.Text)
            End If
            ' Each new story starts with a word count row of 0.
            conn.getqueryresult("insert into wordcount(storycode,wordcount) values(@p0,0)", code)
            getfunction.assignstory(code, Empcode, cmbpriority.Text, "no")

            getfunction.Storylog(code, "-> Story created by " & EmployeeName & " at " & Date.Now.ToLongTimeString & vbNewLine)
            ' The form closes before the desk grid refresh, and storycode is set only after that
            ' refresh.
            Me.Close()
            Deskinchargeform.comgo_Click(sender, e)
            ' Set after the refresh, which selects the first row and so changes storycode.
            storycode = code
            ' The editor font comes from the language.xml row whose languagecode matches the
            ' chosen language, so it must be set before the editor opens.
            Sel_story_font = getdtafromxml1(Application.StartupPath & filepathspretor & "language.xml", "fontname", "languagecode", languagecode)
            Deskinchargeform.showeditor(code)
        Catch ex As Exception
            MsgBox("FrmNewStory " & ex.Message)
            getfunction.createLogFile("FrmNewStory :" & ex.Message)
        End Try
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub
End Class
