' Lays out and drives the editor form: Text1, picLines, the heading boxes and txtRomanNews, plus
' the save, submit, print, open, spell-check and font-size commands. Layout state lives in form
' fields. The headings toggle saves Text1's top and height in BodyBoxTopPos and BodyBoxHeight
' before hiding the headings, then restores them and calls FormResizeWork when the headings are
' shown again. Both save buttons start from StoryWithParameters: one writes the result to a local
' .sty file, the other passes it to SubmitSTY. The callsave and tpsave flags, with tpsave set
' through saveset, gate the open and new commands.
Option Strict Off
Option Explicit On
Imports Scripting
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmtestvb
	Inherits System.Windows.Forms.Form

	Public Function fillword() As VariantType
		Dim stword As String
		' Line feeds become spaces, and runs of spaces are then shrunk by replacing four, three
		' and two spaces with one, in that order, so doubled spaces do not produce empty words.
		' For example, "a  b" followed by a line feed and "c" becomes "a b c".
		stword = Replace(Replace(Replace(Replace(Text1.Text, vbLf, " "), "    ", " "), "   ", " "), "  ", " ")
		Dim newwords() As String : newwords = Split(stword, " ")
		' txtWords shows the number of pieces, while NoOfWords holds one less. For "a b c",
		' txtWords is 3 and NoOfWords is 2. A leading or trailing space still adds an empty piece
		' to the count.
		txtWords.Text = UBound(newwords) + 1 : NoOfWords = UBound(newwords)
		fillword = txtWords.Text
		newwords = Nothing
	End Function
	Private Sub ChkHideText_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkHideText.CheckStateChanged
		' Checked gives Text1 the whole width beside picLines and hides txtRomanNews. Unchecked
		' gives Text1 3.3/5 of that width and puts txtRomanNews to its right. For example, with
		' Me.Width 1000 and picLines 100, Text1 is 900/5*3.3 = 594 wide and txtRomanNews is
		' 1000-594-50 = 356 wide.
		If ChkHideText.CheckState = System.Windows.Forms.CheckState.Checked Then
			Text1.Width = Me.Width - picLines.Width
			txtRomanNews.Visible = False
		Else
			Text1.Width = (Me.Width - picLines.Width) / 5 * 3.3
			txtRomanNews.Left = Text1.Left + Text1.Width
			txtRomanNews.Width = Me.Width - Text1.Width - 50
			txtRomanNews.Visible = True
			txtRomanNews.BringToFront()
		End If

		' The caret is saved so the whole text can be selected to apply the indents, and then it
		' is put back with an empty selection.
		Dim s As Integer
		s = Text1.SelectionStart
		Text1.SelectionStart = 1
		Text1.SelectionLength = Len(Text1.Text)
		Text1.SelectionIndent = 16
		Text1.SelectionHangingIndent = -16

		Text1.SelectionStart = s
		Text1.SelectionLength = 0

		txtRomanNews.Top = Text1.Top
		txtRomanNews.Height = Text1.Height

	End Sub

	Private Sub chkShowHideHeadings_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowHideHeadings.CheckStateChanged
		Dim Cnt As Short
		' When UncheckedHeadVis is set, this one state change is ignored and the flag is cleared,
		' so the next change is handled normally.
		If UncheckedHeadVis = True Then UncheckedHeadVis = False : Exit Sub

		If chkShowHideHeadings.CheckState = System.Windows.Forms.CheckState.Checked Then

			For Cnt = 1 To NoOfHeadlineBoxes
				lblHeading(Cnt).Visible = False
				RichHeading(Cnt).Visible = False
			Next Cnt
			' Text1's position is kept in the form's user scale, so the unchecked branch can
			' convert it back with the same scale arguments.
			BodyBoxTopPos = VB6.FromPixelsUserY(Text1.Top, 0, 9630, 642)
			BodyBoxHeight = VB6.FromPixelsUserHeight(Text1.Height, 9630, 642)

			' picLines is moved to just below Picture1, and Text1 starts at the same top. Text1's
			' height becomes the form height in twips minus 1500, converted back to pixels.
			picLines.Top = VB6.ToPixelsUserY(VB6.FromPixelsUserY(Picture1.Top, 0, 9630, 642) + VB6.FromPixelsUserHeight(Picture1.Height, 9630, 642), 0, 9630, 642)
			Text1.Top = VB6.ToPixelsUserY(VB6.FromPixelsUserY(picLines.Top, 0, 9630, 642), 0, 9630, 642)
			Text1.Height = VB6.ToPixelsUserHeight(VB6.PixelsToTwipsY(Me.Height) - 1500, 9630, 642)

		Else

			For Cnt = 1 To NoOfHeadlineBoxes
				' DeletedRichHeadings is searched for the index wrapped in commas, so ",2," does
				' not match inside ",12,". A deleted heading therefore stays hidden.
				If InStr(1, DeletedRichHeadings, "," & Cnt & ",", CompareMethod.Text) = 0 Then
					lblHeading(Cnt).Visible = True
					RichHeading(Cnt).Visible = True
				End If
			Next Cnt
			Text1.Top = VB6.ToPixelsUserY(BodyBoxTopPos, 0, 9630, 642)
			Text1.Height = VB6.ToPixelsUserHeight(BodyBoxHeight, 9630, 642)
			picLines.Top = VB6.ToPixelsUserY(VB6.FromPixelsUserY(Text1.Top, 0, 9630, 642), 0, 9630, 642)
			picLines.Height = VB6.ToPixelsUserHeight(VB6.FromPixelsUserHeight(Text1.Height, 9630, 642), 9630, 642)
			' The restored layout is recalculated, because the visible headings now change how
			' much height is left for Text1.
			FormResizeWork()
		End If
	End Sub

	Function ReturnProperties() As String
		' A zero or non-numeric column count becomes 1. This keeps the division below from being
		' by zero and writes at least one column.
		If Val(txtCols.Text) = 0 Then txtCols.Text = "1"
		Dim symbols As Object
		' Sixteen fields are joined with "~", so any "~" in the slug is written as "\R" to keep
		' the fields aligned. The fifteenth field is Label9 divided by the column count, rounded
		' by CShort. For example, 10 over 3 gives 3 and 7 over 2 gives 4.
		ReturnProperties = CategoryVal & "~" & SubcatVal & "~" & CentersVal & "~" & Author & "~" & Version & "~" & Source & "~" & symbols & "~" & DateOfArrival & "~" & StoryCode & "~" & KeywordsVal & "~" & RefrencesVal & "~" & PriorityVal & "~" & Replace(SlugVal, "~", "\R") & "~" & txtCols.Text & "~" & CShort(CShort(Trim(Label9.Text)) / CShort(Trim(txtCols.Text))) & "~" & SubmitionDate
	End Function

	Private Sub CmbVersion_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbversion.SelectedIndexChanged
		' Changing the version selection does nothing.
		Exit Sub
	End Sub
	Private Sub cmdEPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEPrint.Click
		PrintStory(False, True)
	End Sub


	Sub righttoleft()
		Text1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
	End Sub

	Private Sub cmdexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdexit.Click
		Dim a As String
		Dim Catval, subcatvals, CentersVal As String
		setfonts("4CHindText", 0)
		Dim fs As New Scripting.FileSystemObject
		' The whole file is read as ANSI text. With create set to False and no error handler, a
		' missing file raises an error out of this handler.
		a = fs.OpenTextFile("c:\rac2.sty", Scripting.IOMode.ForReading, False, Scripting.Tristate.TristateFalse).ReadAll()
		' Entries are "name,code;" pairs. In subcatvals, "^" separates one group of subcategories
		' from the next.
		Catval = "Bussines,bus;Entertainment,ent;International,int;Miscellaneous,mis;National,nat;Sports,spo;"
		subcatvals = ",;^,;^,;^,;^Africa,Afr       ;America/Canada,Ame       ;Art/Culture/Books,Art       ;Asia,Asi       ;Australasia,Aus       ;Aviation,Avi       ;Cinema/Showbiz,Cin       ;Crime/Disaster/Accident,Cri       ;Defence/Security,Def       ;Diaspora,Dia       ;Diplomacy,Dip       ;Education,Edu       ;Energy,Ene       ;Environment/Wildlife,Env       ;Europe,Eur       ;Lifestyle/Fashion,Fas       ;Features,Fea       ;Gulf/Middle East,Gul       ;Health/Medicine,Hea       ;Indo-Pak,Inp       ;International,Int       ;Kashmir,Kas       ;Immigration/Law/Rights,Law       ;Media,Med       ;Opinion/Commentary,Opi       ;Pakisthan,Pak       ;Politics,Pol       ;Religion,Rel       ;South Asia,Sas       ;Science/Tech,Sci       ;Society/Human Interest,Soc       ;Sports,Spt       ;Terrosim,Ter       ;Tourism,Tou       ;Business/Economy,biz       ;^Tennies,SPT       ;Cricket,spt       ;"
		CentersVal = "Chandigarh,2;Delhi,1;Hold,0;Mumbai,3;Pune,4;"
		quarkcomp("Renranex^1~1,1~2,1~3,1~4,1~5,1~6,1~7,1~8,1~9,1~10,1~11,1~12;City^3~1,3~2,3~3,3~4,3~5,3~6,3~7,3~8,3~9,3~10,3~11,3~12;CITY1^4~1,4~2,4~3,4~4,4~5,4~6,4~7,4~8,4~9,4~10,4~11,4~12" & "*1~1~Renranex\Page1\1;1~2~Renranex\Page2\2;1~3~Renranex\Page3\3;1~4~Renranex\page-4\4;1~5~Renranex\Page5\5;1~6~Renranex\Page6\6;1~7~Renranex\Page7\7;1~8~Renranex\Page8\8;1~9~Renranex\Page9\9;1~10~Renranex\Page10\10;1~11~Renranex\Page11\11;1~12~Renranex\Page12\12;3~1~City\Page-1\1;3~2~;3~3~;3~4~;3~5~;3~6~;3~7~;3~8~;3~9~;3~10~;3~11~;3~12~;4~1~;4~2~;4~3~;4~4~;4~5~;4~6~;4~7~;4~8~;4~9~;4~10~;4~11~;4~12~;" & "*", "**", "", "")
		OpenSTYFile(a, Catval, subcatvals, CentersVal, "DL0001", "1", "Center", "DL0001", "10/31/2007 11:28:55 AM", "C-1-1497", "", "", 3, 1)
	End Sub


	Private Sub cmdLocalOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLocalOpen.Click
		On Error GoTo localerror
		' Opening is allowed only when callsave or tpsave is True. Any error jumps to the end
		' label and is dropped.
		If callsave = False And tpsave = False Then Exit Sub
		If callwin = True Then
			' callwin chooses which object performs the local open.
			galvevo1.LocalOpen()
		Else
			galvevorich.LocalOpen()
		End If
localerror:
	End Sub

	Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
		On Error GoTo newerror
		' The same callsave/tpsave guard as the local open applies before frmpathpow is shown
		' modally with its OK button visible.
		If callsave = False And tpsave = False Then Exit Sub
		frmpathpow.cmdOk.Visible = True : frmpathpow.Show(Microsoft.VisualBasic.Compatibility.VB6.FormShowConstants.Modal)
newerror:
	End Sub

	Private Sub cmdOnRequest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOnRequest.Click
		On Error Resume Next
		' Blank or whitespace-only text stops here with a message. The button is left enabled.
		If Trim(Text1.Text) = "" Then MsgBox("There is no story in Editor") : cmdOnRequest.Enabled = True : Exit Sub
		Dim z As Object
		Dim checkForm As New frmCheck
		checkForm.RichTextEditPointer = Text1
		z = checkForm.SpellCheckFrom(1, -1)
		' SpellCheckFrom shows the form at the first unknown word; ShowDialog needs it hidden.
		checkForm.Visible = False
		checkForm.ShowDialog()
		checkForm.Dispose()
	End Sub

	Function GetALLHeadings() As String
		On Error Resume Next
		Dim Cnt As Short
		GetALLHeadings = ""
		If NoOfHeadlineBoxes > 0 Then
			' The loop runs over every box in RichHeading, not over NoOfHeadlineBoxes. Each
			' non-empty trimmed heading is prefixed with vbCrLf, so the headings "A", "" and "B"
			' give vbCrLf & "A" & vbCrLf & "B".
			For Cnt = 1 To RichHeading.Count()
				If Len(Trim(RichHeading(Cnt).Text)) > 0 Then
					GetALLHeadings = GetALLHeadings & vbCrLf & Trim(RichHeading(Cnt).Text)
				End If
			Next Cnt
		Else
			GetALLHeadings = ""
		End If
	End Function

	Private Sub cmdPic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPic.Click
		SaveText()
	End Sub

	Private Sub cmdPrintPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintPrev.Click
		PrintStory(True, False)
	End Sub

	Private Sub cmdProf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProf.Click
		If Len(Text1.Text) = 0 Then Exit Sub

		Combo2.Text = "" : Combo2.SelectedIndex = -1
		Dim strText As New VB6.FixedLengthString(2)
		Dim One, Line As Object
		Dim countbuff As Integer
		Dim Endbuff As Integer

		' Disabling and re-enabling Text1 before focusing it returns input to the editor after the
		' combo box is cleared.
		Text1.Enabled = False : Text1.Enabled = True
		Text1.Focus()
	End Sub

	Private Sub cmdProf_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdProf.MouseDown
		' The MouseButtons and Keys flags are scaled down to VB6-style numbers: Left becomes 1 and
		' Right becomes 2; Shift, Control and Alt become 1, 2 and 4.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X
		Dim Y As Single = eventArgs.Y
		If Button = 2 Then
			If Not Text1.ReadOnly And Text1.Enabled Then
			End If
		End If
	End Sub

	Private Sub cmdsave1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdsave1.Click, cmdSave.Click
		' The first save asks for the story parameters (frmSaveParam); once they are given the STY
		' text is written to the user's folder as <slug>.sty.
		Dim sty As String = StoryWithParameters()
		' An empty result from StoryWithParameters means nothing is written.
		If sty = "" Then Exit Sub
		' The file lands in userfolder after Add_ServerName and pathchnage are applied, named by
		' the trimmed slug. WriteAllText replaces any existing file of that name.
		System.IO.File.WriteAllText(System.IO.Path.Combine(changepath.pathchnage(changepath.Add_ServerName(userfolder)), Trim(SlugVal) & ".sty"), sty)
	End Sub
	Private Sub Save1()
	End Sub

	Function GetHeadings() As String
		On Error Resume Next
		Dim Cnt As Short
		GetHeadings = ""
		If NoOfHeadlineBoxes > 0 Then
			For Cnt = 1 To RichHeading.Count()
				' The first heading whose trimmed text is non-empty is returned. If every heading
				' is blank, the last blank value, "", remains.
				GetHeadings = Trim(RichHeading(Cnt).Text)
				If Len(Trim(GetHeadings)) > 0 Then
					Exit Function
				End If
			Next Cnt
		Else
			GetHeadings = ""
		End If
	End Function
	Sub savelocalfile()

	End Sub
	Function getslg() As String
		getslg = gslug
	End Function
	Function GetComments() As String
		On Error Resume Next
		Dim Cnt As Short
		GetComments = ""
		If NoOfHeadlineBoxes > 0 Then
			GetComments = RichHeading(Cnt).Text
		Else
			GetComments = ""
		End If
	End Function
	Public Sub saveset(ByRef dc As Boolean)
		' tpsave is one of the two flags checked by cmdLocalOpen_Click and cmdNew_Click.
		tpsave = dc
	End Sub

	Private Sub cmdsave2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdsave2.Click
		Dim sty As String = StoryWithParameters()
		' Submission uses the same parameter text as a local save, but hands it to SubmitSTY
		' instead of writing a file.
		If sty <> "" Then SubmitSTY(sty)
	End Sub

	Private Sub frmtestvb_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData divided by &H10000 leaves the modifier bits: Shift 1, Control 2, Alt 4.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
	End Sub
	Public Sub mnu28_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu28.Click
		On Error Resume Next
		' Each size item selects the whole text, applies the size while keeping the current family
		' and style, and then restores the caret. On Error Resume Next moves on to the next
		' statement after any failure, such as SelectionFont being Nothing when the text mixes
		' fonts, so the caret restore and Enabled = True still run.
		Dim s As Integer : s = Text1.SelectionStart
		Text1.Enabled = False : Text1.SelectionStart = 0 : Text1.SelectionLength = Len(Text1.Text)
		Text1.SelectionFont = VB6.FontChangeSize(Text1.SelectionFont, 28) : Text1.SelectionStart = s : Text1.SelectionLength = 0 : Text1.Enabled = True
	End Sub
	''' <summary>
	''' This follows the same pattern as mnu28_Click, with size 30.
	''' </summary>
	Public Sub mnu30_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu30.Click
		On Error Resume Next
		Dim s As Integer : s = Text1.SelectionStart
		Text1.Enabled = False : Text1.SelectionStart = 0 : Text1.SelectionLength = Len(Text1.Text)
		Text1.SelectionFont = VB6.FontChangeSize(Text1.SelectionFont, 30) : Text1.SelectionStart = s : Text1.SelectionLength = 0 : Text1.Enabled = True
	End Sub
	Public Sub mnu12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu12.Click
		On Error Resume Next
		Dim s As Integer : s = Text1.SelectionStart
		Text1.Enabled = False : Text1.SelectionStart = 0 : Text1.SelectionLength = Len(Text1.Text)
		Text1.SelectionFont = VB6.FontChangeSize(Text1.SelectionFont, 12) : Text1.SelectionStart = s : Text1.SelectionLength = 0 : Text1.Enabled = True
	End Sub
	Public Sub mnu14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu14.Click
		On Error Resume Next
		Dim s As Integer : s = Text1.SelectionStart
		Text1.Enabled = False : Text1.SelectionStart = 0 : Text1.SelectionLength = Len(Text1.Text)
		Text1.SelectionFont = VB6.FontChangeSize(Text1.SelectionFont, 14) : Text1.SelectionStart = s : Text1.SelectionLength = 0 : Text1.Enabled = True
	End Sub
	Public Sub mnu16_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu16.Click
		On Error Resume Next
		Dim s As Integer : s = Text1.SelectionStart
		Text1.Enabled = False : Text1.SelectionStart = 0 : Text1.SelectionLength = Len(Text1.Text)
		Text1.SelectionFont = VB6.FontChangeSize(Text1.SelectionFont, 16) : Text1.SelectionStart = s : Text1.SelectionLength = 0 : Text1.Enabled = True
	End Sub
	Public Sub mnu18_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu18.Click
		On Error Resume Next
		Dim s As Integer : s = Text1.SelectionStart
		Text1.Enabled = False : Text1.SelectionStart = 0 : Text1.SelectionLength = Len(Text1.Text)
		Text1.SelectionFont = VB6.FontChangeSize(Text1.SelectionFont, 18) : Text1.SelectionStart = s : Text1.SelectionLength = 0 : Text1.Enabled = True
	End Sub
	Public Sub mnu20_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu20.Click
		On Error Resume Next
		Dim s As Integer : s = Text1.SelectionStart
		Text1.Enabled = False : Text1.SelectionStart = 0 : Text1.SelectionLength = Len(Text1.Text)
		Text1.SelectionFont = VB6.FontChangeSize(Text1.SelectionFont, 20) : Text1.SelectionStart = s : Text1.SelectionLength = 0 : Text1.Enabled = True
	End Sub
	Public Sub mnu22_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu22.Click
		On Error Resume Next
		Dim s As Integer : s = Text1.SelectionStart
		Text1.Enabled = False : Text1.SelectionStart = 0 : Text1.SelectionLength = Len(Text1.Text)
		Text1.SelectionFont = VB6.FontChangeSize(Text1.SelectionFont, 22) : Text1.SelectionStart = s : Text1.SelectionLength = 0 : Text1.Enabled = True
	End Sub
	Public Sub mnu24_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu24.Click
		On Error Resume Next
		Dim s As Integer : s = Text1.SelectionStart
		Text1.Enabled = False : Text1.SelectionStart = 0 : Text1.SelectionLength = Len(Text1.Text)
		Text1.SelectionFont = VB6.FontChangeSize(Text1.SelectionFont, 24) : Text1.SelectionStart = s : Text1.SelectionLength = 0 : Text1.Enabled = True
	End Sub
	Public Sub mnu26_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu26.Click
		On Error Resume Next
		Dim s As Integer : s = Text1.SelectionStart
		Text1.Enabled = False : Text1.SelectionStart = 0 : Text1.SelectionLength = Len(Text1.Text)
		Text1.SelectionFont = VB6.FontChangeSize(Text1.SelectionFont, 26) : Text1.SelectionStart = s : Text1.SelectionLength = 0 : Text1.Enabled = True
	End Sub

	Private Sub cmdqprint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdqprint.Click
		' This calls PrintStory with the same arguments as cmdPrintPrev_Click.
		PrintStory(True, False)
	End Sub
	Private Sub FormResizeWork()
		On Error Resume Next
		Dim Cnt As Short
		Dim HeightTot As Integer
		HeightTot = 0
		' Headings take this full width before Text1 may be narrowed for txtRomanNews further
		' down, so they stay wider than the text in that case.
		Text1.Width = Me.ClientRectangle.Width - picLines.Width
		For Cnt = 1 To RichHeading.Count()
			If RichHeading(Cnt).Visible = True Then
				HeightTot = HeightTot + RichHeading(Cnt).Height
				RichHeading(Cnt).Width = Text1.Width
			End If
		Next Cnt
		' Only visible headings reduce Text1's height, along with Picture1 and a margin of 100.
		Text1.Height = Me.Height - HeightTot - Picture1.Height - 100
		cmdsave2.Top = Text1.Height + Text1.Top + 6 : cmdPic.Top = Text1.Height + Text1.Top + 6
		cmdexit.Top = cmdsave2.Top
		cmdsave1.Top = cmdsave2.Top
		' The buttons are chained leftward from Text1's right edge with 18 between each. For
		' example, with Text1 from 0 to 800 and 75-wide buttons, cmdexit is at 707 and cmdsave2 is
		' at 614.
		cmdexit.Left = Text1.Left + Text1.Width - 18 - cmdexit.Width
		cmdsave2.Left = cmdexit.Left - 18 - cmdsave2.Width
		cmdsave1.Left = cmdsave2.Left - 18 - cmdsave1.Width
		cmdPic.Left = cmdsave1.Left - 18 - cmdPic.Width
		cmbversion.Top = cmdPic.Top : cmbversion.Left = cmdPic.Left - 18 - cmbversion.Width

		picLines.Height = Text1.Height
		txtRomanNews.Height = Me.Height - 50
		If txtRomanNews.Visible = True Then
			' With txtRomanNews visible, Text1 takes 2.8/5 of the width, or 3.3/5 when ChkHideText
			' is checked. For example, 900/5*2.8 = 504, which leaves txtRomanNews 1000-504-25 =
			' 471 on a 1000-wide form.
			Text1.Width = (Me.Width - picLines.Width) / 5 * 2.8
			If ChkHideText.CheckState = System.Windows.Forms.CheckState.Checked Then
				Text1.Width = (Me.Width - picLines.Width) / 5 * 3.3
				txtRomanNews.Left = Text1.Left + Text1.Width
				txtRomanNews.Width = Me.Width - Text1.Width - 50
			Else
				txtRomanNews.Left = Text1.Left + Text1.Width
				txtRomanNews.Width = Me.Width - Text1.Width - 25
				txtRomanNews.Left = Text1.Left + Text1.Width
			End If

		End If
	End Sub
End Class
