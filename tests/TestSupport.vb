Imports System.Reflection

''' <summary>
''' Helpers the test classes share: the login through FrmLogin's own code, queries, handlers run by
''' name, the text of a Mono message box, and the answer to a Mono file dialog.
''' </summary>
Friend Module TestSupport

    ''' <summary>
    ''' Logs in through FrmLogin (the seeded logins have the user name as password), as at the
    ''' program's start: no basket chosen yet, so a main window built next saves no column widths.
    ''' </summary>
    Public Sub Login(Optional ByVal user As String = "admin")
        Module1.cavarcode = ""
        Using l As New FrmLogin
            Assert.Equal("", l.Login(user, user))
        End Using
    End Sub

    ''' <summary>The news day: before the release hour (definetime1) a night user still works on the day before.</summary>
    Public Function NewsDay() As Date
        Return CDate(Module1.getfunction.Get_Current_DateTime(Module1.definetime1, 0)).Date
    End Function

    ''' <summary>The rows of a query (values as @p0, @p1, ...).</summary>
    Public Function Rows(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Return Module1.conn.getqueryresult(sql, values).Tables(0)
    End Function

    ''' <summary>A column of the story's latest version.</summary>
    Public Function Latest(ByVal code As String, ByVal column As String) As String
        Return Module1.conn.getqueryresult("select " & column & " from storyinfo where storycode=@p0 order by version desc limit 1", code).Tables(0).Rows(0)(0).ToString
    End Function

    ''' <summary>Runs a handler of target by name (with sender target and EventArgs.Empty when no args are given).</summary>
    Public Sub Invoke(ByVal target As Object, ByVal handler As String, ByVal ParamArray args() As Object)
        Dim m As MethodInfo = target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
        If args.Length = 0 Then args = New Object() {target, EventArgs.Empty}
        m.Invoke(target, args)
    End Sub

    ''' <summary>Types keys into box as the keyboard does (WM_CHAR each), through its KeyPress handlers.</summary>
    Public Sub TypeKeys(ByVal box As Control, ByVal keys As String)
        For Each c As Char In keys
            Dim m As Message = Message.Create(box.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)
            GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, New Object() {m})
        Next
    End Sub

    ''' <summary>
    ''' Selects length characters of box from start with the mouse: button down, move and up go
    ''' through the box's own message handling, as a drag does.
    ''' </summary>
    Public Sub DragSelect(ByVal box As RichTextBox, ByVal start As Integer, ByVal length As Integer)
        Dim a As System.Drawing.Point = box.GetPositionFromCharIndex(start), b As System.Drawing.Point = box.GetPositionFromCharIndex(start + length)
        Dim wndProc As MethodInfo = box.GetType().GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(Message).MakeByRefType()}, Nothing)
        For Each m As Integer() In {({&H201, 1, a.X + 1}), ({&H200, 1, b.X}), ({&H202, 0, b.X})}
            wndProc.Invoke(box, New Object() {Message.Create(box.Handle, m(0), New IntPtr(m(1)), New IntPtr(((a.Y + 5) << 16) Or m(2)))})
        Next
    End Sub

    ''' <summary>The text of a Mono message box (its caption for any other form).</summary>
    Public Function MessageText(ByVal f As Form) As String
        Dim fld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(fld Is Nothing, f.Text, CStr(fld.GetValue(f)))
    End Function

    ''' <summary>
    ''' True once a file dialog has stood 1.5 s (seen keeps when it was first seen, and is cleared
    ''' then): Mono's file dialog makes thumbnails of the folder's pictures on a thread of its own,
    ''' and closing it while that thread runs deadlocks.
    ''' </summary>
    Public Function DialogStood(ByRef seen As Date) As Boolean
        If seen = Date.MinValue Then seen = Now
        If (Now - seen).TotalMilliseconds < 1500 Then Return False
        seen = Date.MinValue
        Return True
    End Function

    ''' <summary>
    ''' Mono's file dialog d answered with the file name typed into its box, then Open/Save
    ''' (Cancel when the name is empty).
    ''' </summary>
    Public Sub AnswerFile(ByVal d As FileDialog, ByVal name As String)
        Dim fl As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        If name = "" Then
            DirectCast(GetType(FileDialog).GetField("cancelButton", fl).GetValue(d), Button).PerformClick()
        Else
            DirectCast(GetType(FileDialog).GetField("fileNameComboBox", fl).GetValue(d), ComboBox).Text = name
            DirectCast(GetType(FileDialog).GetField("openSaveButton", fl).GetValue(d), Button).PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The text (blanks and line ends made single spaces) of the PDF that the printer stand-in
    ''' (scripts/printer.sh) has written since the given time and that holds expected, else of the
    ''' last one read.
    ''' </summary>
    Public Function Printed(ByVal since As Date, ByVal expected As String) As String
        Dim text As String = ""
        PrintedPdf(since, Function(pdf)
                              text = Run("pdftotext", """" & pdf & """ -")
                              Return text.Contains(expected)
                          End Function)
        Return text
    End Function

    ''' <summary>
    ''' True once a PDF that the printer stand-in has written since the given time passes the test,
    ''' given its file (CUPS prints in the background: up to 30 s).
    ''' </summary>
    Public Function PrintedPdf(ByVal since As Date, ByVal test As Func(Of String, Boolean)) As Boolean
        Dim dir As String = "/var/spool/cups-pdf/" & Environment.UserName
        For i As Integer = 1 To 60
            If IO.Directory.Exists(dir) AndAlso IO.Directory.GetFiles(dir, "*.pdf").Any(Function(pdf) IO.File.GetLastWriteTime(pdf) >= since.AddSeconds(-1) AndAlso test(pdf)) Then Return True
            Threading.Thread.Sleep(500)
        Next
        Return False
    End Function

    ''' <summary>The colour on the screen at the middle of a control, once it has painted (as the user sees it).</summary>
    Public Function ScreenColor(ByVal c As Control) As Drawing.Color
        Dim until As Date = Now.AddMilliseconds(500)
        While Now < until
            Application.DoEvents()
        End While
        Using b As New Drawing.Bitmap(1, 1)
            Using g As Drawing.Graphics = Drawing.Graphics.FromImage(b)
                g.CopyFromScreen(c.PointToScreen(New Drawing.Point(c.Width \ 2, c.Height \ 2)), Drawing.Point.Empty, New Drawing.Size(1, 1))
            End Using
            Return b.GetPixel(0, 0)
        End Using
    End Function

    ''' <summary>The first page of a PDF as a picture, 100 dots an inch.</summary>
    Public Function PdfPage(ByVal pdf As String) As Drawing.Bitmap
        Dim png As String = IO.Path.GetTempFileName()
        Run("pdftoppm", "-r 100 -png -singlefile """ & pdf & """ """ & png & """")
        Dim page As New Drawing.Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(png & ".png")))
        IO.File.Delete(png)
        IO.File.Delete(png & ".png")
        Return page
    End Function

    ' What a program prints, its blanks and line ends made single spaces and ligatures (fl) letters.
    Private Function Run(ByVal program As String, ByVal args As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo(program, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return System.Text.RegularExpressions.Regex.Replace(output, "\s+", " ").Normalize(System.Text.NormalizationForm.FormKC)
        End Using
    End Function
End Module

''' <summary>
''' Answers the modal windows that a handler opens, while it runs: a message box's text is kept
''' and the box closed with Answer; a program form shown modally goes to OnForm; a file dialog is
''' answered with FileName once it has stood 1.5 s (its type name kept); the print dialog is
''' answered with OK when PrintOK is set; any other dialog (print, file) is cancelled and its type
''' name kept.
''' </summary>
Friend Class Modals
    Implements IDisposable
    Public ReadOnly Texts As New List(Of String)
    Public Answer As DialogResult
    Public OnForm As Action(Of Form)
    Public FileDialog As FileDialog
    Public FileName As String
    Public PrintOK As Boolean
    Private dialogSeen As Date = Date.MinValue
    Private ReadOnly t As New Timer With {.Interval = 30}

    Public Sub New(Optional ByVal answer As DialogResult = DialogResult.OK)
        Me.Answer = answer
        AddHandler t.Tick, AddressOf Tick
        t.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not (f.Visible AndAlso f.Modal) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Texts.Add(MessageText(f))
                f.DialogResult = Answer
            ElseIf f.GetType().Assembly Is GetType(editor).Assembly AndAlso OnForm IsNot Nothing Then
                OnForm(f)
            ElseIf FileDialog IsNot Nothing AndAlso f.GetType().Name = "DialogForm" Then
                If Not DialogStood(dialogSeen) Then Continue For
                Texts.Add(FileDialog.GetType().Name)
                AnswerFile(FileDialog, FileName)
            ElseIf PrintOK AndAlso f.Text = "Print" Then
                Texts.Add(f.Text)
                f.DialogResult = DialogResult.OK
            Else
                Texts.Add(f.GetType().Name)
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        t.Stop()
        t.Dispose()
    End Sub
End Class

''' <summary>
''' Records and closes (OK) the message boxes the code opens, on the test's own message loop; a
''' save dialog gets SaveAs typed into its name box, then Save, once it has stood 1.5 s.
''' </summary>
Friend Class Messages
    Implements IDisposable
    Public ReadOnly Texts As New List(Of String)
    ''' <summary>Full name typed into a save dialog (then Save).</summary>
    Public SaveAs As String = ""
    Private _dialogSeen As Date = Date.MinValue
    Private ReadOnly _timer As New Timer With {.Interval = 50}

    Public Sub New()
        AddHandler _timer.Tick, AddressOf Answer
        _timer.Start()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.GetType().Name.Contains("MessageBox") Then
                Texts.Add(MessageText(f))
                f.DialogResult = DialogResult.OK
            ElseIf f.Modal AndAlso SaveAs <> "" Then
                If Not DialogStood(_dialogSeen) Then Continue For
                ' The name goes into the dialog's editable name box, then Save.
                Dim all As List(Of Control) = AllControls(f)
                all.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = SaveAs
                all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
            End If
        Next
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each x As Control In c.Controls
            l.Add(x)
            l.AddRange(AllControls(x))
        Next
        Return l
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub
End Class
