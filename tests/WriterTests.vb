Imports System.IO
Imports System.Reflection

''' <summary>
''' The Writer (frmtestvb, File > Open File of the main window) with its parameter dialog
''' (frmSaveParam) and spell check (frmCheck).
''' </summary>
Public Class WriterTests

    Shared Sub New()
        Module1.LoadSettings()
        Watchdog.Start()
    End Sub

    ''' <summary>
    ''' Answers the modal windows a handler opens while it runs: a message box's text is kept and
    ''' the box closed; a program form shown modally goes to OnForm, else it is closed.
    ''' </summary>
    Private Class Modals
        Implements IDisposable
        Public ReadOnly Texts As New List(Of String)
        Public OnForm As Action(Of Form)
        Private ReadOnly t As New Timer With {.Interval = 30}

        Public Sub New()
            AddHandler t.Tick, AddressOf Tick
            t.Start()
        End Sub

        Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If Not (f.Visible AndAlso f.Modal) Then Continue For
                If f.GetType().Name = "MessageBoxForm" Then
                    Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                    f.DialogResult = DialogResult.OK
                ElseIf OnForm IsNot Nothing AndAlso f.GetType().Assembly Is GetType(frmtestvb).Assembly Then
                    Dim a As Action(Of Form) = OnForm
                    OnForm = Nothing
                    Try
                        a(f)
                    Catch ex As Exception
                        Texts.Add(ex.ToString())
                    End Try
                Else
                    Texts.Add(f.GetType().Name)
                    f.Hide()
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            t.Stop()
            t.Dispose()
        End Sub
    End Class

    ' A click on a button of a dialog that has just opened (PerformClick needs a focusable button).
    Private Shared Sub Press(ByVal b As Button)
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, New Object() {EventArgs.Empty})
    End Sub

    ' The Writer as the user opens it: login, the main window, File > Open File.
    Private Shared Function OpenWriter() As frmtestvb
        Using l As New FrmLogin
            Assert.Equal("", l.Login("admin", "admin"))
        End Using
        Dim main As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        main.Show()
        Application.DoEvents()
        Assert.True(main.OpenFIleToolStripMenuItem.Available)
        main.OpenFIleToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Dim w As frmtestvb = Galvevo.My.MyProject.Forms.frmtestvb
        Assert.True(w.Visible)
        Return w
    End Function

    Private Shared Sub CloseWriter()
        Galvevo.My.MyProject.Forms.frmtestvb.Dispose()
        Galvevo.My.MyProject.Forms.Deskinchargeform.Dispose()
    End Sub

    <Fact>
    Public Sub Writer_opens_from_the_main_window_with_the_styles_of_SETUP_INI()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                Dim items As List(Of String) = w.Combo1.Items.Cast(Of Object).Select(Function(o) o.ToString).ToList()
                Assert.Equal(New String() {".bodylaser", "Heading", "Bold", "SubHead", "Shoulder", "Introbox", "Comments"}, items.ToArray())
                Assert.Empty(m.Texts)
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub
    ' Story text typed, a line selected and "Heading" chosen in Combo1: the line becomes a heading box.
    Private Shared Sub PlaceHeading(ByVal w As frmtestvb, ByVal heading As String, ByVal story As String)
        w.Combo1.SelectedIndex = 0
        w.text1.Enabled = True
        w.text1.Text = heading & vbLf & story
        w.text1.Select(0, heading.Length)
        w.Combo1.SelectedIndex = w.Combo1.Items.IndexOf("Heading")
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Heading_box_is_placed_from_the_selection_and_needs_one()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                w.text1.Enabled = True
                w.text1.Text = "no selection here"
                w.text1.Select(0, 0)
                w.Combo1.SelectedIndex = w.Combo1.Items.IndexOf("Heading")
                Application.DoEvents()
                Assert.Contains("Please select some text, to make your preference clear!", m.Texts)
                PlaceHeading(w, "Flood waters recede", "Relief camps close in three districts as the river falls.")
                Assert.True(w.RichHeading.Count = 2, String.Join("|", m.Texts))
                Assert.Equal("Flood waters recede", Trim(Replace(w.RichHeading(1).Text, vbLf, "")))
                Assert.DoesNotContain("Flood waters recede", w.text1.Text)
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Save_asks_the_parameters_then_writes_the_sty_file()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                w.text1.Enabled = True
                w.text1.Text = ""
                w.cmdsave1.PerformClick()
                Assert.Contains("You have to make a story", m.Texts)
                PlaceHeading(w, "Metro line opens", "The first trains ran on the new line this morning.")
                Dim centre As String = ""
                m.OnForm = Sub(dlg)
                               Dim p As frmSaveParam = DirectCast(dlg, frmSaveParam)
                               centre = CStr(p.lstCenters.SelectedItem)
                               p.lstCategory.SelectedItem = "City"
                               p.txtSlug.Text = "writer-test-metro"
                               p.txtKeywords.Text = "metro"
                               p.cmdSave.PerformClick()
                           End Sub
                w.cmdsave1.PerformClick()
                Assert.Equal("Head Office", centre)
                Assert.Equal("City", w.CategoryVal)
                Assert.True(w.KeywordsVal = "metro", String.Join("|", m.Texts))
                Dim f As String = Path.Combine(changepath.pathchnage(changepath.Add_ServerName(Module1.userfolder)), "writer-test-metro.sty")
                Assert.True(File.Exists(f), f)
                Dim sty As String = File.ReadAllText(f)
                Assert.Contains("Metro line opens", sty)
                Assert.Contains("The first trains ran", sty)
                File.Delete(f)
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub Spell_check_on_request_stops_at_unknown_words()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                w.text1.Enabled = True
                w.text1.Text = ""
                w.cmdOnRequest.PerformClick()
                Assert.Contains("There is no story in Editor", m.Texts)
                w.text1.Text = "the flod waters recede"
                Dim word As String = "", suggested As New List(Of String)
                m.OnForm = Sub(dlg)
                               Dim c As frmCheck = DirectCast(dlg, frmCheck)
                               word = w.text1.SelectedText
                               c.txtWord.Text = word
                               suggested.AddRange(c.lstSuggestions.Items.Cast(Of Object).Select(Function(o) o.ToString))
                               c.BeginInvoke(New Action(Sub() Press(c.cmdIgnore)))
                           End Sub
                w.cmdOnRequest.PerformClick()
                Assert.True(word = "flod", word & "|" & String.Join("|", m.Texts))
                Assert.Contains("flood", suggested)
                Assert.Contains("Spell check complete", m.Texts)
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub New_story_clears_and_opens_the_story_box()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                Assert.False(w.text1.Enabled)
                w.text1.Text = "old story"
                m.OnForm = Sub(dlg) dlg.BeginInvoke(New Action(Sub() Press(DirectCast(dlg, frmpathpow).cmdOk)))
                w.cmdNew.PerformClick()
                Assert.Equal("", w.text1.Text)
                Assert.True(w.text1.Enabled)
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub
End Class
