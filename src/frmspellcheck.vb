' Checks the story in a rich text box word by word against a dictionary file, selecting each word
' that is neither in the file nor on the Ignore All list and listing suggestions for it. Load
' reads the file once into dictwords (for suggestions) and dictwordlines (for lookups), then calls
' checkword, which scans from the character position in prevwrd and stops at the first unknown
' word. The Ignore, Ignore All, Change and Add buttons update that state and call checkword again
' to resume. Showing a word in TxtWordto fills listsuggestion, and picking a suggestion copies it
' to TextBox1 for Change. When the scan passes the end, Timer1 closes the form, and closing resets
' the story to black unless Tag holds editortv.
Imports System.IO

Public Class frmspellcheck
    ''' <summary>
    ''' The story split on spaces only; wordignour and nextword index it with strt, while checkword
    ''' reads the text directly.
    ''' </summary>
    Dim words(0) As String
    Dim dictwords(0) As String
    Dim replacearr(0) As String
    ''' <summary>
    ''' Starts with one empty slot. Ignore All writes at the old upper bound and then grows the
    ''' array, so the last slot always stays empty.
    ''' </summary>
    Dim ignorearr(0) As String
    Public strt As Integer = 0
    Dim selpos As Integer = 0
    ''' <summary>
    ''' checkword keeps here the 1-based character position where the next word starts. nextword
    ''' instead stores an index into words.
    ''' </summary>
    Dim prevwrd As Integer = 1
    Dim dictinfo As String
    ' dictinfo as whole lines (dictlines), made once per load or Add, not for every word checked.
    Dim dictwordlines As String
    ''' <summary>
    ''' Built from the startup folder, filepathspretor and the file name. Load and Add both read
    ''' this file, and Add appends to it.
    ''' </summary>
    Dim dictpath As String = Application.StartupPath & filepathspretor & "dicthindi1.txt"

    ''' <summary>
    ''' The editor whose story is checked: the TV editor when it opened this form (it puts itself
    ''' in Tag, editortv.TSspellCheck_Click), else the story editor in the global edit, which this
    ''' name stands for in the code below.
    ''' </summary>
    Private Function edit() As storybox
        ' A new storybox is built on every call, so each edit.txtstory reads Tag again.
        Return New storybox With {.txtstory = If(TypeOf Tag Is editortv, DirectCast(Tag, editortv).txtstory, Module1.edit.txtstory)}
    End Function

    Private Class storybox
        Public Property txtstory As RichTextBox
    End Class

    Private Sub frmspellcheck_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Open the file to read from.
        Dim sr As StreamReader = New StreamReader(dictpath)
        ' If the file is missing, the StreamReader constructor throws, and Load does not catch it.
        dictinfo = sr.ReadToEnd()
        dictwords = Split(dictinfo, vbLf)
        dictwordlines = dictlines(dictinfo)
        sr.Close()
        sr.Dispose()

        selpos = 0
        prevwrd = 1
        ' Scanning restarts from the first character each time the form loads.
        words = edit.txtstory.Text.Split(" ")
        checkword(False)
        windowpos()
        TxtWordto.Font = New Font(regionalfont, regionalfontsize, FontStyle.Regular)
        TxtWordto.ForeColor = Color.Red
        listsuggestion.Font = New Font(regionalfont, regionalfontsize, FontStyle.Regular)
        ' Keeps the dialog above the editor while words are selected there.
        Me.TopMost = True

    End Sub

    Private Sub checkword(ByVal first As Boolean)
        ' The scan below never reads words, so clearing it here does not change where checking
        ' resumes.
        If first = True Then words = Nothing
        If (edit.txtstory.Text() = "") Then
            MsgBox("There is no story in Editor", MsgBoxStyle.Exclamation, "Editor")
            Me.Close()
            Exit Sub
        End If

        Dim nxtpos, prevpos As Integer
        nxtpos = 0
        prevpos = 0
        Dim gettextwrd As String = ""
        ' Worked example with text "ab cd": InStr(1, " ") gives 3, so the Substring(0, 2) below is
        ' "ab" and prevwrd becomes 4. On the next pass no space is left, so nxtpos becomes 6,
        ' giving "cd" and prevwrd 7. After that, InStr returns 0 and 7 > 5, so the loop ends.
        nxtpos = InStr(prevwrd, edit.txtstory.Text(), " ")
        ' With no space left, the end of the text ends the last word.
        If nxtpos = 0 And prevwrd <= Len(edit.txtstory.Text()) Then nxtpos = Len(edit.txtstory.Text()) + 1

        ' Whichever of space or line feed comes first ends the word, but only when a line feed
        ' exists further on.
        If nxtpos > InStr(prevwrd, edit.txtstory.Text(), vbLf) And InStr(prevwrd, edit.txtstory.Text(), vbLf) > 0 Then nxtpos = InStr(prevwrd, edit.txtstory.Text(), vbLf)

        While nxtpos > 0
            prevpos = prevwrd - 1
            If prevpos < 0 Then prevpos = 0
            gettextwrd = edit.txtstory.Text.Substring(prevpos, nxtpos - prevwrd)
            ' An empty token, as from two spaces in a row, is passed over without a lookup.

            gettextwrd = gettextwrd.Replace(vbCr, "").Replace(vbLf, "")
            ' Set before the dictionary check, so Ignore can simply call checkword again and the
            ' scan resumes after the word now shown.
            prevwrd = nxtpos + 1

            ' The match is against whole lines of the dictionary, ignoring CR and a trailing space.
            ' Words set to Ignore All are passed over.
            If gettextwrd <> "" AndAlso Array.IndexOf(ignorearr, gettextwrd) < 0 AndAlso Not isdictword(dictwordlines, gettextwrd, CompareMethod.Binary) Then
                TxtWordto.Text = gettextwrd
                ' prevpos is the 0-based start of the word, which is the index RichTextBox
                ' selection uses.
                selpos = prevpos
                edit.txtstory().SelectionStart = selpos
                edit.txtstory().SelectionLength = gettextwrd.Length
                Exit Sub
            End If

            nxtpos = InStr(prevwrd, edit.txtstory.Text(), " ")
            If nxtpos = 0 And prevwrd <= Len(edit.txtstory.Text()) Then nxtpos = Len(edit.txtstory.Text()) + 1
            If nxtpos > InStr(prevwrd, edit.txtstory.Text(), vbLf) And InStr(prevwrd, edit.txtstory.Text(), vbLf) > 0 Then nxtpos = InStr(prevwrd, edit.txtstory.Text(), vbLf)

        End While
        MsgBox("spell complete ")
        ' The form is closed by the timer tick rather than here.
        Timer1.Enabled = True

    End Sub
    Private Sub Btn_ignore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ignore.Click
        ' prevwrd already points past the shown word, so nothing else is needed.
        checkword(False)
    End Sub

    Private Sub Btn_ignoreAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ignoreAll.Click
        Dim n As Integer = UBound(ignorearr)
        ReDim Preserve ignorearr(n + 1)
        ignorearr(n) = TxtWordto.Text
        checkword(False)
    End Sub

    Private Sub Btn_change_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_change.Click
        Try
            ' An empty replacement does nothing and leaves the scan position where it was.
            Dim Str As String = TextBox1.Text.TrimEnd(ChrW(13))
            If Str = "" Then Exit Sub
            ' The saved scan position moves by the change in length of the replaced word.
            prevwrd = prevwrd + Str.Length - edit.txtstory().SelectionLength
            ' The vbCr is appended because wordReplace drops the last character of its argument.
            ' Any exception in this handler is swallowed, and the scan does not advance.
            wordReplace(Str & vbCr)
            words = edit.txtstory.Text.Split(" ")
            checkword(False)
        Catch ex As Exception
        End Try

    End Sub
    Public Sub wordReplace(ByVal replaceword As String)
        Dim cutword As String
        ' Drops the last character, so every caller must append one extra character.
        ' replaceAllWord passes repwd unchanged, so its last character is lost too.
        cutword = Mid(replaceword, 1, replaceword.Length - 1)
        edit.txtstory().SelectedText = "" & cutword & ""
    End Sub
    ' The dictionary text with every line between line feeds, without CR or a trailing space.
    Private Function dictlines(ByVal dict As String) As String
        ' Example: "ab \r\ncd" becomes "\nab \ncd\n" once CR is removed and the text is wrapped,
        ' then "\nab\ncd\n". Only one trailing space per line is removed.
        Return Replace(vbLf & Replace(dict, vbCr, "") & vbLf, " " & vbLf, vbLf)
    End Function
    Private Function isdictword(ByVal lines As String, ByVal wrd As String, ByVal cmp As CompareMethod) As Boolean
        ' With lines "\nab\ncd\n", "ab" matches but "a" does not, because the LF on each side
        ' requires the whole line.
        Return InStr(1, lines, vbLf & wrd & vbLf, cmp) > 0
    End Function
    Sub wordignour()
        ' Reaching the upper bound of words ends the check, even though that element itself has
        ' not been checked.
        If strt >= UBound(words) Then
            MsgBox("Spelling check has complete", MsgBoxStyle.Information, "Editor")
            Me.Close()
        Else
            ' Only runs once Ignore All has grown the array past its first empty slot. A match
            ' moves strt forward and recurses, so a run of ignored words is skipped in one call.
            If UBound(ignorearr) > 0 Then
                For i As Integer = 0 To UBound(ignorearr)
                    If words(strt) = ignorearr(i) Then
                        strt = strt + 1
                        wordignour()
                        Exit For
                    End If
                Next i
            End If
        End If
    End Sub
    Sub nextword()

        wordignour()
        If strt >= UBound(words) Then
            Me.Close()
            Exit Sub
        End If
        Dim indx As Integer
        indx = edit.txtstory.Text.IndexOf(words(strt))
        If indx <= selpos Then
            ' When the first occurrence is not past the current selection, the search starts after
            ' the previous word instead.
            indx = edit.txtstory.Find(words(strt), selpos + words(prevwrd).Length(), RichTextBoxFinds.MatchCase)
        End If
        ' A word that is not found, or is found at position 0, leaves the selection and strt
        ' unchanged.
        If indx <= 0 Then
            Exit Sub
        End If
        TxtWordto.Text = words(strt)

        edit.txtstory().SelectionStart = selpos
        edit.txtstory().SelectionLength = words(prevwrd).Length

        ' The previous word goes back to black before the new one is marked red.
        edit.txtstory().SelectionColor = Color.Black

        edit.txtstory().SelectionStart = indx
        edit.txtstory().SelectionLength = words(strt).Length
        edit.txtstory().SelectionColor = Color.Red
        selpos = indx
        prevwrd = strt
        strt = strt + 1


    End Sub

    Private Sub Btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_add.Click
        ' The file is re-read here, so words added outside this form since Load also count as
        ' existing.
        Dim sr As StreamReader = New StreamReader(dictpath)
        Dim strread As String
        strread = sr.ReadToEnd()
        sr.Close()
        sr.Dispose()
        ' The check looks for the word as a whole line, with or without a trailing space;
        ' CompareMethod.Text ignores case.
        If isdictword(dictlines(strread), TxtWordto.Text, CompareMethod.Text) Then
            MsgBox("Word is already exists", MsgBoxStyle.Exclamation, "Editor")
            checkword(False)
            Exit Sub
        End If
        Dim objwriter As New System.IO.StreamWriter(dictpath, True)
        objwriter.Write(TxtWordto.Text & vbCrLf)
        objwriter.Close()
        ' The in-memory copy is rebuilt to match the appended file, so later lookups see the new
        ' word without reading the file again.
        dictinfo = strread & vbCrLf & TxtWordto.Text & vbCrLf
        dictwords = Split(dictinfo, vbLf)
        dictwordlines = dictlines(dictinfo)
        ' prevwrd already points past the added word, so the scan continues from there.
        checkword(True)
    End Sub

    Private Sub TxtWordto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtWordto.TextChanged

        suggestions(TxtWordto.Text)
        If listsuggestion.Items.Count > 0 Then listsuggestion.SelectedIndex = 0
    End Sub
    Sub suggestions(ByVal word)
        Try
            Dim t, i, word2, word3, word4 As Object
            Dim word1 As String
            Dim chk1, chk2, chk3, chk4 As String
            Dim j As Object
            Dim m As Short

            t = 1

            ' These characters are stripped before matching, so suggestions are found by the
            ' remaining characters only.
            word = Replace(word, "Ù", "")
            word = Replace(word, "ü", "")
            word = Replace(word, "a", "")
            word = Replace(word, "c", "")
            word = Replace(word, "e", "")
            word = Replace(word, "i", "")
            word = Replace(word, "k", "")
            word = Replace(word, "m", "")
            word = Replace(word, "j", "")
            word = Replace(word, "È", "")
            word = Replace(word, "Ë", "")
            word = Replace(word, "Í", "")
            word = Replace(word, "Ð", "")
            word = Replace(word, "Ò", "")
            word = Replace(word, "×", "")
            word = Replace(word, "û", "")
            word = Replace(word, "Y", "")
            word = Replace(word, "X", "")
            word = Replace(word, ",", "")
            word = Replace(word, "Ü", "")

            word1 = word

            ' When word is too short, word2, word3 and word4 stay Nothing. VB compares Nothing
            ' equal to "", so the groups below get no entries for them.
            If Len(word) > 2 Then
                word2 = VBLEFT(word, Len(word) - 1)
            End If
            If Len(word) > 3 Then
                word3 = VBLEFT(word, Len(word) - 2)
            End If

            If Len(word) > 4 Then
                word4 = VBLEFT(word, Len(word) - 3)
            End If

            ' ElseIf puts each entry in at most one group, the longest prefix that matches, and
            ' groups are listed in that order. Every entry is scanned.
            For i = 0 To UBound(dictwords)
                If InStr(dictwords(i), word1) > 0 And word1 <> "" Then
                    chk1 = chk1 + dictwords(i) + ","
                ElseIf InStr(dictwords(i), word2) > 0 And word2 <> "" Then
                    chk2 = chk2 + dictwords(i) + ","
                ElseIf InStr(dictwords(i), word3) > 0 And word3 <> "" Then
                    chk3 = chk3 + dictwords(i) + ","
                ElseIf InStr(dictwords(i), word4) > 0 And word4 <> "" Then
                    chk4 = chk4 + dictwords(i) + ","
                End If
            Next i

            ' Entries are joined with commas and split again. Blank pieces are skipped, and
            ' because the loop exits once m exceeds 40, at most 41 suggestions are listed.
            Dim str, arrstr() As String
            str = chk1 + chk2 + chk3 + chk4
            arrstr = Split(str, ",")
            listsuggestion.Items.Clear()
            For j = 0 To UBound(arrstr)
                If Trim(arrstr(j)) <> "" Then
                    listsuggestion.Items.Add(arrstr(j))
                    m = m + 1
                End If
                If m > 40 Then Exit For
            Next j
        Catch ex As Exception
            MsgBox("suggestions" + ex.Message)
            getfunction.createLogFile("frmspellcheck_suggestions :" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Has no body, so it always returns False. Load ignores the result.
    ''' </summary>
    Function windowpos() As Boolean
    End Function


    Private Sub frmspellcheck_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The TV script keeps its segment colours (CG, voice-over, comment, video).
        If TypeOf Tag Is editortv Then Exit Sub
        ' Clears the red marking that nextword leaves on words.
        edit.txtstory().SelectionStart = 0
        edit.txtstory().SelectionLength = edit.txtstory.Text.Length
        edit.txtstory().SelectionColor = Color.Black

    End Sub

    Private Sub Btn_cls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_cls.Click
        ' Me.Close raises FormClosed, which repeats this same recolouring for a non-TV editor.
        If TypeOf Tag Is editortv Then Me.Close() : Exit Sub
        edit.txtstory().SelectionStart = 0
        edit.txtstory().SelectionLength = edit.txtstory.Text.Length
        edit.txtstory().SelectionColor = Color.Black
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Undoes the last edit in the story box, such as a Change.
        edit.txtstory.Undo()
    End Sub
    Sub replaceAllWord(ByVal serchingword As String, ByVal repwd As String, ByVal startsrch As Integer, Optional ByVal flag As Boolean = False)
        Dim indx As Integer
        indx = InStr(startsrch, edit.txtstory.Text() + " ", serchingword)
        If indx = 0 Then Exit Sub
        ' The recursive call runs before this occurrence is replaced, so replacements go from the
        ' last match back to the first and earlier positions stay valid. For "a b a", the match at
        ' 5 is replaced before the match at 1. Recursive calls always take flag as False, so flag
        ' = True skips only the first match at or after startsrch.
        replaceAllWord(serchingword, repwd, indx + 1)
        If Not flag Then
            edit.txtstory().SelectionStart = indx - 1
            edit.txtstory().SelectionLength = serchingword.Length
            wordReplace(repwd)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so that the tick closes the form only once.
        Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub listsuggestion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listsuggestion.SelectedIndexChanged
        ' TextBox1 holds the replacement that Change writes over the selection.
        TextBox1.Text = ""
        TextBox1.Text = listsuggestion.Text
    End Sub
End Class
