''' <summary>
''' Lets a user browse stories filed by another center, preview one, print it, and copy an approved
''' one into the user's own center as a new assigned story. On load the center list is filled;
''' choosing a center refills the desk list, and Search runs one SQL query over StoryInfo built from
''' the date, center, desk and status pickers and binds the result to the grid. Selecting a row
''' stores its story code in storycode_cent and shows that story's latest version in the preview
''' box. The Pull menu item, shown only for Approved rows, reads that field to insert the copy along
''' with its assignment, word count and category rows. Printing copies the preview text under a
''' header into a second rich text box and pages it out through PrintDocument1.
''' </summary>
Public Class Frm_Centers_News
    ''' <summary>
    ''' Story code of the grid row last selected. The cell click and cell state handlers set it and
    ''' CreateNewStory_center reads it. It is reset to empty on load and after a pull succeeds or
    ''' fails, so each pull needs a fresh row selection.
    ''' </summary>
    Dim storycode_cent As String
    ''' <summary>
    ''' Fonts cached by language code text. Each one is built once from fill_language's name and
    ''' size tables and kept for the form's life, so repeated searches and sorts reuse one Font per
    ''' language instead of creating one per row.
    ''' </summary>
    Dim rowFonts As New System.Collections.Generic.Dictionary(Of String, Font)
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    Private Sub cmd_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_close.Click
        Me.Close()
    End Sub
    Private Sub fill_grid()
        ' Both bounds use 04:00 as the day boundary. With the load defaults of today and tomorrow,
        ' the search covers today 04:00 up to tomorrow 04:00.
        Dim fromdate As Object = Convert.ToDateTime(dtp_from.Value).ToString("yyyy/MM/dd") + " 04:00:00"
        Dim todate As Object = Convert.ToDateTime(dtp_dateto.Value).ToString("yyyy/MM/dd") + " 04:00:00"
        Dim ds As DataSet = New DataSet
        Dim str As String
        ' The "All" desk entry is a plain string, not a ComboListData, so this text test must come
        ' before any cast of cmb_desk.SelectedItem. Only the other branch adds the DeskCode
        ' filter.
        If cmb_desk.Text = "All" Then
            ' The select order fixes the grid column indexes used below and in other handlers: 4
            ' Heading, 6 StoryCode, 8 LanguageCode, 10 status. Only the highest version of each
            ' story is returned, and rows whose comments are 'PICTURE ONLY' are dropped. Time cuts
            ' from character 13 of SQL Server's default datetime text, where the time of day
            ' begins. Pic turns a picture count of 1 to 3 into '{' and a count of 0 into empty
            ' text.
            str = "Select (CONVERT(VARCHAR(2),replace(replace(replace(replace((select count(*) from storypictures x where x.storycode=b.storycode),'0',''),'1','{'),'2','{'),'3','{'))) as Pic,(CONVERT(VARCHAR(2),replace(replace(replace(replace(replace(replace((select count(*) from media m where m.storycode=b.storycode),'0',''),'1',''),'2',''),'3',''),'4',''),'5',''))) as Media,isnull((select distinct take from storytake  where storytake.sdate>'" & fromdate & "' and storytake.storycode=b.storycode and storytake.version=b.version),'-')as Take,b.no_of_story as CL,replace(replace(replace(replace(b.Heading,char(10),''),char(13),''),char(8),''),'<VBCRLF>','') as Heading,substring(convert(varchar(255),b.storydate),13,10) Time,b.StoryCode,(select firstname + ' ' + lastname from employee where employeecode=isnull((select  storyassignmentdetails.assignedto from storyassignmentdetails,multitakeassignment  where storyassignmentdetails.storycode=multitakeassignment.stcodemain  and charindex(b.storycode,stcodes)>0 and  tdate>='" & fromdate & "' and storyassignmentdetails.blocked='N'),(select top 1  assignedto from storyassignmentdetails where storyassignmentdetails.storycode=b.StoryCode and  storyassignmentdetails.blocked='N'))) as Assigned_To,b.LanguageCode,b.version,b.status ,b.ASSIGNED,b.marker,(select firstname + ' ' + lastname from employee where employeecode=b.author) as Author,isnull((select DESCRIPTION from agency where AGENCYCODE=b.sourcecode and b.source='Agency'),'')+isnull((select DESCRIPTION from centers where centercode=b.sourcecode and b.source='Center'),'') as Source,b.FILEPATH  AS Filename ,(SELECT firstname + ' ' + lastname  FROM employee WHERE employeecode = isnull((SELECT top 1  storyassignment.assignedby  FROM storyassignment,storyassignmentdetails WHERE storyassignment.sno = storyassignmentdetails.sno  AND   storyassignmentdetails.storycode = b.storycode), (SELECT top 1  storyassignment.assignedby   FROM storyassignment,  storyassignmentdetails   WHERE storyassignment.sno = storyassignmentdetails.sno  AND   storyassignmentdetails.storycode = b.storycode))) AS Assigned_By,(select distinct isnull(wordcount,0) from wordcount where wordcount.storycode=b.storycode) as Words,(select ToP 1 storycode from storytransferpub m where m.storycode=b.storycode and m.version=b.version and m.Frompublication=b.publicationcode) as TransferPub,isnull((select top 1 description from category where categorycode=(select top 1 category from storycategories where storycategories.storycode=b.storycode and storycategories.VERSION=b.version)),'') as Category,isnull((select top 1 description from subcategory where subcategorycode=(select top 1 subcategory from storysubcategories where storysubcategories.storycode=b.storycode and storysubcategories.VERSION=b.version)),'') as Sub_Category,replace(replace(replace(replace(b.Slug,char(10),''),char(13),''),char(8),''),'<VBCRLF>','') as Slug from StoryInfo b where b.storyDate between '" & fromdate & "'  and '" & todate & "' and ((b.Status='New'  and (charindex('C-58',b.storycode)=0 or ISNULL(b.textfile,'')<>'A' ) ) or b.Status='Submit'  or b.Status='Delete' or b.Status='TempSave' or b.Status='Approved' or b.Status='Transfer' or b.Status='Prof')  and b.version=(select max(version) from storyinfo x where x.storycode=b.storycode) and centercode='" & CType(cmb_center.SelectedItem, ComboListData).ItemData & "' and (comments<>'PICTURE ONLY' or comments is null)"
        Else
            ' Same query as the All branch, plus b.DeskCode matched to the chosen desk's ItemData.
            ' Any change to the column list must be made in both strings so the index-based column
            ' settings below stay aligned.
            str = "Select (CONVERT(VARCHAR(2),replace(replace(replace(replace((select count(*) from storypictures x where x.storycode=b.storycode),'0',''),'1','{'),'2','{'),'3','{'))) as Pic,(CONVERT(VARCHAR(2),replace(replace(replace(replace(replace(replace((select count(*) from media m where m.storycode=b.storycode),'0',''),'1',''),'2',''),'3',''),'4',''),'5',''))) as Media,isnull((select distinct take from storytake  where storytake.sdate>'" & fromdate & "' and storytake.storycode=b.storycode and storytake.version=b.version),'-')as Take,b.no_of_story as CL,replace(replace(replace(replace(b.Heading,char(10),''),char(13),''),char(8),''),'<VBCRLF>','') as Heading,substring(convert(varchar(255),b.storydate),13,10) Time,b.StoryCode,(select firstname + ' ' + lastname from employee where employeecode=isnull((select  storyassignmentdetails.assignedto from storyassignmentdetails,multitakeassignment  where storyassignmentdetails.storycode=multitakeassignment.stcodemain  and charindex(b.storycode,stcodes)>0 and  tdate>='" & fromdate & "' and storyassignmentdetails.blocked='N'),(select top 1  assignedto from storyassignmentdetails where storyassignmentdetails.storycode=b.StoryCode and  storyassignmentdetails.blocked='N'))) as Assigned_To,b.LanguageCode,b.version,b.status ,b.ASSIGNED,b.marker,(select firstname + ' ' + lastname from employee where employeecode=b.author) as Author,isnull((select DESCRIPTION from agency where AGENCYCODE=b.sourcecode and b.source='Agency'),'')+isnull((select DESCRIPTION from centers where centercode=b.sourcecode and b.source='Center'),'') as Source,b.FILEPATH  AS Filename ,(SELECT firstname + ' ' + lastname  FROM employee WHERE employeecode = isnull((SELECT top 1  storyassignment.assignedby  FROM storyassignment,storyassignmentdetails WHERE storyassignment.sno = storyassignmentdetails.sno  AND   storyassignmentdetails.storycode = b.storycode), (SELECT top 1  storyassignment.assignedby   FROM storyassignment,  storyassignmentdetails   WHERE storyassignment.sno = storyassignmentdetails.sno  AND   storyassignmentdetails.storycode = b.storycode))) AS Assigned_By,(select distinct isnull(wordcount,0) from wordcount where wordcount.storycode=b.storycode) as Words,(select ToP 1 storycode from storytransferpub m where m.storycode=b.storycode and m.version=b.version and m.Frompublication=b.publicationcode) as TransferPub,isnull((select  top 1 description from category where categorycode=(select top 1 category from storycategories where storycategories.storycode=b.storycode and storycategories.VERSION=b.version)),'') as Category,isnull((select top 1 description from subcategory where subcategorycode=(select top 1 subcategory from storysubcategories where storysubcategories.storycode=b.storycode and storysubcategories.VERSION=b.version)),'') as Sub_Category,replace(replace(replace(replace(b.Slug,char(10),''),char(13),''),char(8),''),'<VBCRLF>','') as Slug from StoryInfo b where b.storyDate between '" & fromdate & "'  and '" & todate & "' and ((b.Status='New'  and (charindex('C-58',b.storycode)=0 or ISNULL(b.textfile,'')<>'A' ) ) or b.Status='Submit'  or b.Status='Delete' or b.Status='TempSave' or b.Status='Approved' or b.Status='Transfer' or b.Status='Prof')  and b.version=(select max(version) from storyinfo x where x.storycode=b.storycode) and b.DeskCode='" & CType(cmb_desk.SelectedItem, ComboListData).ItemData & "' and centercode='" & CType(cmb_center.SelectedItem, ComboListData).ItemData & "' and (comments<>'PICTURE ONLY' or comments is null) "
        End If

        ' Optional status filter, with single quotes doubled so a quote in the combo text stays
        ' inside the SQL literal. It can only narrow the set of statuses the base query already
        ' allows.
        If cmb_status.Text <> "All" Then
            str = str & " and b.status='" & Replace(cmb_status.Text, "'", "''") & "' "
        End If
        ' Newest first; a later grid sort reapplies styling through the Sorted handler.
        str = str & "  order by Storydate desc"
        ds = conn.getqueryresult(str)

        ' Binding replaces the grid's rows, so set_font must run after this because it styles rows
        ' by position.
        DataGridView1.DataSource = ds.Tables(0)
        Label3.Text = "Search Other Center Story : " & ds.Tables(0).Rows.Count
        set_font()
        ' Hidden columns keep their values, so StoryCode (6) and LanguageCode (8) stay readable by
        ' the row handlers and set_font even though they are not shown.
        DataGridView1.Columns(0).Visible = False
        DataGridView1.Columns(1).Visible = False
        DataGridView1.Columns(2).Visible = False
        DataGridView1.Columns(3).Visible = False

        DataGridView1.Columns(4).Width = 250
        DataGridView1.Columns(5).Width = 60
        DataGridView1.Columns(6).Visible = False
        DataGridView1.Columns(7).Visible = False
        DataGridView1.Columns(8).Visible = False


        DataGridView1.Columns(9).Visible = False
        DataGridView1.Columns(10).Visible = False
        DataGridView1.Columns(11).Visible = False
        DataGridView1.Columns(12).Visible = False
        DataGridView1.Columns(13).Width = 110
        DataGridView1.Columns(14).Width = 90
        DataGridView1.Columns(15).Width = 90
        DataGridView1.Columns(16).Visible = False
        DataGridView1.Columns(17).Width = 50
        DataGridView1.Columns(18).Visible = False
        DataGridView1.Columns(19).Width = 120
        DataGridView1.Columns(20).Width = 120
        DataGridView1.Columns(21).Width = 140

    End Sub

    ''' <summary>
    ''' Walks every grid row, setting the Heading cell font from the row's language code and
    ''' colouring the Heading cell by status. The counter i advances with the For Each, so
    ''' DataGridView1(8, i) and Rows(i) address the same row as r. A New story with Assigned 'Y'
    ''' gets SkyBlue, the same as Modify and TempSave. Any status not listed, including an
    ''' unassigned New story, gets White.
    ''' </summary>
    Private Sub set_font()
        Dim i As Integer = 0
        For Each r As DataGridViewRow In DataGridView1.Rows
            ' Column 8 is LanguageCode; Convert.ToString turns a database null into an empty key.
            Dim fontKey As String = Convert.ToString(DataGridView1(8, i).Value)
            If Not rowFonts.ContainsKey(fontKey) Then
                ' The size from Fontsizes goes through Convert.ToInt32, so a non-numeric entry
                ' fails here before anything is cached.
                rowFonts(fontKey) = New Font(fill_language.Fontnames(DataGridView1(8, i).Value), Convert.ToInt32(fill_language.Fontsizes(DataGridView1(8, i).Value)), FontStyle.Regular)
            End If
            Dim f1 As Font = rowFonts(fontKey)
            r.Cells(4).Style.Font = f1
            r.Height = 25
            ' Status and Heading are read by column name rather than index, so this part does not
            ' depend on the select order.
            If DataGridView1.Rows(i).Cells("Status").Value.ToString = "Approved" Then
                DataGridView1.Rows(i).Cells("Heading").Style.BackColor = Color.LightGreen
            ElseIf DataGridView1.Rows(i).Cells("Status").Value.ToString = "Submit" Then
                DataGridView1.Rows(i).Cells("Heading").Style.BackColor = Color.Yellow
            ElseIf DataGridView1.Rows(i).Cells("Status").Value.ToString = "Reject" Then
                DataGridView1.Rows(i).Cells("Heading").Style.BackColor = Color.LightGray
            ElseIf DataGridView1.Rows(i).Cells("Status").Value.ToString = "Modify" Then
                DataGridView1.Rows(i).Cells("Heading").Style.BackColor = Color.SkyBlue
            ElseIf DataGridView1.Rows(i).Cells("Status").Value.ToString = "Transfer" Then
                DataGridView1.Rows(i).Cells("Heading").Style.BackColor = Color.Purple
            ElseIf DataGridView1.Rows(i).Cells("Status").Value.ToString = "Delete" Then
                DataGridView1.Rows(i).Cells("Heading").Style.BackColor = Color.Gray
            ElseIf DataGridView1.Rows(i).Cells("Status").Value.ToString = "TempSave" Then
                DataGridView1.Rows(i).Cells("Heading").Style.BackColor = Color.SkyBlue
            ElseIf DataGridView1.Rows(i).Cells("Status").Value.ToString = "New" And DataGridView1.Rows(i).Cells("Assigned").Value.ToString = "Y" Then
                DataGridView1.Rows(i).Cells("Heading").Style.BackColor = Color.SkyBlue
            Else
                DataGridView1.Rows(i).Cells("Heading").Style.BackColor = Color.White
            End If
            i += 1
        Next
    End Sub
    ''' <summary>
    ''' Lists printing centers plus centers whose parent is the user's center. Each is added as a
    ''' ComboListData holding the description and the numeric code that later queries read through
    ''' ItemData. The desk combo is cleared too, because its entries belong to the previously chosen
    ''' center.
    ''' </summary>
    Private Sub fill_center()
        Dim ds As DataSet = New DataSet
        Dim str As String = "select centercode,description from centers where isprintingcenter=1 or parentcentercode=" & usercentercode & " order by description"
        ds = conn.getqueryresult(str)
        cmb_center.Text = ""
        cmb_center.Items.Clear()
        cmb_desk.Text = ""
        cmb_desk.Items.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1 Step 1
                ' Column 1 is the shown description and column 0 the code; CLng requires the code
                ' to be numeric.
                cmb_center.Items.Add(New ComboListData(ds.Tables(0).Rows(i).ItemArray(1).ToString, CLng(ds.Tables(0).Rows(i).ItemArray(0).ToString)))
            Next
            ds.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the desk list for the selected center, with "All" inserted first as a plain string
    ''' that fill_grid recognises by its text. A center with no desks leaves only "All" in the list.
    ''' </summary>
    Private Sub fill_desk()
        Dim ds As DataSet = New DataSet
        Dim str As String = "select deskcode,description from desks where centercode='" & CType(cmb_center.SelectedItem, ComboListData).ItemData & "' order by description"
        ds = conn.getqueryresult(str)
        cmb_desk.Text = ""
        cmb_desk.Items.Clear()
        ' "All" is added even when the query returns no rows, so a search is always possible once
        ' a center is picked.
        cmb_desk.Items.Insert(0, "All")
        If ds.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1 Step 1
                cmb_desk.Items.Add(New ComboListData(ds.Tables(0).Rows(i).ItemArray(1).ToString, CLng(ds.Tables(0).Rows(i).ItemArray(0).ToString)))
            Next
            ds.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Defaults to a one-day window, today to tomorrow, which fill_grid turns into today 04:00 to
    ''' tomorrow 04:00. The grid, preview and stored selection all start empty.
    ''' </summary>
    Private Sub Frm_Centers_News_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtp_from.Value = Date.Today
        dtp_dateto.Value = Date.Today.AddDays(1)
        fill_center()
        DataGridView1.DataSource = Nothing
        RichTextBox1.Text = ""
        storycode_cent = ""
        Label3.Text = "Search Other Center Story"
    End Sub

    Private Sub cmb_center_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_center.SelectedIndexChanged
        fill_desk()
    End Sub


    ''' <summary>
    ''' Both combos must show text before fill_grid runs, since it casts the selected center and,
    ''' unless the desk is "All", the selected desk.
    ''' </summary>
    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        If cmb_center.Text = "" Then
            MsgBox("Please select center which you want to search", MsgBoxStyle.Information, "Galvevo")
            Exit Sub
        End If
        If cmb_desk.Text = "" Then
            MsgBox("Please select desk which you want to search", MsgBoxStyle.Information, "Galvevo")
            Exit Sub
        End If
        fill_grid()
    End Sub

    ''' <summary>
    ''' Loads the latest version of the clicked row's story into the preview and records its code
    ''' for a later pull. Markers in the stored text are turned back into line breaks and quotes,
    ''' and the font follows the story's language at size 18. Any failure, such as having no current
    ''' row, is only logged and leaves the preview empty.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        RichTextBox1.Text = ""
        Try
            Dim str As Object
            Dim ds2 As New DataSet
            Dim r As Integer = DataGridView1.CurrentRow.Index
            ' Column 6 is StoryCode; this field is what CreateNewStory_center later copies.
            storycode_cent = DataGridView1.Item(6, r).Value
            Dim storycodeLiteral As String = Replace(Convert.ToString(DataGridView1.Item(6, r).Value), "'", "''")
            ' The version is chosen by the database function dbo.getmaxversion, and quotes in the
            ' code are doubled for the literal.
            str = "select story,languagecode from storyinfo where storycode='" & storycodeLiteral & "' and version=dbo.getmaxversion('" & storycodeLiteral & "')"

            ds2 = conn.getqueryresult(str)
            If ds2.Tables(0).Rows.Count > 0 Then
                RichTextBox1.Text = replaceExtraformatedchar(ds2.Tables(0).Rows(0).Item(0))
                Dim f1 As New Font(fill_language.Fontnames(ds2.Tables(0).Rows(0).Item(1)), 18, FontStyle.Regular)
                RichTextBox1.Font = f1

            End If

        Catch ex As Exception
            getfunction.createLogFile("DataGridView1_CellClick :" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Reverses the markers used in stored text: "&lt;VBCRLF&gt;" becomes a carriage return,
    ''' "&lt;SNG-QTS&gt;" a single quote and "&lt;DBL-QTS&gt;" a double quote. For example,
    ''' "It&lt;SNG-QTS&gt;s&lt;VBCRLF&gt;ok" becomes "It's", a line break, then "ok".
    ''' </summary>
    Function replaceExtraformatedchar(ByVal st As String) As String
        replaceExtraformatedchar = Replace(Replace(Replace(st, "<VBCRLF>", Chr(13)), "<SNG-QTS>", "'"), "<DBL-QTS>", """")
        Return replaceExtraformatedchar
    End Function
    ''' <summary>
    ''' Copies the story in storycode_cent into the user's own center as version 1 of a new story
    ''' and assigns it to the current employee. Order matters: the center counter is bumped first to
    ''' build the new code, and the StoryInfo row is inserted before the optional story update that
    ''' targets it. The assignment header is written before its detail row, which shares the same
    ''' sno. The function's own return variable is never assigned, so it returns Nothing and is used
    ''' only for its effects.
    ''' </summary>
    Function CreateNewStory_center()
        Dim version, centercode, languagecode, incounter As Integer
        Dim Assign_to, CreateNewStory_centerasstorycode As Object
        Dim filename, heading, keywords, releasetime, subcategory, releasepubcode, source, referenceinfo, Status, story, styfile, owner, store, PickedBy As String
        Dim ds1, ds2 As DataSet
        ' With no row selected it only shows a message and returns.
        If storycode_cent = "" Then
            MsgBox("Please select story..")
        Else
            Dim ds31 As DataSet = New DataSet
            Dim Priority As Object = "Low"

            Try
                If Priority = "" Then
                    Priority = "Low"
                End If
                Dim currVal As DateTime
                Dim datetime11 As String
                currVal = Date.Today
                ' Midnight today plus 4 hours, matching the 04:00 day boundary the search uses; it
                ' is stored as DateIntended.
                datetime11 = Format(currVal.AddHours(4), dformat)
                Dim sqltext As String
                ' Read-then-write of the center's StoryCount. If no Centers row matches, incounter
                ' stays 0 and 0 is written back.
                sqltext = "Select StoryCount from Centers where CenterCode=" & usercentercode
                ds1 = conn.getqueryresult(sqltext)
                If ds1.Tables(0).Rows.Count > 0 Then
                    incounter = ds1.Tables(0).Rows(0).Item("StoryCount")
                    incounter = incounter + 1
                End If
                ds1.Dispose()
                ds1 = Nothing
                sqltext = ""
                'Inserting the Story Code and updating the seq no
                sqltext = "UPdate Centers set StoryCount=" & incounter & " where CenterCode=" & usercentercode
                conn.executenonquery1(sqltext)
                'end of updating the seq no
                Dim story_number As String = "C-" & usercentercode & "-" & publicationcode & "-" & Empcode & "-" & incounter & "-" & Now.Millisecond
                sqltext = ""
                Dim Comments1 = "New"
                version = 1
                ' Reads the source story's highest version, the same row the preview showed.
                sqltext = "select storycode,heading,storydate,styfile,story,languagecode,sourcecode,filepath from storyinfo where storycode='" & Replace(storycode_cent, "'", "''") & "' and version=(select max(version) from storyinfo where storycode='" & Replace(storycode_cent, "'", "''") & "')"
                ds2 = conn.getqueryresult(sqltext)
                If ds2.Tables(0).Rows.Count > 0 Then
                    ' The " -(A)" suffix marks the copy's heading, and the same text is later
                    ' written as the slug.
                    heading = ds2.Tables(0).Rows(0).Item("heading").ToString + " -(A)"
                    source = "Center"
                    filename = ds2.Tables(0).Rows(0).Item("filepath").ToString
                    ' centercode here receives the source story's sourcecode and is written to the
                    ' new row's SourceCode column; the new row's own centercode is usercentercode.
                    centercode = ds2.Tables(0).Rows(0).Item("sourcecode").ToString
                    referenceinfo = ds2.Tables(0).Rows(0).Item("Story").ToString
                    Status = "2"
                    styfile = ds2.Tables(0).Rows(0).Item("styfile").ToString
                    languagecode = ds2.Tables(0).Rows(0).Item("languagecode").ToString
                    ' A source in language code 2 is copied with language code 1; other codes pass
                    ' through unchanged.
                    If languagecode = "2" Then
                        languagecode = "1"
                    End If
                    PickedBy = 0
                    If IsDBNull(referenceinfo) Then
                        referenceinfo = ""
                    End If
                    If IsDBNull(styfile) Then
                        styfile = ""
                    End If

                    PickedBy = ""
                    ' The puller becomes both Author, through Assign_to, and Owner, and is also
                    ' the assignee below.
                    Assign_to = Empcode
                    owner = Assign_to
                Else
                    ' A missing source row ends the function through stp without writing anything
                    ' more, but the counter update above has already run.
                    MsgBox("This story with storycode=" & storycode_cent & " can't be pull from archive", MsgBoxStyle.Critical, "Assign/Reassign")
                    GoTo stp
                End If
                ds2.Dispose()
                ds2 = Nothing
                story = referenceinfo
                sqltext = ""

                If Trim(PickedBy) = "" Then
                    ' Values are matched to columns by position. Keywords, Referenceinfo,
                    ' Multiplecenters and DeskPriority receive variables never set here, which
                    ' concatenate as empty text. status gets "New", Story gets the source text,
                    ' slug repeats the heading, pickedby gets Empcode and cols gets "2".
                    sqltext = "Insert into StoryInfo(StoryCode,Heading,Comments,Keywords,Source,Referenceinfo,status,Version,Multiplecenters,Published,Author,Owner,FilePath,DateIntended,Priority,SourceCode,storyDate,Story,LanguageCode,Assigned,DeskCode,DeskPriority,StyFile,slug,pickedby,cols,publicationcode,centercode) values ('" & story_number & "',N'"
                    sqltext = sqltext & Replace(heading, "'", "''") & "', ' ','" & releasetime & "','" & source & "','" & subcategory & "','" & Comments1 & "','" & version & "','" & keywords & "',' ','" & Assign_to & "','" & owner & "','" & Replace(UCase(filename), "'", "''") & "','" & datetime11 & "','" & Priority & "','" & centercode & "','" & Format(Now, dformat) & "' ,'" & referenceinfo.Replace("'", "''") & "'," & languagecode & ",'Y','" & userdeskcode & " ','" & releasepubcode & "','',N'" & Replace(heading, "'", "''") & "','" & Empcode & "','" & Status & "','" & publicationcode & "','" & usercentercode & "')"
                Else
                    sqltext = "Insert into StoryInfo(StoryCode,Heading,Comments,Keywords,Source,Referenceinfo,status,Version,Multiplecenters,Published,Author,Owner,FilePath,DateIntended,Priority,SourceCode,storyDate,Story,LanguageCode,Assigned,DeskCode,DeskPriority,StyFile,slug,no_of_story,pickedby,cols,publicationcode,centercode) values ('" & story_number & "',N'"
                    sqltext = sqltext & Replace(heading, "'", "''") & "', ' ','" & releasetime & "','" & source & "','" & subcategory & "','" & Comments1 & "','" & version & "','" & keywords & "', '','" & Assign_to & "','" & owner & "','" & Replace(UCase(filename), "'", "''") & "','" & datetime11 & "','" & Priority & "','" & centercode & "','" & Format(Now, dformat) & "' ,'" & referenceinfo.Replace("'", "''") & "'," & languagecode & ",'Y','" & userdeskcode & " ','" & releasepubcode & "','',N'" & Replace(heading, "'", "''") & "','" & Replace(PickedBy, "'", "''") & "','" & Empcode & "','" & Status & "','" & publicationcode & "','" & usercentercode & "')"


                End If

                conn.executenonquery1(sqltext)
                ' For these database settings, the story text and styfile are rewritten with
                ' N-prefixed literals on the row just inserted, matched by the new code and
                ' version 1. This must follow the insert.
                If mysql Or db_name = "sql" Then

                    sqltext = "update storyinfo set story=N'" & Replace(story, "'", "''") & "'"
                    If Not IsDBNull(styfile) Then
                        sqltext = sqltext & ",styfile=N'" & Replace(styfile, "'", "''") & "'"
                    Else
                        sqltext = sqltext & ",styfile=null"
                    End If
                    sqltext = sqltext & " where storycode='" & story_number & "' and version=" & version
                    conn.executenonquery1(sqltext)
                End If

                store = "gen"
                Dim assignment_sno As Integer
                Dim Sno_ds As DataSet = New DataSet
                ' The next assignment number is the current maximum plus one, or 1 when the table
                ' is empty and max returns null.
                sqltext = "Select max(sno) from StoryAssignment"
                Sno_ds = conn.getqueryresult(sqltext)
                If Sno_ds.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(Sno_ds.Tables(0).Rows(0).ItemArray(0)) Then

                    assignment_sno = Sno_ds.Tables(0).Rows(0).ItemArray(0) + 1
                Else
                    assignment_sno = 1
                End If
                Sno_ds.Dispose()
                Sno_ds = Nothing

                ' gdata chooses between getdate() and a to_date literal for AssignedDate, and the
                ' text then passes through convertquery.changequery before it runs.
                If gdata Then
                    sqltext = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,CENTERCODE) values(" & assignment_sno & ",'" & Empcode & "',getdate()," & usercentercode & ")"
                Else
                    sqltext = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,CENTERCODE) values(" & assignment_sno & ",'" & Empcode & "',to_date('" & Format(Now, "dd-MMM-yyyy HH:mm:ss") & "','dd-mon-yyyy hh24:mi:ss')," & usercentercode & ")"
                End If
                sqltext = convertquery.changequery(sqltext)
                conn.getqueryresult(sqltext)
                ' The detail row shares assignment_sno with the header, targets version 1, is due
                ' two hours from now and has Low priority.
                sqltext = "Insert into StoryAssignmentdetails(Sno,AssignedTo,StoryCode,VersionCode,DueDate,InchargePriority) values (" & assignment_sno & ",'" & Trim(Assign_to) & "','" & Trim(story_number) & "',1,'" & Format(DateAdd("h", 2, Now), dformat) & "','Low')"
                conn.executenonquery1(sqltext)
                Dim objCommon As clsCommon = New clsCommon
                ' Words are counted by single spaces: "one two three" gives 3, and an empty story
                ' still gives 1 because Split returns one element.
                Dim wordsinstory As String = UBound(referenceinfo.Split(" ")) + 1
                If wordsinstory = "" Then
                    wordsinstory = "01"
                End If
                ' Any earlier count for this code is removed first, so the story keeps one
                ' wordcount row.
                conn.executenonquery1("delete from wordcount where storycode='" & story_number & "'")

                conn.executenonquery1("insert into wordcount(Storycode,wordcount) values('" & story_number & "'," & wordsinstory & ")")
                ' Every pulled story gets the category 'gen' for version 1.
                conn.executenonquery1("INSERT INTO STORYCATEGORIES(STORYCODE,VERSION,CATEGORY) VALUES('" & story_number & "'," & version & ",'" & store & "')")
                Dim pickedval As clsReadXML
                pickedval = New clsReadXML
                MsgBox("Successfully Pulled", MsgBoxStyle.Information, "Galvevo")
                ' Clearing the code after success means a second pull needs a new row selection.
                storycode_cent = ""
            Catch ex As Exception
                MsgBox("functionclass_CreateNewStory_Archive" & ex.Message)
                getfunction.createLogFile("functionclass_CreateNewStory_Archive :" & ex.Message)
                ' On failure the message is shown and logged and the selection cleared. Rows
                ' written before the failing statement stay in place.
                GoTo clearstory
            End Try
            GoTo stp
clearstory:
            storycode_cent = ""
        End If
stp:
        ' Both the success path and the missing-source path end here.
        Return CreateNewStory_center
    End Function

    ''' <summary>
    ''' Asks for confirmation, showing the current row's Heading from column 4, then pulls the code
    ''' held in storycode_cent, which the row selection handlers set.
    ''' </summary>
    Private Sub PullStoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PullStoryToolStripMenuItem.Click
        Dim r As Integer
        If DataGridView1.CurrentRow Is Nothing Then
            Exit Sub
        End If
        r = DataGridView1.CurrentRow.Index

        If MessageBox.Show("Do you want pull this story" & vbCrLf & DataGridView1.Item(4, r).Value, "Galvevo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            CreateNewStory_center()
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Does the same loading as the cell click handler. Because it runs on cell state changes,
    ''' selection moved by keyboard or by code also refreshes the preview and storycode_cent.
    ''' </summary>
    Private Sub DataGridView1_CellStateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles DataGridView1.CellStateChanged

        RichTextBox1.Text = ""
        Try
            Dim str As Object
            Dim ds2 As New DataSet
            Dim r As Integer = DataGridView1.CurrentRow.Index
            storycode_cent = DataGridView1.Item(6, r).Value
            Dim storycodeLiteral As String = Replace(Convert.ToString(DataGridView1.Item(6, r).Value), "'", "''")
            str = "select story,languagecode from storyinfo where storycode='" & storycodeLiteral & "' and version=dbo.getmaxversion('" & storycodeLiteral & "')"

            ds2 = conn.getqueryresult(str)
            If ds2.Tables(0).Rows.Count > 0 Then
                RichTextBox1.Text = replaceExtraformatedchar(ds2.Tables(0).Rows(0).Item(0))
                Dim f1 As New Font(fill_language.Fontnames(ds2.Tables(0).Rows(0).Item(1)), 18, FontStyle.Regular)
                RichTextBox1.Font = f1

            End If

        Catch ex As Exception
            getfunction.createLogFile("DataGridView1_CellStateChanged :" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sorting reorders the rows, so the per-row fonts and colours are applied again.
    ''' </summary>
    Private Sub DataGridView1_Sorted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Sorted
        set_font()

    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged

    End Sub

    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click

    End Sub

    ''' <summary>
    ''' Shows the Pull menu item only when the current row's status is Approved;
    ''' getfunction.getgridval reads the status column by name for row r.
    ''' </summary>
    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        Dim r As Integer
        Dim cur_Status As String = ""
        If DataGridView1.CurrentRow Is Nothing Then
            Exit Sub
        End If
        r = DataGridView1.CurrentRow.Index
        cur_Status = getfunction.getgridval(DataGridView1, "status", r)
        If cur_Status = "Approved" Then
            PullStoryToolStripMenuItem.Visible = True
        Else
            PullStoryToolStripMenuItem.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Builds the printable text in RichTextBoxPrintCtrl1: a bold Arial header with the employee
    ''' name and current time, then "Story" and the preview text in the preview's font name at 14
    ''' bold. Moving the selection to the end with zero length makes the next SelectionFont apply to
    ''' the text added through SelectedText. Printing starts only if the print dialog returns OK.
    ''' </summary>
    Private Sub PrintStoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintStoryToolStripMenuItem.Click
        Try
            RichTextBoxPrintCtrl1.Text = ""
            RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font("Arial", 14, System.Drawing.FontStyle.Bold)
            RichTextBoxPrintCtrl1.Text = "Print By:- " & EmployeeName & "       DateTime:- " & DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss") & vbCrLf + vbCrLf
            Me.RichTextBoxPrintCtrl1.SelectionStart = Me.RichTextBoxPrintCtrl1.Text.Length
            Me.RichTextBoxPrintCtrl1.SelectionLength = 0
            Me.RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font("Arial", 14, System.Drawing.FontStyle.Bold)
            If Me.RichTextBox1.Font.Name.ToLower = "arial" Then
                Me.RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font(Me.RichTextBox1.Font.Name, 14, System.Drawing.FontStyle.Bold)
            Else
                Me.RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font(Me.RichTextBox1.Font.Name, 14, System.Drawing.FontStyle.Bold)
            End If
            Me.RichTextBoxPrintCtrl1.SelectedText = "Story" + vbCrLf + Me.RichTextBox1.Text
            If (PrintDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                PrintDocument1.Print()
            End If

        Catch ex As Exception
            MsgBox("Frm_Centers_News_PrintStoryToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("Frm_Centers_News_PrintStoryToolStripMenuItem_Click :" & ex.Message)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Index of the next character to print, carried from one PrintPage call to the next.
    ''' </summary>
    Dim checkPrint As Integer
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Reset at the start of each print job, so a repeat print starts again at the first
        ' character.
        checkPrint = 0
    End Sub

    ''' <summary>
    ''' Each page prints from checkPrint to the end of the text and stores what
    ''' RichTextBoxPrintCtrl1.Print returns as the next start. More pages are requested while that
    ''' value is below TextLength.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage_1(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        checkPrint = RichTextBoxPrintCtrl1.Print(checkPrint, RichTextBoxPrintCtrl1.TextLength, e)
        If checkPrint < RichTextBoxPrintCtrl1.TextLength Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub
End Class
