' Loads rich text into text1, changes straight double quotes, apostrophes and percent signs in
' bhaskar-font text to ChrW(&H93) or ChrW(&H91), and then makes the text one size and
' left-aligned. BoldSave walks text1 one character at a time and writes its formatting into
' RichMatterWithBoldTags as inline markers, with run ranges in BoldPosString, italicPosString,
' supPosString, subPosString and RomePosString. Those strings live on the form, and BoldSave
' clears them before it fills them. BoldSave reads whatever text1 holds, so its output shows
' setrtftext's changes only if it runs after setrtftext. quarkcomp splits "*"-delimited strings
' into edition, page and title fields.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.Compatibility

Imports System.Web.Services.Protocols
Imports System.Web.Services
Imports System.Xml.Serialization
Imports Microsoft.Web.Services2
Imports Microsoft.Web.Services2.Dime
Imports Microsoft.Web.Services2.Referral
Imports Microsoft.Web.Services2.Security
Imports Microsoft.Web.Services2.Security.Tokens
Imports Microsoft.Web.Services2.Security.Policy
Partial Friend Class frmtestvb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works on text1 in place and exits at once if text1 is disabled or hidden. text1 stays
    ''' disabled while the edits run and is enabled again on the last line.
    ''' </summary>
    Public Function setrtftext(ByRef rtftext As Object, Optional ByRef FileName As String = "") As Object

        If text1.Enabled = False Or text1.Visible = False Then Exit Function
        If txtRomanNews.Visible = True Then txtRomanNews.Visible = False
        text1.Enabled = False

        ' An empty FileName means rtftext is assigned to Text. Otherwise LoadFile, given only a
        ' path, reads the file as RTF.
        If FileName = "" Then
            text1.Text = rtftext
        Else
            text1.LoadFile(FileName)
        End If
        Dim quotestart As Int16
        ' For example, in a'b"c the double quote is at 4 and the apostrophe at 2, so quotestart
        ' becomes 2.
        quotestart = InStr(1, text1.Text, """")
        ' A zero (not found) position is taken as one past the other match, so a missing
        ' character does not win; the result is the first of ", ' and %.
        If InStr(1, text1.Text, "'") < IIf(quotestart = 0, InStr(1, text1.Text, "'") + 1, quotestart) And InStr(1, text1.Text, "'") <> 0 Then quotestart = InStr(1, text1.Text, "'")
        If InStr(1, text1.Text, "%") < IIf(quotestart = 0, InStr(1, text1.Text, "%") + 1, quotestart) And InStr(1, text1.Text, "%") Then quotestart = InStr(1, text1.Text, "%")
        While quotestart > 0
            ' InStr positions start at one and SelectionStart at zero, hence the minus one.
            Me.text1.SelectionStart = quotestart - 1
            Me.text1.SelectionLength = 1
            ' Only characters in the bhaskar font are changed. Each change swaps one character for
            ' one, so the positions found by later searches stay valid.
            If LCase(Me.text1.SelectionFont.Name) = "bhaskar" Then
                If Me.text1.SelectedText = """" Then Me.text1.SelectedText = "" & ChrW(&H93S) & ""
                If Me.text1.SelectedText = "'" Then Me.text1.SelectedText = "" & ChrW(&H91S) & ""
                If Me.text1.SelectedText = "%" Then Me.text1.SelectedText = "" & ChrW(&H91S) & ""
            End If
            ' Each branch takes its character only if its next position after quotestart is lower
            ' than both others, where a missing character counts as one past it. The three
            ' characters differ, so they never tie, and the loop ends when none is left.
            If InStr(quotestart + 1, text1.Text, """") < IIf(InStr(quotestart + 1, text1.Text, "'") = 0, InStr(quotestart + 1, text1.Text, """") + 1, InStr(quotestart + 1, text1.Text, "'")) And InStr(quotestart + 1, text1.Text, """") < IIf(InStr(quotestart + 1, text1.Text, "%") = 0, InStr(quotestart + 1, text1.Text, """") + 1, InStr(quotestart + 1, text1.Text, "%")) And InStr(quotestart + 1, text1.Text, """") <> 0 Then
                quotestart = InStr(quotestart + 1, text1.Text, """")
            ElseIf InStr(quotestart + 1, text1.Text, "'") < IIf(InStr(quotestart + 1, text1.Text, """") = 0, InStr(quotestart + 1, text1.Text, "'") + 1, InStr(quotestart + 1, text1.Text, """")) And InStr(quotestart + 1, text1.Text, "'") < IIf(InStr(quotestart + 1, text1.Text, "%") = 0, InStr(quotestart + 1, text1.Text, "'") + 1, InStr(quotestart + 1, text1.Text, "%")) And InStr(quotestart + 1, text1.Text, "'") <> 0 Then
                quotestart = InStr(quotestart + 1, text1.Text, "'")
            ElseIf InStr(quotestart + 1, text1.Text, "%") < IIf(InStr(quotestart + 1, text1.Text, """") = 0, InStr(quotestart + 1, text1.Text, "%") + 1, InStr(quotestart + 1, text1.Text, """")) And InStr(quotestart + 1, text1.Text, "%") < IIf(InStr(quotestart + 1, text1.Text, "'") = 0, InStr(quotestart + 1, text1.Text, "%") + 1, InStr(quotestart + 1, text1.Text, "'")) And InStr(quotestart + 1, text1.Text, "%") <> 0 Then
                quotestart = InStr(quotestart + 1, text1.Text, "%")
            Else
                quotestart = 0
            End If
        End While
        ' SelectionFont is Nothing when the selection mixes fonts. In that case each character is
        ' resized on its own so it keeps its own face and style.
        Me.text1.SelectionStart = 0
        Me.text1.SelectionLength = Len(text1.Text)
        Me.text1.SelectionStart = 0
        Me.text1.SelectionLength = Len(text1.Text)
        If Me.text1.SelectionFont Is Nothing Then
            Dim fontpos As Integer
            For fontpos = 0 To Len(text1.Text) - 1
                Me.text1.SelectionStart = fontpos
                Me.text1.SelectionLength = 1
                Me.text1.SelectionFont = VB6.FontChangeSize(Me.text1.SelectionFont, text1.Font.SizeInPoints)
            Next
            Me.text1.SelectionStart = 0
            Me.text1.SelectionLength = Len(text1.Text)
        Else
            Me.text1.SelectionFont = VB6.FontChangeSize(Me.text1.SelectionFont, text1.Font.SizeInPoints)
        End If
        ' The loop left a one-character selection, so everything is selected again before the
        ' alignment is set and the caret goes back to the start.
        Me.text1.SelectionAlignment = HorizontalAlignment.Left
        Me.text1.SelectionStart = 0
        Me.text1.SelectionLength = 0
        text1.Enabled = True
    End Function

    ''' <summary>
    ''' Builds RichMatterWithBoldTags from text1 one character at a time. Each run of italic,
    ''' superscript, subscript, bold or MS Sans Serif text opens with a marker (\I, \=, \*, \B, \R)
    ''' and closes with one (\I, \=, \*, \B, \S). Each run's range is added to its position string
    ''' as "start,end:", with a zero-based start and an end one past the last character.
    ''' </summary>
    Public Sub BoldSave()
        Dim i As Integer
        Dim boldstart, botlposstart As Integer
        Dim isBold As Boolean
        isBold = False
        RichMatterWithBoldTags = ""
        BoldPosString = ""
        subPosString = ""
        supPosString = ""
        italicPosString = ""
        Dim isitalic As Boolean
        Dim italicstart, italicposstart As Integer
        Dim ispossup As Boolean
        Dim possupstart, possuforgp As Integer
        isitalic = False
        ispossup = False
        Dim issubchr As Boolean
        Dim substart, subposstart As Integer
        Dim isRomeFont As Boolean
        Dim start As Int16
        issubchr = False
        isRomeFont = False
        RomePosString = ""
        Dim isRome As Boolean
        isRome = False
        ' The search for "\b" begins at \deflang1033 in the RTF, or at the first character if that
        ' word is absent.
        start = InStr(Me.text1.Rtf, "\deflang1033")
        If start = 0 Then start = 1
        ' A position minus one can never equal itself, so the first "\b" found from start sets
        ' isRome and ends the loop.
        While InStr(start, Me.text1.Rtf, "\b") > 0
            If InStr(start, Me.text1.Rtf, "\b") - 1 = InStr(start, Me.text1.Rtf, "\b") Then
                start = InStr(start, Me.text1.Rtf, "\b") + 2
            Else
                isRome = True
                Exit While
            End If
        End While
        Me.text1.SelectionStart = 0
        Me.text1.SelectionLength = Len(text1.Text)
        ' When rtfarial is True the tagging pass runs even if no "\b" was found.
        If IsDBNull(text1.SelectionCharOffset) Then
        ElseIf rtfarial = True Then
            isRome = True
        End If
        If isRome = True Then
            subPosString = ""
            supPosString = ""
            Me.text1.SelectionStart = 0
            ' Example: in "ab cd" with only "cd" bold, \B goes in before c at i=3. When the loop
            ' ends the run is still open, so the code after the loop adds the closing \B and
            ' "3,5:".
            For i = 0 To Len(text1.Text) - 1
                Me.text1.SelectionStart = i
                Me.text1.SelectionLength = 1
                If Me.text1.SelectionFont.Italic = True Then
                    If isitalic = False Then
                        italicstart = i
                        RichMatterWithBoldTags &= "\I"
                    End If
                    isitalic = True
                ElseIf isitalic = True Then
                    italicposstart = i
                    isitalic = False
                    italicPosString &= italicstart & "," & italicposstart & ":"

                    RichMatterWithBoldTags &= "\I"
                End If
                ' SelectionCharOffset 10 counts as superscript and -10 as subscript. Any other
                ' offset ends an open run.
                If Me.text1.SelectionCharOffset = 10 Then
                    If ispossup = False Then
                        possuforgp = i
                        RichMatterWithBoldTags &= "\="
                    End If
                    ispossup = True
                ElseIf ispossup = True Then
                    possupstart = i
                    ispossup = False
                    supPosString &= possuforgp & "," & possupstart & ":"

                    RichMatterWithBoldTags &= "\="
                End If
                If Me.text1.SelectionCharOffset = -10 Then
                    If issubchr = False Then
                        subposstart = i
                        RichMatterWithBoldTags &= "\*"
                    End If
                    issubchr = True
                ElseIf issubchr = True Then
                    substart = i
                    issubchr = False
                    subPosString &= subposstart & "," & substart & ":"

                    RichMatterWithBoldTags &= "\*"
                End If

                If Me.text1.SelectionFont.Bold = True Then
                    If isBold = False Then
                        boldstart = i
                        RichMatterWithBoldTags &= "\B"
                    End If
                    isBold = True
                ElseIf isBold = True Then
                    botlposstart = i
                    isBold = False
                    BoldPosString &= boldstart & "," & botlposstart & ":"

                    RichMatterWithBoldTags &= "\B"
                End If
                If Me.text1.SelectionFont.Name = "MS Sans Serif" Then
                    If isRomeFont = False Then
                        RomeStart = i
                        RichMatterWithBoldTags &= "\R"
                    End If
                    isRomeFont = True
                ElseIf isRomeFont = True Then
                    RomeEnd = i
                    isRomeFont = False

                    RomePosString &= RomeStart & "," & RomeEnd & ":"
                    RichMatterWithBoldTags &= "\S"
                End If


                ' Every closing and opening marker for index i is written before the character
                ' itself. An empty selection writes vbCrLf and also skips the next index.
                If Me.text1.SelectedText = "" Then
                    RichMatterWithBoldTags &= vbCrLf
                    i = i + 1
                ElseIf Me.text1.SelectedText = " " Then
                    RichMatterWithBoldTags &= text1.SelectedText
                ElseIf LCase(Me.text1.SelectionFont.Name) = "bhaskar" Then
                    ' Adding a space and then trimming leaves just the changed character, so
                    ' bhaskar quotes match the characters setrtftext writes.
                    RichMatterWithBoldTags &= Trim(Replace(Replace(" " & Me.text1.SelectedText, """", "" & ChrW(&H93S) & ""), "'", "" & ChrW(&H91S) & ""))
                Else
                    ' Backslashes are doubled so that a literal backslash cannot be read as one of
                    ' the markers.
                    RichMatterWithBoldTags &= Replace(text1.SelectedText, "\", "\\")
                End If
            Next
        Else
            RichMatterWithBoldTags = text1.Text
        End If
        ' Removes the last character while a vbCr or vbLf is the second-to-last. For example,
        ' "abc" & vbCrLf loses its vbLf here and its vbCr at the end of the method. This runs
        ' before the closing markers are added, so they come after the stripped text.
        While Len(RichMatterWithBoldTags) - 1 = InStrRev(RichMatterWithBoldTags, vbCr) Or Len(RichMatterWithBoldTags) - 1 = InStrRev(RichMatterWithBoldTags, vbLf)
            RichMatterWithBoldTags = VBLEFT(RichMatterWithBoldTags, Len(RichMatterWithBoldTags) - 1)
        End While
        ' A run still open at the end closes at Len(text1.Text). Closers here come in the order
        ' sub, sup, bold, MS Sans Serif, italic.
        If issubchr = True Then
            RichMatterWithBoldTags &= "\*"
            subPosString &= subposstart & "," & Len(Me.text1.Text) & ":"
        End If
        If ispossup = True Then
            RichMatterWithBoldTags &= "\="
            supPosString &= possuforgp & "," & Len(Me.text1.Text) & ":"
        End If
        If isBold = True Then
            RichMatterWithBoldTags &= "\B"
            BoldPosString &= boldstart & "," & Len(Me.text1.Text) & ":"
        End If
        If isRomeFont = True Then
            RichMatterWithBoldTags &= "\S"
            RomePosString &= RomeStart & "," & Len(Me.text1.Text) & ":"
        End If
        If isitalic = True Then
            RichMatterWithBoldTags &= "\I"
            italicPosString &= italicstart & "," & Len(Me.text1.Text) & ":"
        End If
        If VBRIGHT(RichMatterWithBoldTags, 1) = vbCr Then
            RichMatterWithBoldTags = VBLEFT(RichMatterWithBoldTags, Len(RichMatterWithBoldTags) - 1)

        End If
    End Sub

	 ''' <summary>
	 ''' Only the first three "*" fields of ed and edtmp are used, and later fields are ignored. For
	 ''' example, "E1*P3*Front" sets edstr "E1", pagestr "P3" and titlestr "Front". With fewer
	 ''' fields, pagestr or titlestr keep their earlier values.
	 ''' </summary>
	 Public Sub quarkcomp(Optional ByRef ed As String = "", Optional ByRef edtmp As String = "", Optional ByRef sd As String = "", Optional ByRef sdtmp As String = "")
		Dim edstrarr() As String
		Dim i, edstrarrcnt As Short
		Dim edstrtmparr() As String
		Dim edstrtmparrcnt As Short
		If Trim(ed) <> "" Then
			pageass = True
			edstrarr = Split(ed, "*")
			edstrarrcnt = UBound(edstrarr)
			For i = LBound(edstrarr) To edstrarrcnt
				If i = 0 Then
					edstr = edstrarr(0)
				ElseIf i = 1 Then 
					pagestr = edstrarr(1)
				ElseIf i = 2 Then 
					titlestr = edstrarr(2)
				End If
			Next 
		Else
			' A blank ed clears pageass, edstrcode and edstrtmp, but edstr, pagestr and titlestr
			' keep their old values.
			pageass = False
			edstrcode = ""
			edstrtmp = ""
		End If
		If Trim(edtmp) <> "" Then
			edstrtmparr = Split(edtmp, "*")
			edstrtmparrcnt = UBound(edstrtmparr)
			For i = LBound(edstrtmparr) To edstrtmparrcnt
				If i = 0 Then
					edstrtmp = edstrtmparr(0)
				ElseIf i = 1 Then 
					pgstrtmp = edstrtmparr(1)
				ElseIf i = 2 Then 
					titlestrtmp = edstrtmparr(2)
				End If
			Next 
		Else
			edstrtmp = ""
			pgstrtmp = ""
			titlestrtmp = ""
		End If
		Exit Sub
	End Sub

    ''' <summary>
    ''' On every tick, shows the name of the control that has focus in a modal message box.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        MessageBox.Show(Me.ActiveControl.Name)
    End Sub
    Private Sub MainMenu1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MainMenu1.ItemClicked

    End Sub

    Private Sub text1_TextChanged_1(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' This text1.TextChanged handler is empty, so the edits in setrtftext do nothing extra here.
    ''' </summary>
    Private Sub text1_TextChanged_2(ByVal sender As Object, ByVal e As System.EventArgs) Handles text1.TextChanged

    End Sub

    Private Sub ChkHideText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkHideText.CheckedChanged

    End Sub
End Class
