' Sets up the heading-entry form and handles the heading boxes placed above the body text box
' text1. Load fills the keyboard list and builds the heading-type list Combo1 from SETUP.INI
' entries chosen by txtCols, then sizes the form to the screen. OpenSimpleText loads a story and
' its metadata into the form. GetHeadingText and CanUPlaceHeading work on the first line of text1.
' Each RichHeading box has a matching lblHeading label, and its style, alignment, size and
' condensed labels sit in arrays that InsertHeadingAttributes grows. The RichHeading key and focus
' handlers share form-level flags such as RightClickedHeading, IndexForHeadChange,
' RTFneedstobeRefreshed and CtrlEPressed.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Drawing.Printing
Imports System.IO
Partial Friend Class frmtestvb
	Inherits System.Windows.Forms.Form
	Private Sub frmtestvb_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim a As Short
		Dim b() As String
		Dim C() As String
		Dim StrContentCol, StrContentColn As String
		Dim i As Short
		Dim keyValue As Object
		Dim ChkFont As Object
		Dim Pw As Object
		Dim fntItem As Object
		_RichHeading_0.Visible = False
		cytrix = cytrix
		' dkey1d is set just before the check below, so the five 4C layouts are always listed
		' ahead of Roman.
		dkey1d = True
		defkey = keyValue
		fntItem = New clsUndo
		fntItem.Create(Me.Controls, text1)
		ComboClick = True
		' Each attribute array starts with one slot. InsertHeadingAttributes grows them with ReDim
		' Preserve as boxes are added.
		ReDim HStyle(0)
		ReDim HAllignment(0)
		ReDim condensed(0)
		ReDim HScriptSize(0)
		FinalFileSaved = True
		NoOfHeadlineBoxes = 0
		DeletedRichHeadings = ","
		text1.Enabled = False
		ChkFont = 1
		' When ChkHideText is shown, Combo2 is placed 7 pixels to its right. Otherwise Combo2
		' keeps its position, and Label2 follows it in both cases.
		If ChkHideText.Visible = False Then
		Else
			Combo2.Left = ChkHideText.Left + ChkHideText.Width + 7
		End If
		Label2.Left = Combo2.Left
		Combo2.Visible = True
		Label2.Visible = True
		If dkey1d = True Then
			cmbKeyBoard.Items.Add("4CRemington")
			cmbKeyBoard.Items.Add("4CPhonetic")
			cmbKeyBoard.Items.Add("4CLinotype")
			cmbKeyBoard.Items.Add("4CLinguist")
			cmbKeyBoard.Items.Add("4CAlternate")
		End If
		cmbKeyBoard.Items.Add("Roman")
		' A blank or empty default keyboard falls back to Roman.
		If VB.Trim(defkey) = "" Then
			cmbKeyBoard.Text = "Roman"
		Else
			cmbKeyBoard.Text = VB.Trim(defkey)
		End If
		Pw = 30
		' The keys are "col" and "coln" with the column count from txtCols appended, read from the
		' Quark section. "NA" marks a missing key.
		StrContentCol = sgetini(inipath & "SETUP.INI", "Quark", "col" & txtCols.Text, "NA")
		StrContentColn = sgetini(inipath & "SETUP.INI", "Quark", "coln" & txtCols.Text, "NA")
		If StrContentCol <> "" And StrContentCol <> "NA" Then
			Combo1.Items.Clear()
			C = Split(StrContentCol, ",")
			b = Split(StrContentColn, ",")
			Combo1.Items.Add(".bodylaser")
			' C("col") decides the entries and b("coln") supplies names. Example: "a,b,c,d" gives
			' .bodylaser, Heading, b(1) or "boldb", SubHead, Shoulder. With only two entries,
			' index 0 matches the first test before the SubHead test, so the list is Heading,
			' Shoulder. Empty entries add nothing.
			For a = LBound(C) To UBound(C)
				If C(a) <> "" Then
					If a = LBound(C) Then
						Combo1.Items.Add("Heading")
					ElseIf a = UBound(C) - 1 Then
						Combo1.Items.Add("SubHead")
					ElseIf a = UBound(C) Then
						Combo1.Items.Add("Shoulder")
					ElseIf a < UBound(b) Then
						Combo1.Items.Add(b(a))
					Else
						Combo1.Items.Add("bold" & C(a))
					End If
				End If
			Next a
		Else
			Combo1.Items.Clear()
		End If
		Err.Clear()
		' Introbox and Comments always close the list, and the Comments item carries 999 as its
		' item data. RichHeading_Enter counts back from the end of the list and relies on this
		' order.
		Combo1.Items.Add("Introbox")
		Combo1.Items.Add(New Compatibility.VB6.ListBoxItem("Comments", 999))
		Me.Top = 0
		Me.Left = 0
		Dim rct As System.Drawing.Rectangle
		' GetWorkingArea is passed an empty rectangle at the origin, so it returns the working
		' area of the display there. The form fills it, less 9 pixels of height and 15 of width,
		' before FormResizeWork lays out the controls.
		rct = System.Windows.Forms.Screen.GetWorkingArea(rct)
		Me.Height = rct.Height - 9
		Me.Width = rct.Width - 15
		Call FormResizeWork()
	End Sub
	''' <summary>
	''' The entry at Index must already have been set by InsertHeadingAttributes.
	''' </summary>
	Private Sub ChangeHeadingScriptSize(ByRef Index As Short, ByRef Size_Renamed As Short)
		HScriptSize(Index).Text = CStr(Size_Renamed)
	End Sub
	''' <summary>
	''' ReDim Preserve sets each upper bound to Index. An Index below the current bound therefore
	''' drops the higher entries, and a larger one adds empty slots. Only a "Heading" uses the given
	''' style and size. Other types get "Normal" when Style is empty and always size 12, so
	''' ScriptSize is ignored for them.
	''' </summary>
	Private Sub InsertHeadingAttributes(ByRef Index As Short, ByRef htype As String, ByRef Style As String, ByRef Allignment As String, ByRef ScriptSize As Short)
		ReDim Preserve HStyle(Index)
		ReDim Preserve HAllignment(Index)
		ReDim Preserve HScriptSize(Index)
		ReDim Preserve condensed(Index)
		HStyle(Index) = lblHStylePointer(Index)
		HAllignment(Index) = lblHAllignmentPointer(Index)
		HScriptSize(Index) = lblHScriptSizePointer(Index)
		condensed(Index) = lblCondensedPointer(Index)
		If htype = "Heading" Then
			HStyle(Index).Text = Style
			HAllignment(Index).Text = Allignment
			HScriptSize(Index).Text = CStr(ScriptSize)
		Else
			If Style <> "" Then
				HStyle(Index).Text = Style
			Else
				HStyle(Index).Text = "Normal"
			End If
			HAllignment(Index).Text = Allignment
			HScriptSize(Index).Text = CStr(12)
		End If
	End Sub
	Private Sub ChangeHeadingStyle(ByRef Index As Short, ByRef Style As String)
		HStyle(Index).Text = Style
	End Sub
	''' <summary>
	''' Takes everything from the start of text1 through the line feed that ends the line holding
	''' the selection end, deletes it from text1 and returns it trimmed. Example: in "Head" &amp;
	''' vbLf &amp; "Body" with the caret at 2, the line feed sits at 5, so "Head" is returned and
	''' text1 keeps "Body". With nothing before the caret it shows a message and leaves the result
	''' unset.
	''' </summary>
	Private Function GetHeadingText(Optional ByRef fd As System.Windows.Forms.RichTextBox = Nothing) As String
		Dim start, MyStart As Integer
		Dim i As Integer
		Dim MyError As System.Exception
		Dim HText As String
		Dim norich As Boolean
		start = text1.SelectionStart + text1.SelectionLength
		If start > 0 Then
			If InStr(start - 1, text1.Text, vbLf) > 0 Then
				MyStart = InStr(start - 1, text1.Text, vbLf)
			Else
				MyStart = Len(text1.Text)
			End If
		Else
			MsgBox("No selected text.", MsgBoxStyle.Information, "Heading?")
			GoTo Hell
		End If
		' With no line feed after the caret, the whole text becomes the heading.
		If MyStart = 0 Then MyStart = Len(text1.Text)
		HText = Mid(text1.Text, 1, MyStart)
		text1.SelectionStart = 0
		text1.SelectionLength = MyStart
		' SelectionFont is Nothing when the selection mixes fonts. The Try absorbs the exception
		' from reading its Name.
		Try
			If text1.SelectionFont.Name Is Nothing Then
				norich = True
			End If
			If LCase(text1.SelectionFont.Name) <> "Bhaskar" Then norich = True
		Catch MyError
		End Try
		HText = text1.SelectedText
		text1.SelectedText = ""
		' Trailing CR and LF characters are stripped one at a time, but a string is never cut
		' below two characters.
		While (VBRIGHT(HText, 1) = Chr(13) Or VBRIGHT(HText, 1) = Chr(10)) And Len(HText) > 2
			HText = VBLEFT(HText, Len(HText) - 1)
		End While
		GetHeadingText = Trim(HText)
Hell:
	End Function
	''' <summary>
	''' The story goes to txtRomanNews when vLanguageCode is 1, and text1 is cleared. Otherwise the
	''' story goes to text1. An empty Categories leaves text1 read-only. Example: with Me.Width 1000
	''' and picLines.Width 100, text1 gets (900/5)*2.8 = 504 pixels, or 594 when xcam is set.
	''' </summary>
	Public Sub OpenSimpleText(ByRef story As Object, ByRef vCategories As String, ByRef vSubCategories As String, ByRef vCenters As String, ByRef vAuthor As String, ByRef vVersion As String, ByRef vSource As String, ByRef vOwner As String, ByRef vDateOfArrival As String, ByRef vStoryCode As String, ByRef vLanguageCode As Short, ByRef centerdd As Short)
		Dim Bold As Boolean
		Dim LastPos As Integer
		Dim bodyfont As Integer
		Dim fbody As String
		Dim BodylocSel As Integer
		Dim ChkFont2, Pw As Object
		Dim xi As Short
		Dim count As Integer
		Dim recent As Object
		combo2var = False
		Combo2.SelectedIndex = 0
		text1.SelectionFont = text1.Font
		centerd = 0
		centerd = centerdd
		If vLanguageCode = 1 Then
		End If
		text1.Enabled = True
		Categories = vCategories
		If Len(VB.Trim(Categories)) = 0 Then
			text1.ReadOnly = True
		Else
			text1.ReadOnly = False
		End If
		SubCategories = vSubCategories
		Centers = vCenters
		Author = vAuthor
		Version = vVersion
		Source = vSource
		recent = vOwner
		DateOfArrival = vDateOfArrival
		StoryCode = vStoryCode
		If vLanguageCode = 1 Then
			txtRomanNews.Height = text1.Height
			text1.Width = ((Me.Width - picLines.Width) / 5) * 2.8
			If xcam Then
				text1.Width = ((Me.Width - picLines.Width) / 5) * 3.3
				txtRomanNews.Left = text1.Left + text1.Width
				txtRomanNews.Width = Me.Width - text1.Width - 50
			Else
				txtRomanNews.Left = text1.Left + text1.Width
				txtRomanNews.Width = Me.Width - text1.Width - 25
				txtRomanNews.Left = text1.Left + text1.Width
			End If
			txtRomanNews.Left = text1.Left + text1.Width
			txtRomanNews.Visible = True
			ChkHideText.Visible = True
			cmdEPrint.Visible = True
			Combo2.Left = ChkHideText.Left + ChkHideText.Width + 7
			txtRomanNews.Text = story
			text1.Text = ""
			' This second placement overrides the 7-pixel gap set just above, leaving a 1-pixel
			' gap.
			Combo2.Left = ChkHideText.Left + ChkHideText.Width + 1
			Label2.Left = Combo2.Left
		Else
			text1.Text = story
			txtRomanNews.Visible = False
			ChkHideText.Visible = False
			cmdEPrint.Visible = False
			text1.Width = Me.ClientRectangle.Width - picLines.Width
			Combo2.Left = Label9.Left + 53
			Label2.Left = Combo2.Left
		End If
		If Trim(WhileOpenning) <> "No" Then
		End If
		' Indents apply to every paragraph the selection touches, so starting at 1 still covers
		' the first paragraph of non-empty text.
		text1.SelectionStart = 1
		text1.SelectionLength = Len(text1.Text)
		text1.SelectionIndent = 16
		text1.SelectionHangingIndent = -16
		text1.SelectionStart = 0
		text1.SelectionLength = 0
		combo2var = True
		Dim fixedChar As New VB6.FixedLengthString(2)
		count = 1
		ChkFont2 = text1.Font.SizeInPoints
		' CInt throws if the INI value is not numeric. A missing key gives 14.
		bodyfont = CInt(sgetini(inipath & "SETUP.INI", "EACX", "font", "14"))
		BodylocSel = text1.SelectionStart
		text1.SelectionStart = 0
		Bold = text1.SelectionFont.Bold
		text1.SelectionLength = Len(text1.Text)
		' The whole text takes the name of the font at position 0 and the INI size, in regular
		' style.
		text1.SelectionFont = New System.Drawing.Font(text1.SelectionFont.Name, bodyfont)
		text1.SelectionStart = BodylocSel
	End Sub
	''' <summary>
	''' True only when the caret is on the first line of non-blank text. Example: in "Head" &amp;
	''' vbLf &amp; "Body", caret 3 finds no earlier line feed, so the result is True. Caret 7 finds
	''' the feed at 5, so it is False. Caret 0 is treated as 1.
	''' </summary>
	Private Function CanUPlaceHeading() As Boolean
		Dim temp1 As Short
		Dim result As Integer
		If Len(VB.Trim(text1.Text)) = 0 Then
			CanUPlaceHeading = False
			Exit Function
		End If
		temp1 = text1.SelectionStart
		result = text1.SelectionStart
		If result = 0 Then result = 1
		If InStrRev(text1.Text, vbLf, result) > 0 Then
			CanUPlaceHeading = False
		Else
			CanUPlaceHeading = True
		End If
		If Not CanUPlaceHeading Then text1.SelectionStart = temp1
	End Function
	Private Sub RichHeading_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RichHeading.TextChanged
		Dim Index As Short = RichHeading.GetIndex(eventSender)
		' A click sets RTFneedstobeRefreshed, so the first text change after a click refreshes
		' twice and then clears the flag.
		If RTFneedstobeRefreshed = True Then
			RichHeading(Index).Refresh()
			RTFneedstobeRefreshed = False
		End If
		RichHeading(Index).Refresh()
		' Other handlers read RightClickedHeading and IndexForHeadChange to know which box is
		' current.
		RightClickedHeading = Index
		IndexForHeadChange = Index
	End Sub
	Private Sub RichHeading_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RichHeading.Click
		Dim Index As Short = RichHeading.GetIndex(eventSender)
		RTFneedstobeRefreshed = True
	End Sub
	Private Sub RichHeading_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RichHeading.Enter
		Dim k, Index As Short
		Index = RichHeading.GetIndex(eventSender)
		On Error GoTo Hell
		headingselect = True
		' Selecting item 0 also makes Combo1.Text the first list entry, which the first test below
		' searches for. cmbclick stays True while the selection is changed and is reset at Hell.
		Combo1.SelectedIndex = 0
		RightClickedHeading = Index
		cmbclick = True
		' The tests inside do not depend on k, so the first pass decides the outcome. The offsets
		' from Count assume the list ends SubHead, Shoulder, Introbox, Comments, as Load builds
		' it. A negative index raises an error that jumps to Hell.
		For k = 0 To Combo1.Items.Count - 1
			If k = Combo1.Items.Count Then
				Combo1.SelectedIndex = 1
				Exit For
			Else
				If InStr(1, lblHeading(Index).Text, Replace(LCase(VB6GetItemString(Combo1.Text)), "bold", ""), CompareMethod.Text) > 0 Then
					Combo1.SelectedIndex = Combo1.Items.Count - 5
					Exit For
				ElseIf InStr(lblHeading(Index).Text, "SubHead") Then
					Combo1.SelectedIndex = Combo1.Items.Count - 4
					Exit For
				ElseIf InStr(lblHeading(Index).Text, "Shoulder") Then
					Combo1.SelectedIndex = Combo1.Items.Count - 3
					Exit For
				ElseIf InStr(lblHeading(Index).Text, "Intro") Then
					Combo1.SelectedIndex = Combo1.Items.Count - 2
					Exit For
				ElseIf InStr(lblHeading(Index).Text, "COM") Then
					Combo1.SelectedIndex = Combo1.Items.Count - 1
					Exit For
				End If
			End If
		Next k
Hell:
		cmbclick = False
		IndexForHeadChange = Index
	End Sub
	Private Sub RichHeading_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles RichHeading.KeyDown
		Dim Index, b As Short
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Index = RichHeading.GetIndex(eventSender)
		On Error Resume Next
		' Only the last box makes text1 the next tab stop after it.
		If Index = RichHeading.Count() - 1 Then
			text1.TabIndex = RichHeading(Index).TabIndex + 1
		End If
		If KeyCode = System.Windows.Forms.Keys.Back Or KeyCode = System.Windows.Forms.Keys.Delete Then
			Call HeadResizeOnKeyMove(Index, CShort(KeyCode))
		End If
		If eventArgs.Control And eventArgs.Alt Then
			If KeyCode = System.Windows.Forms.Keys.C Then
				txtCols.Focus()
			End If
		End If
		If eventArgs.Control Then
			If KeyCode = System.Windows.Forms.Keys.Oemcomma Then
				' Each press changes condensing by 5. The new value is checked against the limit
				' before the change is made.
				If Math.Abs(condencehead(Index) - 5) <= maxlimitcodence Then condencehead(Index) = condencehead(Index) - 5
			End If
			If KeyCode = System.Windows.Forms.Keys.OemPeriod Then
				' With a limit of 20, a value of 20 stays at 20 on Ctrl+period, while Ctrl+comma
				' takes it to 15.
				If Math.Abs(condencehead(Index) + 5) <= maxlimitcodence Then condencehead(Index) = condencehead(Index) + 5
			End If
			If CheckForFocusShiftToDiffBoxs(CShort(KeyCode)) Then
				Exit Sub
			End If
			If KeyCode = System.Windows.Forms.Keys.H Then
				' Ctrl+H toggles the heading checkbox. When it becomes checked, focus moves back
				' to text1.
				If chkShowHideHeadings.CheckState = System.Windows.Forms.CheckState.Checked Then
					chkShowHideHeadings.CheckState = System.Windows.Forms.CheckState.Unchecked
				Else
					chkShowHideHeadings.CheckState = System.Windows.Forms.CheckState.Checked
					text1.Focus()
				End If
			End If
			' Ctrl+E exits before the line at the end that clears CtrlEPressed. That leaves it set,
			' so a following Ctrl+D deletes this box.
			If KeyCode = System.Windows.Forms.Keys.E Then
				CtrlEPressed = True
				Exit Sub
			Else
				If CtrlEPressed = True Then
					If KeyCode = System.Windows.Forms.Keys.D Then
						If lblHeading(Index).Text = "COM" Then
							CommentBoxDrawn = False
						End If
						RichHeading(Index).Text = ""
						RichHeading(Index).Visible = False
						lblHeading(Index).Visible = False
						' Boxes after the deleted one, up to NoOfHeadlineBoxes, move up by its
						' height. Each value goes through the same user scale (0 to 9630 over 642
						' pixels) both ways, so the net move is that height in pixels, subject to
						' rounding.
						If Index < NoOfHeadlineBoxes Then
							For b = Index + 1 To NoOfHeadlineBoxes
								RichHeading(b).Top = VB6.ToPixelsUserY(VB6.FromPixelsUserY(CDbl(RichHeading(b).Top), 0, 9630, 642) - VB6.FromPixelsUserHeight(CDbl(RichHeading(Index).Height), 9630, 642), 0, 9630, 642)
								lblHeading(b).Top = RichHeading(b).Top
							Next
						End If
						' The box stays in the control array, hidden, and its index is appended.
						' Example: deleting 2 then 5 gives ",2,5,".
						DeletedRichHeadings = DeletedRichHeadings & CStr(Index) & ","
						' text1 moves up and grows by the freed height, and picLines is aligned to
						' text1's new top and height.
						text1.Top = VB6.ToPixelsUserY(VB6.FromPixelsUserY(CDbl(text1.Top), 0, 9630, 642) - VB6.FromPixelsUserHeight(CDbl(RichHeading(Index).Height), 9630, 642), 0, 9630, 642)
						text1.Height = VB6.ToPixelsUserHeight(VB6.FromPixelsUserHeight(CDbl(text1.Height), 9630, 642) + VB6.FromPixelsUserHeight(CDbl(RichHeading(Index).Height), 9630, 642), 9630, 642)
						picLines.Top = VB6.ToPixelsUserY(VB6.FromPixelsUserY(CDbl(text1.Top), 0, 9630, 642), 0, 9630, 642)
						picLines.Height = VB6.ToPixelsUserHeight(VB6.FromPixelsUserHeight(CDbl(text1.Height), 9630, 642), 9630, 642)
						Call FormResizeWork()
						CtrlEPressed = False
					End If
				End If
			End If
		End If
		If eventArgs.Control And eventArgs.Shift Then
			GoTo Hell
		End If
Hell:
		' Every other key-down that reaches this point clears CtrlEPressed, so only a Ctrl+D right
		' after Ctrl+E deletes. Ctrl+E and successful focus shortcuts return before this line.
		CtrlEPressed = False
	End Sub
	''' <summary>
	''' Ctrl+1, Ctrl+2 and Ctrl+3 focus heading boxes 1 to 3, and Ctrl+T focuses text1. It returns
	''' True only when the focus call raised no error, and a missing box shows a message and returns
	''' False. A True result makes KeyDown return before CtrlEPressed is cleared.
	''' </summary>
	Private Function CheckForFocusShiftToDiffBoxs(ByRef KeyCode As Short) As Boolean
		If KeyCode = System.Windows.Forms.Keys.D1 Then
			On Error Resume Next
			RichHeading(1).Focus()
			If Err.Number > 0 Then
				MsgBox("Heading 1 does not exist", MsgBoxStyle.Information)
				Exit Function
			End If
			CheckForFocusShiftToDiffBoxs = True
		End If
		If KeyCode = System.Windows.Forms.Keys.D2 Then
			On Error Resume Next
			RichHeading(2).Focus()
			If Err.Number > 0 Then
				MsgBox("Heading 2 does not exist", MsgBoxStyle.Information)
				Exit Function
			End If
			CheckForFocusShiftToDiffBoxs = True
		End If
		If KeyCode = System.Windows.Forms.Keys.D3 Then
			On Error Resume Next
			RichHeading(3).Focus()
			If Err.Number > 0 Then
				MsgBox("Heading 3 does not exist", MsgBoxStyle.Information)
				Exit Function
			End If
			CheckForFocusShiftToDiffBoxs = True
		End If
		If KeyCode = System.Windows.Forms.Keys.T Then
			On Error Resume Next
			text1.Focus()
			If Err.Number = 0 Then
				CheckForFocusShiftToDiffBoxs = True
			End If
		End If
	End Function
	Private Sub RichHeading_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles RichHeading.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim a As Short
		Dim es As Object
		Dim Index As Short = RichHeading.GetIndex(eventSender)
		' The result in es is not read again in this handler.
		If KeyAscii = 32 And RTFneedstobeRefreshed = True Then
			es = True
		Else
			es = False
		End If
		On Error GoTo Hell
		If Not RichHeading(Index).Visible Then
			GoTo Hell
		End If
		' Typed letters, digits and the listed punctuation mark the file unsaved. Space, Enter and
		' control characters leave the flag as it is, and a hidden box skips the check.
		If (InStr(1, "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQURSTVWXYZ1234567890^-=\~!@#$%&*()_+|~[];',./{}:<>?", Chr(KeyAscii)) > 0) Or (KeyAscii = Asc(CChar("""")) Or KeyAscii = Asc(CChar("`"))) Then
			FinalFileSaved = False
		End If
		If KeyAscii = 13 Then
			a = a + 1
		End If
Hell:
		eventArgs.KeyChar = Chr(KeyAscii)
		' A key code of 0 is marked handled, so nothing is inserted.
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub RichHeading_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles RichHeading.KeyUp
		Dim temp As Object
		Dim Index As Short
		Dim KeyCode As Short = eventArgs.KeyCode
		' Dividing KeyData by &H10000 leaves the modifier bits: Shift 1, Control 2, Alt 4. So 2
		' means Control alone.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Index = RichHeading.GetIndex(eventSender)
		If Shift = 2 Then
			Select Case KeyCode
				Case System.Windows.Forms.Keys.Right
					' Find searches the whole box from its start and selects the first space it
					' finds. Example: in "ab cd" the space at 2 is selected, so Ctrl+Right sets
					' the caret to 4. Ctrl+Left gives 2-1-1 = 0, which is not above 1, so the
					' caret is left where Find put it.
					RichHeading(Index).Find(" ", System.Windows.Forms.RichTextBoxFinds.None)
					RichHeading(Index).SelectionStart = RichHeading(Index).SelectionStart + RichHeading(Index).SelectionLength + 1
				Case System.Windows.Forms.Keys.Left
					RichHeading(Index).Find(" ", System.Windows.Forms.RichTextBoxFinds.None)
					If RichHeading(Index).SelectionStart - RichHeading(Index).SelectionLength - 1 > 1 Then
						RichHeading(Index).SelectionStart = RichHeading(Index).SelectionStart - RichHeading(Index).SelectionLength - 1
					End If
			End Select
		End If
	End Sub
End Class
