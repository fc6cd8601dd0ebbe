Imports System.IO
Imports System.Drawing.Printing

Partial Friend Class frmtestvb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The pages frmSaveParam's Save hands back ("edition~page~priority;"), placed by Submit.
    ''' </summary>
    Public PagesVal As String = ""

    ' The editions of the publication and their pages for the page assignment of frmSaveParam,
    ' given to quarkcomp as cmdexit gives them: "name^ed~1,ed~2;..." * "ed~1~name\Page1\1;..." *
    Private Sub frmtestvb_Pages(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        quarkcomp(EditionPages())
    End Sub

    Private Function EditionPages() As String
        Dim eds As New List(Of String), pages As New List(Of String)
        For Each r As DataRow In conn.getqueryresult("select e.description, e.editioncode, ifnull(p.noofpages,0) from editions e left join pagecodes p on p.pagecode=e.defaultpagecode where e.publicationcode=@p0 order by e.description", publicationcode).Tables(0).Rows
            Dim nums As New List(Of String)
            For n As Integer = 1 To CInt(r(2))
                nums.Add(r(1).ToString & "~" & n)
                pages.Add(r(1).ToString & "~" & n & "~" & r(0).ToString & "\Page" & n & "\" & n)
            Next
            eds.Add(r(0).ToString & "^" & String.Join(",", nums))
        Next
        If eds.Count = 0 Then Return ""
        Return String.Join(";", eds) & "*" & String.Join(";", pages) & "*"
    End Function

    ''' <summary>
    ''' The story in STY form with its parameters, as SAVE and Submit need it: the first call of
    ''' SaveSTYFormat asks them (frmSaveParam), its Save sets tpsave, and the second call writes
    ''' the STY text. "" when the user cancels or a check of SaveSTYFormat stops it.
    ''' </summary>
    Private Function StoryWithParameters() As String
        Dim sty As String = SaveSTYFormat()
        If Not tpsave Then Return ""
        If sty = "" Or sty = "Cancel" Or sty = "Error" Then sty = SaveSTYFormat()
        If sty = "" Or sty = "Cancel" Or sty = "Error" Then Return ""
        Return sty
    End Function

    ''' <summary>
    ''' Submit: the story goes to the desk as a storyinfo row with status 'Submit' (the STY text,
    ''' the first heading, the parameters of frmSaveParam). A new story gets its code from
    ''' NewStoryCode; a story already submitted gets its next version.
    ''' </summary>
    Private Sub SubmitSTY(ByVal sty As String)
        Dim version As Integer = 1
        If StoryCode = "" Then
            StoryCode = NewStoryCode()
            conn.getqueryresult("insert into wordcount(storycode,wordcount) values(@p0,@p1)", StoryCode, Val(txtWords.Text))
        Else
            version = CInt(conn.getqueryresult("select ifnull(max(version),0)+1 from storyinfo where storycode=@p0", StoryCode).Tables(0).Rows(0).Item(0))
        End If
        conn.getqueryresult("insert into storyinfo(storycode,version,heading,comments,keywords,source,referenceinfo,status,author,owner,priority,sourcecode,story,styfile,newstory,textfile,slug,cols,depth,category,publicationcode,centercode,deskcode,languagecode,storydate,tdate,assigned,filepath) " &
            "values(@p0,@p1,@p2,'',@p3,'Center',@p4,'Submit',@p5,@p5,@p6,@p7,@p8,@p9,'Y','A',@p10,@p11,@p12,@p13,@p14,@p7,@p15,(select languagecode from publication where id=@p14),now(),now(),'N',@p10)",
            StoryCode, version, GetHeadings(), KeywordsVal, RefrencesVal, Empcode, PriorityVal, usercentercode, text1.Text, sty, SlugVal, txtCols.Text, txtdepth.Text, CategoryVal, publicationcode, userdeskcode)
        conn.getqueryresult("insert into storycategories(storycode,version,category) select @p0,@p1,categorycode from category where find_in_set(description,@p2)", StoryCode, version, CategoryVal)
        conn.getqueryresult("insert into storysubcategories(storycode,version,subcategory) select @p0,@p1,subcategorycode from subcategory where find_in_set(description,@p2)", StoryCode, version, SubcatVal)
        For Each pg As String In Split(PagesVal, ";")
            If pg <> "" Then insquark(StoryCode, version, Split(pg, "~")(0), Split(pg, "~")(2), CInt(Split(pg, "~")(1)), "", "")
        Next
        getfunction.Storylog(StoryCode, "-> " & EmployeeName & " Submit story at " & Now.ToString(dformat))
        MsgBox("Story Submitted Successfully", MsgBoxStyle.Information, "Galvevo")
    End Sub

    ''' <summary>
    ''' Save Txt: the headings and the story as plain text, the file that Local Open (galvevo1)
    ''' reads back.
    ''' </summary>
    Private Sub SaveText()
        If Trim(text1.Text) = "" Then MsgBox("You have to make a story") : Exit Sub
        CdlgSave.Filter = "Text Files(*.txt)|*.txt"
        CdlgSave.FileName = Trim(Replace(GetHeadings(), vbLf, " "))
        If CdlgSave.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim heads As String = Mid(GetALLHeadings(), 3)
        File.WriteAllText(CdlgSave.FileName, If(heads = "", "", heads & vbCrLf) & text1.Text)
    End Sub

#Region "Print"
    ' Print Preview and Ctrl+P (Quark Print Preview) show the headings and the story, with the
    ' preview's own print button (Mono's prints nothing); Print (cmdEPrint, shown with the Roman pane) prints that pane.
    Private WithEvents StoryPrint As New PrintDocument
    Private printRoman As Boolean
    Private printText As String
    Private printPos As Integer

    Private Sub StoryPrint_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles StoryPrint.BeginPrint
        Dim heads As String = Mid(GetALLHeadings(), 3)
        printText = If(printRoman, txtRomanNews.Text, If(heads = "", "", heads & vbCrLf & vbCrLf) & text1.Text)
        printPos = 0
    End Sub

    ''' <summary>
    ''' One page: as much of the rest of the text as fits the margins; HasMorePages while some is left.
    ''' </summary>
    Private Sub StoryPrint_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles StoryPrint.PrintPage
        ' Mono draws a printer's text in points whatever the page unit: points, scaled to hundredths of an inch.
        e.Graphics.PageUnit = GraphicsUnit.Point
        e.Graphics.Transform = New Drawing2D.Matrix(0.72, 0, 0, 0.72, 0, 0)
        Dim chars, lines As Integer
        Dim rest As String = printText.Substring(printPos)
        Dim area As New RectangleF(e.MarginBounds.Left, e.MarginBounds.Top, e.MarginBounds.Width, e.MarginBounds.Height)
        e.Graphics.MeasureString(rest, text1.Font, area.Size, StringFormat.GenericTypographic, chars, lines)
        e.Graphics.DrawString(rest.Substring(0, chars), text1.Font, Brushes.Black, area, StringFormat.GenericTypographic)
        printPos += chars
        e.HasMorePages = chars > 0 And printPos < printText.Length
    End Sub

    Private Sub PrintStory(ByVal preview As Boolean, ByVal roman As Boolean)
        If Trim(If(roman, txtRomanNews.Text, text1.Text)) = "" Then MsgBox("There is no story in Editor") : Exit Sub
        printRoman = roman
        StoryPrint.DocumentName = Trim(Replace(GetHeadings(), vbLf, " "))
        ' Mono's preview leaves its own print controller on the document, so each job starts with the standard one.
        StoryPrint.PrintController = New StandardPrintController
        Try
            If preview Then
                Using dlg As New PrintPreviewDialog
                    dlg.Document = StoryPrint
                    dlg.ShowDialog()
                End Using
            Else
                CdlgPrint.Document = StoryPrint
                If CdlgPrint.ShowDialog() = Windows.Forms.DialogResult.OK Then StoryPrint.Print()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

End Class
