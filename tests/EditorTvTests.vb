' Drives the TV-script editor end to end against a seeded database. Each test opens a script
' through OpenScript, then works the editor's controls, or calls its private handlers through
' reflection. It then checks the form and the rows and files the editor writes. Dialogs runs a
' timer on the UI thread that answers every modal window raised during a PerformClick, so a test
' can click and still read the message texts afterwards. Shared state lives in Module1's globals
' and in the database. OpenScript therefore resets the script's extra versions and open-mark
' first, and each editor it opens is closed through CloseScript in a Finally block.
Imports System.Drawing
Imports System.IO

''' <summary>
''' The TV-script editor on the seeded TV scripts (language code 5, C-1-79xx): opened the way the
''' story grid opens it (Deskinchargeform.showeditor), segments marked, saved, submitted, printed
''' and closed. Message boxes and other modal dialogs are answered by a timer that keeps their text.
''' </summary>
Public Class EditorTvTests

    ''' <summary>
    ''' Runs once, before the class is first used, so every test starts with the settings loaded and
    ''' Watchdog started.
    ''' </summary>
    Shared Sub New()
        Module1.LoadSettings()
        Watchdog.Start()
    End Sub

    Private Shared Function Cell(ByVal sql As String, ByVal ParamArray values() As Object) As String
        Dim t As DataTable = Module1.conn.getqueryresult(sql, values).Tables(0)
        If t.Rows.Count = 0 Then Return Nothing
        Return t.Rows(0)(0).ToString
    End Function

    ''' <summary>
    ''' While it lives, every modal dialog (message box, print dialog) is answered with the given
    ''' button; the texts of the message boxes are kept.
    ''' </summary>
    Private Class Dialogs
        Implements IDisposable
        ''' <summary>
        ''' Filled by the tick handler in the order the dialogs are answered, so tests compare it
        ''' with an ordered array; the list is still readable after Dispose.
        ''' </summary>
        Public ReadOnly Texts As New List(Of String)
        ''' <summary>
        ''' Set once by the constructor: OK by default, No for closing without saving, Cancel for
        ''' the colour dialog.
        ''' </summary>
        Private ReadOnly answer As DialogResult
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, and a modal loop keeps pumping messages,
        ''' so it fires while a PerformClick is blocked inside ShowDialog or a message box; 50 ms
        ''' keeps each wait short.
        ''' </summary>
        Private WithEvents t As New Timer With {.Interval = 50}

        ' A Mono file dialog (the editor's ofd / sfd) gets FileName and Open/Save once it has stood
        ' 1.5 s (Mono's thumbnail thread deadlocks an earlier answer).
        Public FileDialog As FileDialog
        ''' <summary>
        ''' The path given to FileDialog; read only when FileDialog is set.
        ''' </summary>
        Public FileName As String
        ' A form of the program shown modally (the English spell check's frmspellnew) goes here.
        Public OnForm As Action(Of Form)
        ''' <summary>
        ''' Starts at Date.MinValue and is handed to DialogStood on each tick that meets a modal
        ''' form while FileDialog is set.
        ''' </summary>
        Private dialogSeen As Date = Date.MinValue

        ''' <summary>
        ''' The timer starts here, so a Dialogs must exist before the click that raises the dialog,
        ''' as every Using block below arranges.
        ''' </summary>
        Public Sub New(Optional ByVal answer As DialogResult = DialogResult.OK)
            Me.answer = answer
            t.Start()
        End Sub

        Private Sub t_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles t.Tick
            ' OpenForms is copied to a list first, because answering a form ends its modal loop
            ' and can change the collection mid-loop. The branches are tried in order: while
            ' FileDialog is set, any modal form that is not a message box goes to the file branch,
            ' so OnForm is never reached for it. Message boxes, modal forms from other assemblies,
            ' and modal forms with no handler set fall through to the last branch.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If f.Modal And FileDialog IsNot Nothing And Not f.GetType.Name.Contains("MessageBox") Then
                    If DialogStood(dialogSeen) Then AnswerFile(FileDialog, FileName)
                ElseIf f.Modal And OnForm IsNot Nothing And f.GetType.Assembly Is GetType(editortv).Assembly Then
                    OnForm(f)
                ElseIf f.Modal Then
                    Texts.Add(MessageText(f))
                    ' Setting DialogResult on a modal form closes it and makes ShowDialog return
                    ' that value, so the editor's code sees the answer as if the button had been
                    ' pressed.
                    f.DialogResult = answer
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping the timer ends the answering; Texts keeps everything gathered up to here.
            t.Stop()
        End Sub
    End Class

    ' Logs in as admin and opens the TV script from the Story Assigner tab as the story grid does
    ' (back to its seeded version first); the editor loads it on its first Timer2 tick.
    Private Shared Function OpenScript(ByVal code As String, Optional ByVal reset As Boolean = True, Optional ByVal user As String = "admin", Optional ByVal basket As String = "Str_Ass") As editortv
        Login(user)
        ' Deleting every version above 1 brings the script back to its seeded row; reset False
        ' keeps a version saved by an earlier step, as the reopen after saving needs.
        If reset Then
            Module1.conn.getqueryresult("delete from storyinfo where storycode=@p0 and version>1", code)
        End If
        ' An employeework row marks a script as held by someone; clearing it means no test starts
        ' with the script held by an earlier run.
        Module1.conn.getqueryresult("delete from employeework where storycode=@p0", code)
        ' cavarcode names the basket the open acts from: Str_Ass by default, My_Bas for the
        ' reporter test.
        Module1.cavarcode = basket
        Module1.storycode = code
        Module1.savecheck = False
        ' Cleared so the NotNull check below proves this call created an editor, not that an old
        ' one was left in the global.
        Module1.edittv = Nothing
        Galvevo.My.MyProject.Forms.Deskinchargeform.showeditor(code)
        Dim ed As editortv = Module1.edittv
        Assert.NotNull(ed)
        ' DoEvents lets Timer2's tick run. The wait ends once Timer2 is disabled or after 10 s,
        ' and the editor is returned either way, so a load that never finishes shows up in the
        ' test's own assertions.
        Dim until As Date = Now.AddSeconds(10)
        Do While ed.Timer2.Enabled And Now < until
            Application.DoEvents()
        Loop
        Return ed
    End Function

    ' Closes the editor, answering No to the save prompt.
    Private Shared Function CloseScript(ByVal ed As editortv) As List(Of String)
        ' No answers the save prompt so nothing is written on close; any other message raised
        ' while closing is also answered No and its text kept.
        Using d As New Dialogs(DialogResult.No)
            ed.Close()
            ' The editor's container is closed too, so the next OpenScript goes through a new
            ' MDIEDITOR from My.Forms.
            Galvevo.My.MyProject.Forms.MDIEDITOR.Close()
            ' Returning inside the Using still runs Dispose first; the returned list keeps the
            ' texts, which callers compare with the save prompt.
            Return d.Texts
        End Using
    End Function

    ''' <summary>
    ''' Calls a private instance handler by name, with the editor as sender, for events a test
    ''' cannot raise through a public control. GetMethod returns Nothing for a name that does not
    ''' match exactly, and the call then fails with a NullReferenceException.
    ''' </summary>
    Private Shared Sub Invoke(ByVal ed As editortv, ByVal name As String, ByVal e As EventArgs)
        GetType(editortv).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ed, New Object() {ed, e})
    End Sub

    <Fact>
    Public Sub A_TV_script_opens_in_the_TV_editor_with_its_segments_and_durations()
        Dim ed As editortv = OpenScript("C-1-7912")
        Try
            Assert.Equal("Editor-C-1-7912", ed.Text)
            Assert.Equal("Flood relief reaches villages", ed.txttopheading.Text)
            Assert.StartsWith("FLOOD RELIEF REACHES VILLAGES", ed.txtstory.Text)
            ' Select(0, 29) covers exactly the upper-case heading line: FLOOD 5 + space + RELIEF 6
            ' + space + REACHES 7 + space + VILLAGES 8 = 29. The seed marks it red, the CG colour
            ' in the legend.
            ed.txtstory.Select(0, 29)
            Assert.Equal(Color.Red.ToArgb, ed.txtstory.SelectionColor.ToArgb)
            ' Ten characters from The district lie inside a voice-over passage, drawn in dark
            ' blue.
            ed.txtstory.Select(ed.txtstory.Text.IndexOf("The district"), 10)
            Assert.Equal(Color.DarkBlue.ToArgb, ed.txtstory.SelectionColor.ToArgb)
            ' Both duration labels are compared whole, braces included, so any change to their
            ' text format shows here.
            Assert.Equal("Voice Over: 00:05 }", ed.lblhdduration.Text)
            Assert.Equal("Story: 00:06", ed.lblstduration.Text)
            Assert.Equal(New String() {"Heading", "Sub Heading", "Intro", "Comment", "CG", "VoiceHover"}, ed.ToolStripComboBox2.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray)
        Finally
            CloseScript(ed)
        End Try
        ' A script with three crosser blocks opens, the first as its intro.
        Dim crossers As String = String.Concat(Enumerable.Repeat("%Crosser1<VBCRLF>\Template{Crosser}\Matter{Boats reach twelve villages}EndOfMatter<VBCRLF>", 3))
        ' The blocks go in just before %Bodytext, and the replacement ends with %Bodytext again,
        ' so the marker survives. The update has no version filter, so it changes the seeded row;
        ' the Finally block removes exactly the same string.
        Module1.conn.getqueryresult("update storyinfo set styfile=replace(styfile,'%Bodytext',@p0) where storycode='C-1-7912'", crossers & "%Bodytext")
        ed = OpenScript("C-1-7912")
        Try
            Assert.StartsWith("FLOOD RELIEF REACHES VILLAGES", ed.txtstory.Text)
            Assert.Equal("Boats reach twelve villages", ed.SplitContainer2.Panel2.Controls("txtIntro").Text)
        Finally
            CloseScript(ed)
            Module1.conn.getqueryresult("update storyinfo set styfile=replace(styfile,@p0,'') where storycode='C-1-7912'", crossers)
        End Try
        ' A plain script's stored double quotes open as double quotes.
        Module1.conn.getqueryresult("update storyinfo set story=replace(story,'first trial','<DBL-QTS>first trial<DBL-QTS>') where storycode='C-1-7911'")
        ' The update just above wraps first trial in <DBL-QTS> markers inside the seeded story
        ' column. The open must show them as real double quotes, and the Finally block strips the
        ' markers again.
        ed = OpenScript("C-1-7911")
        Try
            Assert.Contains("""first trial""", ed.txtstory.Text)
        Finally
            CloseScript(ed)
            Module1.conn.getqueryresult("update storyinfo set story=replace(story,'<DBL-QTS>','') where storycode='C-1-7911'")
        End Try
    End Sub

    <Fact>
    Public Sub The_reporter_opens_her_assigned_script_from_My_Basket_and_closing_releases_it()
        ' reset True clears any earlier version 2, so the rows checked below can only come from
        ' this open as the My_Bas user.
        Dim ed As editortv = OpenScript("C-1-7912", True, "priya", "My_Bas")
        Try
            ' Another author's script: a new version is hers, and the script is marked as open.
            Assert.Equal("E002", Cell("select author from storyinfo where storycode='C-1-7912' and version=2"))
            Assert.Equal("E002", Cell("select empcode from employeework where storycode='C-1-7912'"))
            Assert.Equal("{ Duration Plan: 02:00", ed.lbl_plandur.Text)
            Assert.Equal("Flood relief reaches villages", ed.txttopheading.Text)
            Assert.False(ed.txtstory.ReadOnly)
        Finally
            ' Closing must ask to save exactly once; the No answer still releases the script,
            ' which the employeework check after the block confirms.
            Assert.Equal(New String() {"Do you want to save file?"}, CloseScript(ed).ToArray)
        End Try
        Assert.Null(Cell("select empcode from employeework where storycode='C-1-7912'"))
        ' The version 2 written when the script was opened is removed so later tests see the
        ' seeded row.
        Module1.conn.getqueryresult("delete from storyinfo where storycode='C-1-7912' and version>1")
    End Sub

    <Fact>
    Public Sub A_print_story_still_opens_in_the_story_editor()
        ' A story code outside the TV scripts goes to the plain story editor: Module1.edit
        ' receives an editor and edittv stays Nothing.
        Login()
        Module1.edittv = Nothing
        Using New Dialogs(DialogResult.No)
            Galvevo.My.MyProject.Forms.Deskinchargeform.showeditor("C-1-3501")
            Assert.Null(Module1.edittv)
            Assert.IsType(Of editor)(Module1.edit)
            ' savecheck is set True before MDIEDITOR closes; any prompt that still appears is
            ' answered No by the surrounding Dialogs.
            Module1.savecheck = True
            Galvevo.My.MyProject.Forms.MDIEDITOR.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Segments_marked_from_the_style_box_and_the_menu_are_saved_and_open_again()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            Assert.Equal("Metro trial run on the east line", ed.txttopheading.Text)
            ' Select(0, 9) is The metro. Assigning Text on the style box marks the selection. It
            ' is selected again before reading the colour, so the check does not depend on where
            ' marking leaves the caret.
            ed.txtstory.Select(0, 9)
            ed.ToolStripComboBox2.Text = "CG"
            ed.txtstory.Select(0, 9)
            Assert.Equal(Color.Red.ToArgb, ed.txtstory.SelectionColor.ToArgb)
            ' Video on the last line, to the end of the script.
            ed.txtstory.Select(ed.txtstory.Text.IndexOf("Passenger"), ed.txtstory.TextLength - ed.txtstory.Text.IndexOf("Passenger"))
            ed.InsertVideoToolStripMenuItem.PerformClick()
            Assert.Equal(Color.Olive.ToArgb, ed.txtstory.SelectionColor.ToArgb)
            ' An empty Texts shows the save raised no message; with OK as the answer, a prompt
            ' would otherwise pass unnoticed.
            Using d As New Dialogs()
                ed.cmdsave.PerformClick()
                Assert.Empty(d.Texts)
            End Using
            ' The save writes version 2 as TempSave with language code 5. Its styfile must hold a
            ' CGPos entry beginning with 1 and no empty MEPos tag, and durationcount must gain a
            ' row.
            Assert.Equal("TempSave", Cell("select status from storyinfo where storycode='C-1-7911' and version=2"))
            Assert.Equal("5", Cell("select languagecode from storyinfo where storycode='C-1-7911' and version=2"))
            Dim sty As String = Cell("select styfile from storyinfo where storycode='C-1-7911' and version=2")
            Assert.Contains("\CGPos{1,", sty)
            Assert.DoesNotContain("\MEPos{}", sty)
            Assert.StartsWith("Story: ", ed.lblstduration.Text)
            Assert.NotNull(Cell("select storyduration from durationcount where storycode='C-1-7911'"))
        Finally
            CloseScript(ed)
        End Try
        ' reset False keeps the version 2 just saved, so this open reads the marks back from it.
        Dim again As editortv = OpenScript("C-1-7911", False)
        Try
            Assert.Equal("Metro trial run on the east line", again.txttopheading.Text)
            Assert.StartsWith("The metro", again.txtstory.Text)
            again.txtstory.Select(0, 5)
            Assert.Equal(Color.Red.ToArgb, again.txtstory.SelectionColor.ToArgb)
            again.txtstory.Select(again.txtstory.Text.IndexOf("Passenger") + 1, 5)
            Assert.Equal(Color.Olive.ToArgb, again.txtstory.SelectionColor.ToArgb)
        Finally
            CloseScript(again)
        End Try
    End Sub

    <Fact>
    Public Sub A_whole_first_line_as_voice_over_and_the_last_line_as_CG_are_saved()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            Using d As New Dialogs()
                ' The length is the index of the first line feed, so the whole first line is
                ' selected without its break.
                ed.txtstory.Select(0, ed.txtstory.Text.IndexOf(vbLf))
                ed.ToolStripComboBox2.Text = "VoiceHover"
                ' The last line, selected from the line break before it to the end.
                ed.txtstory.Select(ed.txtstory.Text.LastIndexOf(vbLf), ed.txtstory.TextLength - ed.txtstory.Text.LastIndexOf(vbLf))
                ' The last-line selection starts on the line feed before that line. After Insert
                ' CG and the save, the script must still end with that line between two line
                ' feeds. The styfile must carry a VOPos entry beginning with 1 and no empty CGPos
                ' tag.
                ed.InsertCGToolStripMenuItem.PerformClick()
                ed.cmdsave.PerformClick()
                Assert.Empty(d.Texts)
            End Using
            Assert.EndsWith(vbLf & "Passenger service is to start next month." & vbLf, ed.txtstory.Text)
            Dim sty As String = Cell("select styfile from storyinfo where storycode='C-1-7911' and version=2")
            Assert.Contains("\VOPos{1,", sty)
            Assert.DoesNotContain("\CGPos{}", sty)
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub VoiceHover_picked_again_after_a_click_in_the_script_marks_the_next_line()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ' VoiceHover is picked three times. Setting SelectedItem to the item it already holds
            ' leaves SelectedIndex unchanged, so the later picks check that the editor still marks
            ' the new selection, first after a mouse drag and then after a keyboard selection.
            ed.txtstory.Select(0, 10)
            ed.ToolStripComboBox2.SelectedItem = "VoiceHover"
            Dim last As Integer = ed.txtstory.Text.LastIndexOf("Passenger")
            DragSelect(ed.txtstory, last, 9)
            ed.ToolStripComboBox2.SelectedItem = "VoiceHover"
            ed.txtstory.Select(ed.txtstory.Text.LastIndexOf("Passenger"), 9)
            Assert.Equal(Color.DarkBlue.ToArgb, ed.txtstory.SelectionColor.ToArgb)
            ' Picked again for a run selected with the keys (no click), it marks too.
            ed.txtstory.Select(ed.txtstory.Text.IndexOf("first trial"), 11)
            ed.ToolStripComboBox2.SelectedItem = "VoiceHover"
            ed.txtstory.Select(ed.txtstory.Text.IndexOf("first trial"), 11)
            Assert.Equal(Color.DarkBlue.ToArgb, ed.txtstory.SelectionColor.ToArgb)
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub Update_and_delete_CG_and_delete_video_change_the_marks()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ' Select(4, 5) is metro: Update CG turns it red, Delete returns it to black, and
            ' Insert then Delete Video also ends in black.
            ed.txtstory.Select(4, 5)
            ed.UpdateCGToolStripMenuItem.PerformClick()
            ed.txtstory.Select(4, 5)
            Assert.Equal(Color.Red.ToArgb, ed.txtstory.SelectionColor.ToArgb)
            ed.DeleteToolStripMenuItem.PerformClick()
            ed.txtstory.Select(4, 5)
            Assert.Equal(Color.Black.ToArgb, ed.txtstory.SelectionColor.ToArgb)
            ed.InsertVideoToolStripMenuItem.PerformClick()
            ed.DeleteVideoToolStripMenuItem.PerformClick()
            ed.txtstory.Select(4, 5)
            Assert.Equal(Color.Black.ToArgb, ed.txtstory.SelectionColor.ToArgb)
            ' Nothing selected: the menu items and the style box refuse.
            ed.txtstory.Select(0, 0)
            Using d As New Dialogs()
                ed.InsertCGToolStripMenuItem.PerformClick()
                ed.InsertVideoToolStripMenuItem.PerformClick()
                ed.ToolStripComboBox2.Text = "VoiceHover"
                ' Each of the three refused actions adds its own copy of the message, in the order
                ' they were tried.
                Assert.Equal(New String() {"Please select some text", "Please select some text", "Please select some text"}, d.Texts.ToArray)
            End Using
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub The_colour_legend_shows_the_segment_colours()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ' The legend opens as a separate form; Last takes the newest, in case an earlier test
            ' left one open.
            ed.ColorLegendToolStripMenuItem.PerformClick()
            Dim f As frmColorlegend = Application.OpenForms.OfType(Of frmColorlegend).Last
            Assert.Equal(New String() {"CG", "Voice Over", "Comment", "Video"}, f.pnllegend.Controls.Cast(Of Control).Select(Function(c) c.Text).ToArray)
            ' The first legend entry, CG, is drawn in red, the colour the other tests check for CG
            ' marks.
            Assert.Equal(Color.Red.ToArgb, f.pnllegend.Controls(0).ForeColor.ToArgb)
            f.Close()
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub Selected_text_moves_into_a_sub_heading_box_once()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ' The metro moves into a new box named txtsubheading in Panel2, with a label named
            ' Lbl_Sub Heading in Panel1. The script is left starting with the space before ran.
            ed.txtstory.Select(0, 9)
            Using d As New Dialogs()
                ed.ToolStripComboBox2.SelectedIndex = ed.ToolStripComboBox2.Items.IndexOf("Sub Heading")
                Assert.Empty(d.Texts)
            End Using
            Dim box As Control = ed.SplitContainer2.Panel2.Controls("txtsubheading")
            Assert.Equal("The metro", box.Text)
            Assert.StartsWith(" ran its first trial", ed.txtstory.Text)
            Assert.NotNull(ed.SplitContainer2.Panel1.Controls("Lbl_Sub Heading"))
            ed.txtstory.Select(0, 4)
            Using d As New Dialogs()
                ' Clearing the text first makes the next SelectedIndex a real change, so the
                ' handler runs and refuses the style already added.
                ed.ToolStripComboBox2.Text = ""
                ed.ToolStripComboBox2.SelectedIndex = ed.ToolStripComboBox2.Items.IndexOf("Sub Heading")
                Assert.Equal("You have alredy added this style", d.Texts(0))
            End Using
            Assert.Equal("The metro", box.Text)
            ' With five boxes, removing the fourth moves the fifth and its label into its place.
            ed.ToolStripComboBox2.Items.AddRange(New Object() {"Place", "Time"})
            Using d As New Dialogs()
                ' Place and Time are added to the style box just above. Each pass selects three
                ' characters from index 1, calls txtstory_Click as a mouse click would, and picks
                ' the style. The new box is named after the style, and its label is Lbl_ plus the
                ' style.
                For Each style As String In {"Intro", "Place", "Time"}
                    ed.txtstory.Select(1, 3)
                    Invoke(ed, "txtstory_Click", EventArgs.Empty)
                    ed.ToolStripComboBox2.SelectedIndex = ed.ToolStripComboBox2.Items.IndexOf(style)
                Next
                Assert.Empty(d.Texts)
            End Using
            Dim place As Control = ed.SplitContainer2.Panel2.Controls("Place")
            Dim placeLabel As Control = ed.SplitContainer2.Panel1.Controls("Lbl_Place")
            Dim time As Control = ed.SplitContainer2.Panel2.Controls("Time")
            Dim timeLabel As Control = ed.SplitContainer2.Panel1.Controls("Lbl_Time")
            ' Place's box and label tops are kept, to compare with where Time's box and label end
            ' up.
            Dim tops As Integer() = {place.Top, placeLabel.Top}
            Using d As New Dialogs()
                ' The sender's Tag carries the label name and the box name joined by ~, here
                ' Lbl_Place~Place, so a new menu item with that Tag is enough to remove the pair.
                GetType(editortv).GetMethod("removets_click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ed, New Object() {New ToolStripMenuItem With {.Tag = "Lbl_Place~Place"}, EventArgs.Empty})
                Assert.Empty(d.Texts)
            End Using
            Assert.Null(ed.SplitContainer2.Panel2.Controls("Place"))
            Assert.Equal(tops, {time.Top, timeLabel.Top})
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub Saving_checks_the_story_the_heading_and_the_banned_words()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            Using d As New Dialogs()
                ' Three saves, each meant to fail for one cause: the heading cleared, then a
                ' banned word appended, then the story emptied. The heading is put back in
                ' between, so each refusal has one cause, and sf and cmdsave both run the checks.
                Dim heading As String = ed.txttopheading.Text
                ed.txttopheading.Text = ""
                ed.sf.PerformClick()
                ed.txttopheading.Text = heading
                ed.txtstory.AppendText(" A gruesome accident.")
                ed.sf.PerformClick()
                ed.txtstory.Text = ""
                ed.cmdsave.PerformClick()
                Assert.Equal(New String() {"Plaeas make heading to save story", "The word gruesome is a banned word.Please remove it.", "Please make story"}, d.Texts.ToArray)
            End Using
            ' No refused save may write a row, so the highest version stays 1.
            Assert.Equal("1", Cell("select max(version) from storyinfo where storycode='C-1-7911'"))
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub The_word_count_is_shown_and_saved_with_the_script()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ' one two, a line feed, then three: the line feed separates words like a space, giving
            ' 3.
            ed.txtstory.Text = "one two" & vbLf & "three"
            Assert.EndsWith("/3} ", ed.wordtool.Text)
            Using d As New Dialogs()
                ed.cmdsave.PerformClick()
                Assert.Empty(d.Texts)
            End Using
            Assert.Equal("3", Cell("select wordcount from wordcount where storycode='C-1-7911'"))
            ' A voice-over passage is left out of the story's count, its last letter too.
            ed.txtstory.Text = "one two three four"
            ' Characters 8 to 12 are three. Colouring them dark blue, the voice-over colour, takes
            ' them out of the count, so four words minus one gives 3.
            ed.txtstory.Select(8, 5)
            ed.txtstory.SelectionColor = Color.DarkBlue
            Using d As New Dialogs()
                ed.cmdsave.PerformClick()
                Assert.Empty(d.Texts)
            End Using
            Assert.Equal("3", Cell("select wordcount from wordcount where storycode='C-1-7911'"))
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub Submitting_saves_and_hands_the_script_to_the_submit_window()
        Dim ed As editortv = OpenScript("C-1-7911")
        Dim s As Submittv = Galvevo.My.MyProject.Forms.Submittv
        Try
            Using d As New Dialogs()
                ' The submit click saves first, then fills the My.Forms Submittv instance, the
                ' same one held in s.
                ed.cmdsubmit.PerformClick()
                Assert.Empty(d.Texts)
            End Using
            Assert.Equal("C-1-7911", s.txthedden.Text)
            Assert.Equal("Metro trial run on the east line" & vbCrLf & ed.txtstory.Text, CStr(s.Chlocalsave.Tag))
            Assert.Equal("Metro trial run on the east line", Module1.txtheading)
            ' SubmitStory writes a newer version with status Submit, while version 2 from the save
            ' stays TempSave; order by version desc limit 1 picks that newest row.
            Assert.True(s.SubmitStory())
            Assert.Equal("Submit", Cell("select status from storyinfo where storycode='C-1-7911' order by version desc limit 1"))
            Assert.Equal("TempSave", Cell("select status from storyinfo where storycode='C-1-7911' and version=2"))
        Finally
            s.Close()
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub Print_prints_the_headings_and_the_script()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ' Printed gets the start time and the appended line. The expected text runs the
            ' heading and the script's lines together, separated by spaces.
            ed.txtstory.AppendText(vbLf & "सोमवार से")
            Dim since As Date = Now
            Using d As New Dialogs()
                ed.ToolStripPrint.PerformClick()
                ' The print dialog is modal and not a message box, and no file dialog or OnForm is
                ' set, so it is answered OK; MessageText gives Print for it.
                Assert.Equal(New String() {"Print"}, d.Texts.ToArray)
            End Using
            Dim text As String = Printed(since, "सोमवार से")
            Assert.Contains("Print By Anil Mehta Heading Metro trial run on the east line", text)
            Assert.Contains("Story The metro ran its first trial on the east line on Tuesday. Passenger service is to start next month. सोमवार से", text)
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub Agency_print_prints_the_roman_pane()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ' The Roman pane is opened before its text is set. The sentence is long enough to
            ' reach the page edge, and the assertion wants it whole in the printed text.
            ed.ToolStripbtnRoman.PerformClick()
            ed.txtRomanStory.Text = "The Roman copy of the metro script for the agency desk, long enough to reach the right edge of the page."
            Dim since As Date = Now
            Using d As New Dialogs()
                ed.PrintToolStripMenuItem.PerformClick()
                Assert.Equal(New String() {"Print"}, d.Texts.ToArray)
            End Using
            Dim text As String = Printed(since, "right edge of the page.")
            Assert.Contains("Print By:- Anil Mehta", text)
            Assert.Contains("Story The Roman copy of the metro script for the agency desk, long enough to reach the right edge of the page.", text)
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub Format_edit_and_keyboard_actions_work_on_the_script()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ' Bold toggles on the selection (made with the mouse) and Italic keeps it; with nothing
            ' selected Bold toggles the heading.
            DragSelect(ed.txtstory, 4, 5)
            ' Bold then Italic on the dragged selection must give both styles, and a second Bold
            ' must take bold away again.
            ed.Bold.PerformClick()
            ed.Itelic.PerformClick()
            ed.txtstory.Select(4, 5)
            Assert.True(ed.txtstory.SelectionFont.Bold And ed.txtstory.SelectionFont.Italic)
            ed.Bold.PerformClick()
            Assert.False(ed.txtstory.SelectionFont.Bold)
            ' A colour picked and then cancelled leaves the selection's colour.
            Dim before As Color = ed.txtstory.SelectionColor
            ' cd's colour is preset to red, and the Cancel answer must leave the selection's
            ' earlier colour in place.
            ed.cd.Color = Color.Red
            Using d As New Dialogs(DialogResult.Cancel)
                ed.ToolStripButton5.PerformClick()
            End Using
            ed.txtstory.Select(4, 5)
            Assert.Equal(before.ToArgb, ed.txtstory.SelectionColor.ToArgb)
            ' Italic alone (no bold, no colour) is kept when the script is saved.
            ed.txtstory.Text = "The metro runs on the east line today."
            ' After the text is replaced, metro at 4 to 8 is made italic only; the saved styfile
            ' must not contain an empty ItalicPos tag.
            ed.txtstory.Select(4, 5)
            ed.Itelic.PerformClick()
            Using d As New Dialogs()
                ed.cmdsave.PerformClick()
            End Using
            Assert.DoesNotContain("\ItalicPos{}", Cell("select styfile from storyinfo where storycode='C-1-7911' and version=2"))
            ' With nothing selected, Bold acts on the heading box instead of the script.
            ed.txtstory.Select(0, 0)
            Dim headbold As Boolean = ed.txttopheading.Font.Bold
            ed.Bold.PerformClick()
            Assert.NotEqual(headbold, ed.txttopheading.Font.Bold)
            ' Edit menu: date and time at the caret, Replace opens the find/replace window on this script.
            ed.txtstory.Select(0, 0)
            ed.DateTimeToolStripMenuItem.PerformClick()
            ' The caret is at 0, so the inserted date and time must show the year within the first
            ' 20 characters.
            Assert.Contains(Today.Year.ToString, ed.txtstory.Text.Substring(0, 20))
            ' edittv is cleared so the check below proves that Replace set it back to this editor;
            ' R is the Tag frmReplace gets from this editor.
            Module1.edittv = Nothing
            ed.ReplaceToolStripMenuItem.PerformClick()
            Assert.Same(ed, Module1.edittv)
            Assert.Equal("R", Galvevo.My.MyProject.Forms.frmReplace.Tag)
            Galvevo.My.MyProject.Forms.frmReplace.Close()
            ed.SelectAllToolStripMenuItem.PerformClick()
            ' The range lets the selection be one character longer than TextLength.
            Assert.InRange(ed.txtstory.SelectionLength, ed.txtstory.TextLength, ed.txtstory.TextLength + 1)
            ' Ctrl+T switches the keyboard between Roman and Remington.
            ed.ToolStripComboBox1.Text = "Roman"
            ' The key handler is called directly with Ctrl+T, with Roman set beforehand.
            Invoke(ed, "editor_KeyDown", New KeyEventArgs(Keys.Control Or Keys.T))
            Assert.Equal("Remington", ed.ToolStripComboBox1.Text)
            ' English and Hindi: one of them stays checked.
            ed.EnglishToolStripMenuItem.Checked = True
            Assert.False(ed.HindiToolStripMenuItem.Checked)
            ed.EnglishToolStripMenuItem.Checked = False
            Assert.True(ed.HindiToolStripMenuItem.Checked)
            ' English picked after Hindi Unicode stays checked.
            ed.HindiUniToolStripMenuItem.Checked = True
            ed.EnglishToolStripMenuItem.Checked = True
            Assert.Equal({False, True, False}, {ed.HindiToolStripMenuItem.Checked, ed.EnglishToolStripMenuItem.Checked, ed.HindiUniToolStripMenuItem.Checked})
            ' The Roman pane (no English version of this script) and the status bar.
            ed.ToolStripbtnRoman.PerformClick()
            ' Each click on ToolStripbtnRoman flips Panel1Collapsed, so two clicks bring the pane
            ' back to collapsed.
            Assert.False(ed.splitStoryBothLang.Panel1Collapsed)
            ed.ToolStripbtnRoman.PerformClick()
            Assert.True(ed.splitStoryBothLang.Panel1Collapsed)
            ' lblexit_Click hides the status bar, and its menu item must be unchecked after that.
            Invoke(ed, "lblexit_Click", EventArgs.Empty)
            Assert.False(ed.StatusBarToolStripMenuItem1.Checked)
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub The_Phonatic_keyboard_types_Hindi_where_the_script_is_in_Hindi_Unicode()
        ' The TV script's language font, as the story grid sets it.
        Module1.Sel_story_font = Module1.englishfont
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ' Phonatic is chosen before Hindi Unicode is checked. The first run, Undo, must come
            ' through in Latin letters; only after HindiUni is checked do the same kinds of keys
            ' give Devanagari.
            ed.ToolStripComboBox1.SelectedItem = "Phonatic"
            ed.txtstory.Select(ed.txtstory.TextLength, 0)
            TypeKeys(ed.txtstory, " Undo")
            ed.HindiUniToolStripMenuItem.PerformClick()
            ' Clicking HindiUni leaves that item as the only one checked of the three.
            Assert.Equal({False, False, True}, {ed.HindiToolStripMenuItem.Checked, ed.EnglishToolStripMenuItem.Checked, ed.HindiUniToolStripMenuItem.Checked})
            ' Shift gives the aspirate or long vowel, a vowel after a consonant its matra, / the virama.
            TypeKeys(ed.txtstory, " BArat kI p/rgti")
            Assert.EndsWith(" Undo भारत की प्रगति", ed.txtstory.Text)
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub The_font_dialog_sets_the_font_of_the_script_that_had_the_focus()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ' The script box gets the focus first, because the dialog's font goes to the script
            ' that had it.
            ed.txtstory.Focus()
            ed.txtstory.Select(0, 0)
            ' The dialog's font is preset to size 20, and the OK answer accepts it.
            ed.Fnd.Font = New Font(ed.txtstory.Font.Name, 20)
            Using d As New Dialogs()
                ed.FontToolStripMenuItem1.PerformClick()
            End Using
            Assert.Equal(20.0!, ed.txtstory.Font.Size)
            ' A new choice in the dialog's next use frees the dialog's font; the script's stays drawable.
            GetType(FontDialog).GetMethod("UpdateExamplePanel", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(ed.Fnd, Nothing)
            Assert.True(ed.txtstory.CreateGraphics().MeasureString("x", ed.txtstory.Font).Width > 0)
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub Typing_after_a_save_makes_closing_ask_to_save_again()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            Using d As New Dialogs()
                ed.cmdsave.PerformClick()
            End Using
            ' A key press after the save marks the script as changed again, so the close must ask
            ' to save once more.
            Invoke(ed, "txtstory_KeyPress", New KeyPressEventArgs("."c))
        Finally
            Assert.Equal(New String() {"Do you want to save file?"}, CloseScript(ed).ToArray)
        End Try
    End Sub

    <Fact>
    Public Sub The_backup_timer_writes_a_numbered_copy()
        Dim ed As editortv = OpenScript("C-1-7911")
        ' Before 04:00 the backup folder carries the previous day's ddMMyy name, so at 03:59 it is
        ' yesterday's and at 04:00 today's. E001 is the employee folder used for the default
        ' login.
        Dim day As String = If(Now.Hour < 4, Today.AddDays(-1), Today).ToString("ddMMyy")
        Dim folder As String = Path.Combine(Application.StartupPath, "stybackup", day, "E001")
        Try
            ' Old copies are removed so the numbering restarts: two ticks must give ~01 and ~02,
            ' and ~01 must hold the script text.
            If Directory.Exists(folder) Then
                For Each f As String In Directory.GetFiles(folder, "C-1-7911~*")
                    File.Delete(f)
                Next
            End If
            Invoke(ed, "Timer1_Tick", EventArgs.Empty)
            Invoke(ed, "Timer1_Tick", EventArgs.Empty)
            Assert.True(File.Exists(Path.Combine(folder, "C-1-7911~02.rtf")))
            Assert.Contains("Passenger service", File.ReadAllText(Path.Combine(folder, "C-1-7911~01.rtf")))
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub English_spell_check_walks_the_script_and_changes_the_word()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ed.txtstory.Text = "The metro ran its frist trial on Tuesday."
            Dim asked As New List(Of String)
            ' OnForm receives the spell form each time it is shown modally. It records the word
            ' asked about, types first, and presses Change.
            Using d As New Dialogs() With {.OnForm = Sub(f As Form)
                                                          Dim s As frmspellnew = DirectCast(f, frmspellnew)
                                                          asked.Add(s.txtword.Text)
                                                          s.txtChangeTo.Text = "first"
                                                          s.btnchange.PerformClick()
                                                      End Sub}
                ed.TSspellCheck.PerformClick()
                Assert.Empty(d.Texts)
            End Using
            Assert.Equal(New String() {"frist"}, asked.ToArray)
            ' After the check the script holds the corrected word and is enabled again.
            Assert.Equal("The metro ran its first trial on Tuesday.", ed.txtstory.Text)
            Assert.True(ed.txtstory.Enabled)
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub English_spell_check_ignore_all_skips_the_word_and_stops_at_the_next()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ' frist appears twice. Ignore All on the first must skip the second, so only frist and
            ' mayr are asked about.
            ed.txtstory.Text = "The frist trial and the frist run went well for the mayr today."
            Dim asked As New List(Of String)
            Using d As New Dialogs() With {.OnForm = Sub(f As Form)
                                                          Dim s As frmspellnew = DirectCast(f, frmspellnew)
                                                          asked.Add(s.txtword.Text)
                                                          s.btnIgnoreAll.PerformClick()
                                                      End Sub}
                ed.TSspellCheck.PerformClick()
                Assert.Empty(d.Texts)
            End Using
            Assert.Equal(New String() {"frist", "mayr"}, asked.ToArray)
            Assert.True(ed.txtstory.Enabled)
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub Hindi_spell_check_stops_on_the_scripts_unknown_word_and_keeps_its_marks()
        ' The dictionary's earlier contents are kept so Finally can write them back, or delete the
        ' file if there was none.
        Dim dict As String = Path.Combine(Application.StartupPath, "dicthindi1.txt")
        Dim had As Boolean = File.Exists(dict)
        Dim old As String = If(had, File.ReadAllText(dict), "")
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ' Every word of the test line except Sundy is in the dictionary, one per line, with
            ' line breaks before and after.
            File.WriteAllText(dict, vbCrLf & String.Join(vbCrLf, {"Trains", "run", "on", "Sunday", "from", "now"}) & vbCrLf)
            ed.HindiToolStripMenuItem.Checked = True
            ed.txtstory.Text = "Trains run on Sundy from now"
            ' Trains is marked CG through the style box, which is cleared first so the CG pick
            ' counts as a change.
            ed.txtstory.Select(0, 6)
            ed.ToolStripComboBox2.Text = ""
            ed.ToolStripComboBox2.Text = "CG"
            ' The story editor's global is not what the check reads.
            Module1.edit = Nothing
            ed.TSspellCheck.PerformClick()
            Dim s As frmspellcheck = Galvevo.My.MyProject.Forms.frmspellcheck
            Assert.Equal("Sundy", s.TxtWordto.Text)
            Assert.Equal("Sundy", ed.txtstory.SelectedText)
            Assert.StartsWith("Sunday", s.listsuggestion.Text)
            s.Btn_change.PerformClick()
            ' The expected text has a line feed after Trains that the text set above lacks; it
            ' comes from the CG marking. Change must keep that break and replace only Sundy.
            Assert.Equal("Trains" & vbLf & " run on Sunday from now", ed.txtstory.Text)
            s.Btn_cls.PerformClick()
            ed.txtstory.Select(0, 6)
            ' After the spell window closes, Trains is still red, so the check kept the CG mark.
            Assert.Equal(Color.Red.ToArgb, ed.txtstory.SelectionColor.ToArgb)
        Finally
            If had Then File.WriteAllText(dict, old) Else File.Delete(dict)
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub Backup_copies_and_personal_saves_are_listed_and_restored_into_the_script()
        Dim ed As editortv = OpenScript("C-1-7911")
        Dim day As String = If(Now.Hour < 4, Today.AddDays(-1), Today).ToString("ddMMyy")
        Dim folder As String = Path.Combine(Application.StartupPath, "stybackup", day, "E001")
        ' mine is the user's personal save folder, built from userfolder with the server name, the
        ' separator and E001; the personal copy is written there before the test.
        Dim mine As String = changepath.pathchnage(changepath.Add_ServerName(Module1.userfolder) & Module1.filepathspretor & "E001")
        Directory.CreateDirectory(mine)
        File.WriteAllText(Path.Combine(mine, "C-1-7911.txt"), "Personal copy of the metro script", System.Text.Encoding.UTF8)
        Try
            If Directory.Exists(folder) Then
                For Each f As String In Directory.GetFiles(folder, "C-1-7911~*")
                    File.Delete(f)
                Next
            End If
            ' One tick writes ~01 holding the script; the text is then spoiled, so the restore is
            ' visible.
            Invoke(ed, "Timer1_Tick", EventArgs.Empty)
            ed.txtstory.Text = "lost"
            Module1.edit = Nothing
            ed.TSBtnBackup.PerformClick()
            Dim b As BackUp = Application.OpenForms.OfType(Of BackUp).Last
            Assert.Equal("Backup", b.Text)
            b.listbackup.SelectedItem = "C-1-7911~01.rtf"
            Using d As New Dialogs()
                b.btncopy.PerformClick()
                Assert.Empty(d.Texts)
            End Using
            ' Copying restores the chosen file into the script and disposes the backup list. The
            ' script then equals the file's text, heading line first.
            Assert.True(b.IsDisposed)
            Assert.Equal(File.ReadAllText(Path.Combine(folder, "C-1-7911~01.rtf")), ed.txtstory.Text)
            Assert.StartsWith("Metro trial run on the east line" & vbCrLf & "The metro ran", ed.txtstory.Text)
            ' localSave opens the same BackUp form type over the personal folder, under another
            ' title.
            ed.localSave.PerformClick()
            b = Application.OpenForms.OfType(Of BackUp).Last
            Assert.Equal("Local saved files", b.Text)
            b.listbackup.SelectedItem = "C-1-7911.txt"
            b.btncopy.PerformClick()
            Assert.Equal("Personal copy of the metro script", ed.txtstory.Text)
        Finally
            ' The stybackup global is cleared along with the personal copy, so later tests do not
            ' see this test's backup state.
            Module1.stybackup = ""
            File.Delete(Path.Combine(mine, "C-1-7911.txt"))
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub Save_as_writes_a_local_copy_that_open_reads_back()
        Dim ed As editortv = OpenScript("C-1-7911")
        ' A unique temporary folder keeps this copy apart from any other run; Finally deletes it
        ' with its contents.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "galvevo-tv-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim copy As String = Path.Combine(dir, "metro.txt")
        Try
            ' With FileDialog and FileName set, Dialogs fills in sfd and confirms it; the success
            ' message is still answered OK and kept.
            Using d As New Dialogs() With {.FileDialog = ed.sfd, .FileName = copy}
                ed.SaveAsToolStripMenuItem1.PerformClick()
                Assert.Equal(New String() {"File Successfully Saved."}, d.Texts.ToArray)
            End Using
            ' The file holds the heading, CRLF, the script, and a closing line break.
            Assert.Equal("Metro trial run on the east line" & vbCrLf & ed.txtstory.Text & Environment.NewLine, File.ReadAllText(copy))
            ed.txtstory.Text = ""
            Using d As New Dialogs() With {.FileDialog = ed.ofd, .FileName = copy}
                ed.OpenToolStripMenuItem1.PerformClick()
                Assert.Empty(d.Texts)
            End Using
            ' Opening reads the file back with the heading as the script's first line.
            Assert.StartsWith("Metro trial run on the east line" & vbCrLf & "The metro ran", ed.txtstory.Text)
        Finally
            Directory.Delete(dir, True)
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub Size_drop_cap_alignment_layout_and_replace_all_act_on_the_script()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ' Picking 18 sets the whole script's font; the drop cap then makes the first character
            ' 22, four points above it.
            ed.TSCmbFntSize.SelectedItem = "18"
            Assert.Equal(18.0!, ed.txtstory.Font.Size)
            ed.txtstory.Select(0, 1)
            ed.TSDropCap.PerformClick()
            ed.txtstory.Select(0, 1)
            Assert.Equal(22.0!, ed.txtstory.SelectionFont.Size)
            ' Headings hides the heading area and shows it again.
            Dim top As Integer = ed.SplitContainer1.SplitterDistance
            ' ToolStripButton1 moves the splitter to zero and, clicked again, back to the distance
            ' kept before.
            ed.ToolStripButton1.PerformClick()
            Assert.Equal(0, ed.SplitContainer1.SplitterDistance)
            ed.ToolStripButton1.PerformClick()
            Assert.Equal(top, ed.SplitContainer1.SplitterDistance)
            ed.txtstory.Select(4, 5)
            ed.Underline.PerformClick()
            Assert.True(ed.txtstory.SelectionFont.Underline)
            ed.RightAllignmentToolStripMenuItem.PerformClick()
            Assert.Equal(HorizontalAlignment.Right, ed.txtstory.SelectionAlignment)
            ed.CenterAllignmentToolStripMenuItem.PerformClick()
            Assert.Equal(HorizontalAlignment.Center, ed.txtstory.SelectionAlignment)
            ed.LeftAllignmentToolStripMenuItem.PerformClick()
            Assert.Equal(HorizontalAlignment.Left, ed.txtstory.SelectionAlignment)
            ' The Roman pane's menu puts it beside or above the script.
            ed.RightAlignToolStripMenuItem.PerformClick()
            Assert.Equal(Orientation.Vertical, ed.splitStoryBothLang.Orientation)
            ed.LeftAlignToolStripMenuItem.PerformClick()
            Assert.Equal(Orientation.Horizontal, ed.splitStoryBothLang.Orientation)
            ' Collapse narrows the script to a column, Expand gives its width back.
            Dim width As Integer = ed.txtstory.Width
            ' Collapse narrows the script to about 500 pixels and renames the button Expand; a
            ' second click gives back the width and the name.
            ed.btnexpend.PerformClick()
            Assert.Equal("Expand", ed.btnexpend.Text)
            Assert.InRange(ed.txtstory.Width, 490, 510)
            ed.btnexpend.PerformClick()
            Assert.Equal("Collapse", ed.btnexpend.Text)
            Assert.Equal(width, ed.txtstory.Width)
            ' Replace All of the find box (hidden, so its handler is called).
            ed.ComboBox1.Text = "metro"
            ed.ComboBox2.Text = "tram"
            ' With metro in ComboBox1 and tram in ComboBox2, Button_Click replaces each metro in
            ' the script.
            Invoke(ed, "Button_Click", EventArgs.Empty)
            Assert.StartsWith("The tram ran its first trial", ed.txtstory.Text)
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub Replace_from_the_script_changes_the_script_and_not_an_open_story()
        ' The plain story editor is opened first and waited for in the same way OpenScript waits,
        ' so both editors are open when Replace runs.
        Login()
        Module1.edit = Nothing
        Module1.cavarcode = "Str_Ass"
        Module1.storycode = "C-1-3501"
        Galvevo.My.MyProject.Forms.Deskinchargeform.showeditor("C-1-3501")
        Dim story As editor = Module1.edit
        Dim until As Date = Now.AddSeconds(10)
        Do While story.Timer2.Enabled And Now < until
            Application.DoEvents()
        Loop
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            Dim before As String = story.txtstory.Text
            Assert.StartsWith("The state budget", before)
            ed.txtstory.Text = "The metro ran. The metro stopped."
            ' Replace is opened from the TV editor, so the script is its target. Replacing The
            ' with A must change two places here and leave the story editor's text as it was.
            ed.ReplaceToolStripMenuItem.PerformClick()
            Dim r As frmReplace = Galvevo.My.MyProject.Forms.frmReplace
            r.txtFind.Text = "The"
            r.txtReplace.Text = "A"
            Using d As New Dialogs()
                r.btnReplaceAll.PerformClick()
                Assert.Equal(New String() {"2 occurrence(s) replaced"}, d.Texts.ToArray)
            End Using
            r.Close()
            Assert.Equal("A metro ran. A metro stopped.", ed.txtstory.Text)
            Assert.Equal(before, story.txtstory.Text)
        Finally
            CloseScript(ed)
        End Try
    End Sub

    <Fact>
    Public Sub Cut_copy_and_paste_of_the_scripts_menu_and_sharing_needs_a_selection()
        Dim ed As editortv = OpenScript("C-1-7911")
        Try
            ' A right click on the script (WM_CONTEXTMENU) opens its menu.
            Dim m As Message = Message.Create(ed.txtstory.Handle, &H7B, ed.txtstory.Handle, New IntPtr(-1))
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ed.txtstory, New Object() {m})
            Assert.Same(ed.txtstory, ed.ContextMenuStrip2.SourceControl)
            ed.txtstory.Select(0, 4)
            ' Cut removes The and its space; pasting at the end then puts them right after month.
            ed.Cut.PerformClick()
            Assert.StartsWith("metro ran", ed.txtstory.Text)
            ed.txtstory.Select(ed.txtstory.TextLength, 0)
            ed.Paste.PerformClick()
            Assert.Contains("next month.The ", ed.txtstory.Text)
            ' metro is copied and pasted at the start of the script.
            ed.txtstory.Select(0, 5)
            ed.Copy.PerformClick()
            ed.txtstory.Select(0, 0)
            ed.Paste.PerformClick()
            ' Mono pastes the copied RTF as a paragraph of its own.
            Assert.Matches("^metro\n?metro ran", ed.txtstory.Text)
            ' The menu opened above is closed before the sharing button is tried with nothing
            ' selected, which must refuse with one message.
            ed.ContextMenuStrip2.Close()
            ed.txtstory.Select(0, 0)
            Using d As New Dialogs()
                ed.ToolStripButton4.PerformClick()
                Assert.Equal(New String() {"Please select matter"}, d.Texts.ToArray)
            End Using
        Finally
            CloseScript(ed)
        End Try
    End Sub
End Class
