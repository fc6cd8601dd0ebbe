' Builds an HTML preview of the newest version of a story and shows it as a PDF. On load, the form
' looks up the style text and column count for the story code in lblpreview. For each row,
' CREATEHTML writes a page head whose CSS column sizes come from application settings, and
' conversty appends one div per marked block of text. The page is written under the startup
' folder, wkhtmltopdf converts it to preview.pdf, and PdfViewer1 then opens that file. Several
' remaining handlers are empty; others paint a white box or step the Gecko browser's text zoom.
Imports System.Text
Public Class frmstorypreview
    ''' <summary>
    ''' Read only by Timer1_Tick, whose branch on it does nothing.
    ''' </summary>
    Dim BOOLPRINT As Boolean
    ''' <summary>
    ''' Column count kept as text, set by CREATEHTML; it is concatenated into the script and CSS,
    ''' and CInt turns it back into a number for width sums.
    ''' </summary>
    Dim noofcolum As String
    Dim bodyfont As Integer = 9
  Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim storylang, STYFILE As String
    Dim ds As New DataSet
    ' Quotes in the story code are doubled so it fits inside the SQL string literals;
    ' getmaxversion gets the same code, so only the newest version's row matches.
    Dim query = "select styfile,cols from STORYINFO where STORYCODE='" + lblpreview.Text.Replace("'", "''") + "' and version=getmaxversion('" + lblpreview.Text.Replace("'", "''") + "')"
    ' The query passes through convertquery.changequery before conn runs it and returns a DataSet.
    query = convertquery.changequery(query)
        ds = conn.getqueryresult(query)
        ' Each row rebuilds and overwrites the same preview files, so with several rows PdfViewer1
        ' ends up showing the last one.
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            CREATEHTML(ds.Tables(0).Rows(i)(0), ds.Tables(0).Rows(i)(1))
        Next
    End Sub
  ''' <summary>
  ''' Builds the whole HTML page for one style text, converts it to PDF and loads the result into
  ''' PdfViewer1; no value is returned.
  ''' </summary>
  Function CREATEHTML(ByVal STYFILE As String, ByVal noofcols As Integer)
    Dim sb As New StringBuilder
        Dim fntsize As Double
        Dim fntname As String
        Dim columsizeinmm As Double = 38.5
        Dim gutterwisthinmm As Double = 3.667
        Dim indexflist As Integer
    ' These settings replace the literal defaults above, so the literal defaults never reach the
    ' page.
    columsizeinmm = configurationAppSettings.GetValue("columwidthinmm", GetType(Double))
    gutterwisthinmm = configurationAppSettings.GetValue("gutterwisthinmm", GetType(Double))
    fntsize = configurationAppSettings.GetValue("bodyfontinpt", GetType(Double))
    fntname = configurationAppSettings.GetValue("bodyfontname", GetType(String))
    sb.AppendLine("<html>")
    sb.AppendLine("<head>")
    sb.AppendLine("<title>Preview Story</title>")
    sb.AppendLine("<meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8"">")

    sb.AppendLine("<script type=""text/javascript"" src=""../src/jquery.min.js"" charset=""utf-8""></script>")

    sb.AppendLine("<script src=""../src/jquery.columnizer.js"" type=""text/javascript"" charset=""utf-8""></script>")

    sb.AppendLine("<script>")

        ' Emits the column width as a JavaScript string with an mm unit, such as '38.5mm'.
        sb.AppendLine("var columsizeinmm='" + columsizeinmm.ToString + "mm';")
        indexflist = 1
    indexflist = STYFILE.IndexOf("\NColumn{", 1)

    ' A stored count of 0 means two columns; any other value is used as given.
    If noofcols = 0 Then
      noofcolum = 2

    Else
      noofcolum = noofcols
    End If


    ' A jQuery-ready script asks the columnizer plugin to split the .wide blocks into noofcolum
    ' columns, built only once.
    sb.AppendLine("$(function(){")
    sb.AppendLine("	$('.wide').columnize({")

        sb.AppendLine("		columns : " + noofcolum + ",")
        sb.AppendLine("		width:60,")
    sb.AppendLine("		buildOnce : true")

    sb.AppendLine("	})")
    sb.AppendLine("});")
    sb.AppendLine("</script>")

    sb.AppendLine("<style>")
    sb.AppendLine(".column{")

    ' The gutter setting also serves as the right margin of each generated column.
    sb.AppendLine("margin-right:" & gutterwisthinmm & "mm;")
    sb.AppendLine("offsetTop:1px; ")
    sb.AppendLine("}")
    sb.AppendLine(".column p, .column h1{")
    sb.AppendLine("padding: 20px;")
    sb.AppendLine("}")
    sb.AppendLine(".wide, .thin { clear:both; text-align:justify;text-justify:inter-word;}")
    ' The columnizer scripts are not shipped with the program: the body is set in CSS columns.
    sb.AppendLine(".wide { -webkit-column-count:" & noofcolum & "; column-count:" & noofcolum & "; -webkit-column-gap:" & gutterwisthinmm & "mm; column-gap:" & gutterwisthinmm & "mm; width:" & (columsizeinmm * CInt(noofcolum) + (CInt(noofcolum) - 1) * gutterwisthinmm) & "mm; }")
    sb.AppendLine("body {")

        ' The body font name and point size come from the bodyfontname and bodyfontinpt settings
        ' read above.
        sb.AppendLine("font-family:" + fntname + ";")
        sb.AppendLine("font-size: " & fntsize & "pt; ")

    sb.AppendLine("}")
    sb.AppendLine("</style>")
    sb.AppendLine("</head>")
    sb.AppendLine("<body>")
    ' conversty appends the body blocks straight into sb, between the opening and closing body
    ' tags.
    conversty(STYFILE, sb, noofcolum, columsizeinmm, gutterwisthinmm)


    sb.AppendLine("</body>")
    sb.AppendLine("</html>")


    ' The old preview files are removed first; both deletions share one Try, and any error they
    ' raise is discarded.
    Try
      Kill(Application.StartupPath + "\preview.pdf")
      Kill(Application.StartupPath + "\PreviewStory\samples\preview.html")
    Catch ex As Exception

    End Try
    ' filepathspretor joins the folder names, so the samples folder exists before the page is
    ' written into it.
    System.IO.Directory.CreateDirectory(Application.StartupPath + filepathspretor + "PreviewStory" + filepathspretor + "samples")
    System.IO.File.WriteAllText(Application.StartupPath + "\PreviewStory\samples\preview.html", sb.ToString())
    ' abc.bat holds one quoted wkhtmltopdf command line that turns the HTML page into preview.pdf;
    ' it is written on every platform but run only on the non-Linux branch.
    System.IO.File.WriteAllText(Application.StartupPath + "\abc.bat", """" + Application.StartupPath + "\wkhtmltopdf.exe"" """ + Application.StartupPath + "\PreviewStory\samples\preview.html"" """ + Application.StartupPath + "\preview.pdf""")
    If OpratingSystem = "Linux" Then
      ' On Linux the converter is Debian's wkhtmltopdf package, run directly.
      Process.Start("wkhtmltopdf", """" + Application.StartupPath + "/PreviewStory/samples/preview.html"" """ + Application.StartupPath + "/preview.pdf""").WaitForExit(120000)
    Else
      ' Runs the batch file hidden and waits up to 120000 milliseconds, so the viewer is pointed
      ' at the PDF only after the conversion ends or the wait runs out.
      Shell(Application.StartupPath + "\abc.bat", vbHide, True, 120000)
    End If
    ' The viewer always gets the same fixed path, whatever story was converted.
    PdfViewer1.FileName = Application.StartupPath + "\preview.pdf"
    PdfViewer1.AutoSize = False


  End Function

    ''' <summary>
    ''' Turns the marked-up style text str2 into HTML blocks appended to b. It reads font overrides
    ''' first, then renders each \Matter{...}EndOfMatter block in order, styled by the nearest
    ''' \Template{...} before that block's end.
    ''' </summary>
    Public Sub conversty(ByVal str2 As String, ByRef b As StringBuilder, ByVal noofcolum As String, ByVal columsizeinmm As Double, ByVal gutterinmm As Double)
        Dim sttseq = 1
        Dim cursetseq As Integer = 1
        Dim curattlen As Integer = 1
        Dim bodypwd As Integer
        Dim fntsize As Integer
    ' InStr and Mid are 1-based. For str2 = "\FontSize{14}", the tag is at 1 and cursetseq is 1 +
    ' 10 = 11. The closing brace is at 13, and Mid(str2, 11, 2) gives "14", which converts to the
    ' Integer fntsize.
    If (InStr(1, str2, "\FontSize{") > 0) Then
            cursetseq = InStr(1, str2, "\FontSize{") + Len("\FontSize{")
            If (cursetseq > 0) Then
                curattlen = InStr(cursetseq, str2, "}")
            End If
            If (curattlen > 0) Then
                fntsize = Mid(str2, cursetseq, (curattlen - cursetseq))
            End If
            fntsize = fntsize
        End If
    ' The positions are reset so the \SubFontSize{ search starts fresh; only the first occurrence
    ' of each tag is ever read.
    cursetseq = 1
    curattlen = 1

    ' Same parse as above for the \SubFontSize{ value; bodypwd is used only when no \FontSize
    ' value is pending.
    If (InStr(1, str2, "\SubFontSize{") > 0) Then
        cursetseq = InStr(1, str2, "\SubFontSize{") + Len("\SubFontSize{")
        If (cursetseq > 0) Then
            curattlen = InStr(cursetseq, str2, "}")
        End If
        If (curattlen > 0) Then
            bodypwd = Mid(str2, cursetseq, (curattlen - cursetseq))
        End If
        bodypwd = bodypwd
    End If


    ' Each pass renders one block and resumes searching at its end marker; the loop stops when no
    ' further \Matter{ or }EndOfMatter is found.
    While sttseq > 0
            Dim styleattr As String = ""
      Dim Textdata As String = ""
      If sttseq > str2.Length Then
        Exit While
      End If
      sttseq = str2.IndexOf("\Matter{", sttseq)
      If (sttseq < 0) Then
        Exit While
      End If
      sttseq = sttseq + "\Matter{".Length
      Dim endindex As Integer = str2.IndexOf("}EndOfMatter", sttseq)
      If (endindex < 0) Then
        Exit While
      End If
      ' The block text is everything between \Matter{ and }EndOfMatter.
      Textdata = str2.Substring(sttseq, (endindex - sttseq))
      ' LastIndexOf searches backward from the end marker, so the template is the last
      ' \Template{...} before it, which may sit before an earlier block; with no such template,
      ' styleattr stays empty.
      Dim sttindex As Integer = str2.LastIndexOf("\Template{", endindex)
      If (sttindex >= 0) Then
        sttindex = sttindex + "\Template{".Length
        Dim endindex1 As Integer = CInt(str2.IndexOf("}", sttindex))
        styleattr = str2.Substring(sttindex, (endindex1 - sttindex))
      End If

      ' Leading \c, \S and \l codes are each dropped once, and only in that order, so text
      ' starting with \S\c keeps its \c.
      If Textdata.IndexOf("\c") = 0 Then

        Textdata = Textdata.Substring(2)
      End If
      If Textdata.IndexOf("\S") = 0 Then

        Textdata = Textdata.Substring(2)
      End If
      If Textdata.IndexOf("\l") = 0 Then

        Textdata = Textdata.Substring(2)
      End If
      ' Every template other than .bodylaser gets a centered block as wide as all the columns
      ' together.
      If styleattr <> ".bodylaser" Then

                b.Append("<div style=""width:100%;height=1px""></div>")
                b.Append("<div ")
                Dim stylescript As String = ""
                Try
                    ' The style lookup tries a column-specific key first, such as ".head-2" for
                    ' template .head with 2 columns, then the plain template name. If both lookups
                    ' throw, the block gets no extra style.
                    stylescript = configurationAppSettings.GetValue(styleattr & "-" & noofcolum, GetType(String))
                Catch ex As Exception
                    Try

                        stylescript = configurationAppSettings.GetValue(styleattr, GetType(String))
                    Catch ex1 As Exception

                    End Try

                End Try

                ' The width covers all columns plus the gutters between them. Two columns of
                ' 38.5mm with a 3.667mm gutter give 77 + 3.667 = 80.667mm.
                Dim window_width As Double = columsizeinmm * CInt(noofcolum) + (CInt(noofcolum) - 1) * gutterinmm
                ' A \FontSize value wins over \SubFontSize. Each one is zeroed after use, so it
                ' styles one block only, and that block leaves out the configured stylescript.
                If (fntsize <> 0) Then
                    b.Append("""" + " align=""center""" + " style=""width:" + window_width.ToString + "mm" + ";overflow: auto; display: inline-block;offsetLeft: 29" + ";font-size:" & fntsize & " """ + ">")
                    fntsize = 0
                ElseIf (bodypwd <> 0) Then
                    b.Append("""" + " align=""center""" + " style=""width:" + window_width.ToString + "mm" + ";overflow: auto; display: inline-block;offsetLeft: 29" + ";font-size:" & bodypwd & " """ + ">")
                    bodypwd = 0
                Else
                    b.Append("""" + " align=""center""" + " style=""" + stylescript + "width:" + window_width.ToString + "mm" + ";overflow: auto; display: inline-block;offsetLeft: 29" + """" + ">")
                End If

                b.Append(Textdata)
                b.AppendLine("</div>")
            Else
                ' noofcolum is a String compared with 1, so its text is converted for the
                ' comparison; a single column gets a fixed 38.5mm width.
                If noofcolum = 1 Then
                    b.Append("<div class=""wide"" style=""width:38.5mm;overflow: auto;")
                Else
                    b.Append("<div class=""wide")

                End If
                b.Append("""" + ">")
                ' A short first line before <BR> is treated as a date line and wrapped in an
                ' element styled by stylefordateline. Its length must be from 2 up to the
                ' Charfordateline setting. With "Paris<BR>..." and a limit of 20, index 5
                ' qualifies and "Paris" is wrapped.
                Dim indexdate As Integer = Textdata.IndexOf("<BR>")
                Dim datelinelength As Double = configurationAppSettings.GetValue("Charfordateline", GetType(Double))
                Dim dateStyle As String = configurationAppSettings.GetValue("stylefordateline", GetType(String))
                If indexdate <= datelinelength And (indexdate > 1) Then
                    Dim datepart As String = Textdata.Substring(0, indexdate)
                    Textdata = Textdata.Substring(indexdate)
                    Textdata = "<spam style=""" + dateStyle + """" + ">" + datepart + "</spam>" + Textdata
                End If
                b.Append(Textdata)
                b.AppendLine("</div>")
            End If

      ' Searching resumes at the end marker, so the next \Matter{ is found only after it.
      sttseq = endindex
        End While

    End Sub

  Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
  End Sub

  ''' <summary>
  ''' Does nothing, whether or not BOOLPRINT is set.
  ''' </summary>
  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    If (BOOLPRINT) Then

    End If
  End Sub

  Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  ''' <summary>
  ''' Writes "paint" to the debug output, then fills a white 200 by 50 rectangle at (15, 15).
  ''' </summary>
  Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    Debug.Print("paint")
    Dim x As Single = 15.0F
    Dim y As Single = 15.0F
    Dim width As Single = 200.0F
    Dim height As Single = 50.0F
    Dim rectangle As RectangleF
    rectangle = New RectangleF(x, y, width, height)

    ' Now the background is painted
    e.Graphics.FillRectangle(New SolidBrush(Color.White), rectangle)
  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  ''' <summary>
  ''' Opens a fixed local sample page in the Gecko browser and resets its text zoom to 1.
  ''' </summary>
  Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    GeckoWebBrowser1.Navigate("file:///C:/Users/demo/Downloads/Columnizer-jQuery-Plugin-master/Columnizer-jQuery-Plugin-master/samples/dansam.html")
    GeckoWebBrowser1.Window.TextZoom = 1
  End Sub

  ''' <summary>
  ''' Raises the text zoom by 1 while it is below 5, so stepping from 1 stops at 5.
  ''' </summary>
  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If (GeckoWebBrowser1.Window.TextZoom < 5) Then
      GeckoWebBrowser1.Window.TextZoom = GeckoWebBrowser1.Window.TextZoom + 1
    End If
  End Sub

  ''' <summary>
  ''' Lowers the text zoom by 1 but never below 1; Button4_Click does exactly the same.
  ''' </summary>
  Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If (GeckoWebBrowser1.Window.TextZoom > 1) Then
      GeckoWebBrowser1.Window.TextZoom = GeckoWebBrowser1.Window.TextZoom - 1
    End If
  End Sub

  Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If (GeckoWebBrowser1.Window.TextZoom > 1) Then
      GeckoWebBrowser1.Window.TextZoom = GeckoWebBrowser1.Window.TextZoom - 1
    End If
  End Sub
End Class
