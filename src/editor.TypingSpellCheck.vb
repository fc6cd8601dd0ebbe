' Checks spelling as the user types or moves the caret through a rich text box, and marks suspect
' words with a wavy underline. On Space or Return it takes the word that ends at the caret, strips
' punctuation, and looks it up in dictinfoarr. A word not found there is underlined and, if
' enabled, may be replaced from the tbl_autocorrect_word table through conn. A word found there
' but also listed in dictrefarr gets the second underline style, and any other word has its
' underline cleared. On arrow keys, while editvar is True, it takes the word around the caret
' instead and checks it against the delimited dictinfo string.
Partial Public Class editor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Positions come from txtstory.SelectionStart, while text and selection go through the
    ''' late-bound sender, so offsets only line up when sender is txtstory itself. On Windows,
    ''' underlining is done by setting SelectionUnderlineStyle on the current selection; otherwise
    ''' Dunderline(sender, True/False) is called.
    ''' </summary>
    Public Sub getspellword(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            Dim cursplit As String = ""

            ' Both underline helpers are built on sender at every call, so no underline state
            ' carries over from one key event to the next.
            Dim unl As Underline1 = New Underline1(sender)
            Dim unl2 As Underline2 = New Underline2(sender)
            ' Only Space and Return close a word for checking. Other keys fall through to the
            ' arrow-key test below.
            If e.KeyCode = Keys.Space Or e.KeyCode = Keys.Return Then

                Dim curr As Integer
                curr = txtstory.SelectionStart

                Dim strposition As Integer
                Dim strposition1 As Integer
                ' A caret at 0 has no word before it, so nothing is checked. Both searches start
                ' at curr - 1 and look backward, so the character at the caret itself is never a
                ' separator.
                If curr <> 0 Then
                    strposition = sender.Text.LastIndexOf(" ", curr - 1)
                    strposition1 = sender.Text.LastIndexOf(vbLf, curr - 1)
                    If strposition < 0 Then

                        If strposition1 >= 0 Then
                            ' With no space before the caret, the word starts one past the last
                            ' line feed, or at 0 when there is none. For "ab" with the caret at 2,
                            ' strposition is 0 and cursplit is "ab".
                            strposition = strposition1 + 1
                        Else
                            strposition = 0
                        End If
                        If strposition > curr Then
                            Exit Sub
                        End If
                        If strposition >= 0 Then
                            ' Tokens shorter than two characters are skipped. For "a" with the
                            ' caret at 1, curr - strposition is 1 and the sub exits.
                            If curr - strposition < 2 Then
                                Exit Sub
                            Else
                                cursplit = sender.Text.Substring(strposition, curr - strposition)
                            End If
                            If cursplit.Trim = "" Then
                                Exit Sub
                            Else


                                ' The lookup key has the danda, comma, hyphen, colon, right single
                                ' quote, parentheses and period removed, so "word," is looked up
                                ' as "word". A negative index means the word is unknown and gets
                                ' flagged.
                                If Array.IndexOf(dictinfoarr, cursplit.Replace("।", "").Replace(",", "").Replace("-", "").Replace(":", "").Replace("’", "").Replace(")", "").Replace("(", "").Replace(".", "")) < 0 Then


                                    ' The selection uses the unstripped length, so any punctuation
                                    ' attached to the word is underlined with it.
                                    sender.Select(strposition, cursplit.Length)

                                    If OpratingSystem = "Window" Then
                                        unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.Wave
                                    Else
                                        Dunderline(sender, True)
                                    End If
                                    ' Collapsing the selection to the caret and resetting the
                                    ' style there keeps the next typed characters from taking on
                                    ' the wave underline.
                                    sender.Select(curr, 0)
                                    If OpratingSystem = "Window" Then
                                        unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.None
                                    Else
                                        Dunderline(sender, False)
                                    End If
                                    ' Autocorrect runs only when wordautocorrect is "Y" and the
                                    ' raw token, punctuation included, is in dictautocorrectarr.
                                    If wordautocorrect = "Y" Then
                                        If Array.IndexOf(dictautocorrectarr, cursplit) >= 0 Then

                                            Dim Tu As String
                                            Dim Bu As String
                                            Dim nl As Integer
                                            Dim k As Integer

                                            Bu = txtstory.Text

                                            ' The caret is read again from txtstory, and the word
                                            ' is rebuilt from its text rather than reusing
                                            ' cursplit.
                                            curr = txtstory.SelectionStart
                                            nl = Bu.IndexOf(vbLf, edit.txtstory.SelectionStart)
                                            If curr > nl And nl > 0 Then
                                                curr = nl
                                            End If
                                            If curr > 1 Then
                                                k = Bu.LastIndexOf(" ", curr - 1)
                                                k = Math.Max(k, Bu.LastIndexOf(vbLf, curr - 1))
                                                Tu = Bu.Substring(k + 1, curr - k - 1)
                                            Else
                                                curr = edit.txtstory.Text.Length
                                                k = Bu.LastIndexOf(" ", curr - 1)
                                                Tu = Bu.Substring(k + 1, curr - k - 1)
                                            End If

                                            ' Selecting exactly the rebuilt word lets the
                                            ' SelectedText assignment below replace it in place.
                                            txtstory.Select(k + 1, curr - k - 1)

                                            Dim ds As New DataSet
                                            Dim query As String
                                            ' Single quotes are doubled so the word stays inside
                                            ' the SQL string literal. The N prefix marks it as a
                                            ' Unicode literal, and the word is trimmed before it
                                            ' goes in.
                                            query = "select correctedword from tbl_autocorrect_word where word=N'" & Tu.Replace("'", "''").Trim & "'"
                                            ds = conn.getqueryresult(query)
                                            ' When a row comes back, the first column of the first
                                            ' row replaces the selected word.
                                            If ds.Tables(0).Rows.Count > 0 Then
                                                txtstory.SelectedText = (ds.Tables(0).Rows(0))(0).ToString()
                                                txtstory.SelectedText = ""
                                            Else


                                                txtstory.SelectedText = ""

                                            End If
                                        End If
                                    End If
                                Else
                                    ' A word found in the dictionary is then checked against
                                    ' dictrefarr, using the same stripped key. If it is listed
                                    ' there, it is marked through the second underline helper.
                                    If Array.IndexOf(dictrefarr, cursplit.Replace("।", "").Replace(",", "").Replace("-", "").Replace(":", "").Replace("’", "").Replace(")", "").Replace("(", "").Replace(".", "")) >= 0 Then
                                        sender.Select(strposition, cursplit.Length)

                                        If OpratingSystem = "Window" Then
                                            unl2.SelectionUnderlineStyle = Underline2.UnderlineStyle.Wave
                                        Else
                                            Dunderline(sender, True)
                                        End If
                                        ' The style is reset at the collapsed caret through the
                                        ' first helper, not the second.
                                        sender.Select(curr, 0)
                                        If OpratingSystem = "Window" Then
                                            unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.None
                                        Else
                                            Dunderline(sender, False)
                                        End If
                                    Else
                                        ' A word in the dictionary but not in dictrefarr has its
                                        ' underline cleared, which removes a mark left from an
                                        ' earlier check. The style is cleared again at the caret.
                                        sender.Select(strposition, cursplit.Length)
                                        If OpratingSystem = "Window" Then
                                            unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.None
                                        Else
                                            Dunderline(sender, False)
                                        End If
                                        sender.Select(curr, 0)
                                        If OpratingSystem = "Window" Then
                                            unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.None
                                        Else
                                            Dunderline(sender, False)
                                        End If

                                    End If
                                End If
                            End If

                        End If

                    Else
                        ' A line break after the last space means the word starts on the new line,
                        ' one past its line feed (the box's text breaks lines with LF alone).
                        ' Otherwise it starts one past the space. For "ab cd" with the caret at 5,
                        ' the space is at 2, the word starts at 3 and cursplit is "cd".
                        If strposition1 > strposition Then
                            strposition = strposition1 + 1
                        Else
                            strposition = strposition + 1
                        End If
                        If strposition > curr Then
                            Exit Sub
                        End If
                        ' Single-character tokens are skipped here too. With the space at 2 in "ab
                        ' c" and the caret at 4, the word starts at 3 and the length is 1.
                        If curr - strposition < 2 Then
                            Exit Sub
                        End If
                        cursplit = sender.Text.Substring(strposition, curr - strposition)
                        If cursplit.Trim = "" Then
                            Exit Sub
                        Else


                            ' Same stripped lookup as the no-space path: an unknown word is
                            ' underlined over its full unstripped length, then the style is reset
                            ' at the caret.
                            If Array.IndexOf(dictinfoarr, cursplit.Replace("।", "").Replace(",", "").Replace("-", "").Replace(":", "").Replace("’", "").Replace(")", "").Replace("(", "").Replace(".", "")) < 0 Then


                                sender.Select(strposition, cursplit.Length)

                                If OpratingSystem = "Window" Then
                                    unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.Wave
                                Else
                                    Dunderline(sender, True)
                                End If


                                sender.Select(curr, 0)
                                If OpratingSystem = "Window" Then
                                    unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.None
                                Else
                                    Dunderline(sender, False)
                                End If

                                ' The autocorrect steps repeat the no-space path: the raw token
                                ' must be in dictautocorrectarr, and the database is then asked
                                ' for a replacement.
                                If wordautocorrect = "Y" Then
                                    If Array.IndexOf(dictautocorrectarr, cursplit) >= 0 Then

                                        Dim Tu, Bu As String
                                        Dim nl As Integer
                                        Dim k As Integer

                                        Bu = txtstory.Text

                                        curr = txtstory.SelectionStart
                                        nl = Bu.IndexOf(vbLf, edit.txtstory.SelectionStart)
                                        If curr > nl And nl > 0 Then
                                            curr = nl
                                        End If
                                        ' The word runs from one past the last space or line feed
                                        ' before the caret up to the caret. With neither, k is -1 and the
                                        ' word starts at 0. For "ab cd" with the caret at 5, k is
                                        ' 2 and Tu is "cd". A caret at 0 or 1 uses the end of the
                                        ' text as the word's end instead.
                                        If curr > 1 Then
                                            k = Bu.LastIndexOf(" ", curr - 1)
                                            k = Math.Max(k, Bu.LastIndexOf(vbLf, curr - 1))
                                            Tu = Bu.Substring(k + 1, curr - k - 1)
                                        Else
                                            curr = edit.txtstory.Text.Length
                                            k = Bu.LastIndexOf(" ", curr - 1)
                                            Tu = Bu.Substring(k + 1, curr - k - 1)
                                        End If

                                        ' The selected span runs from k + 1 to curr, the same span
                                        ' that Tu was cut from.
                                        txtstory.Select(k + 1, curr - k - 1)

                                        Dim ds As New DataSet
                                        Dim query As String
                                        query = "select correctedword from tbl_autocorrect_word where word=N'" & Tu.Replace("'", "''").Trim & "'"
                                        ds = conn.getqueryresult(query)
                                        If ds.Tables(0).Rows.Count > 0 Then
                                            txtstory.SelectedText = (ds.Tables(0).Rows(0))(0).ToString()
                                            txtstory.SelectedText = ""
                                        Else


                                            txtstory.SelectedText = ""

                                        End If
                                    End If
                                End If
                            Else
                                ' The reference list is checked the same way as above. The wave is
                                ' set through the second helper and cleared at the caret through
                                ' the first.
                                If Array.IndexOf(dictrefarr, cursplit.Replace("।", "").Replace(",", "").Replace("-", "").Replace(":", "").Replace("’", "").Replace(")", "").Replace("(", "").Replace(".", "")) >= 0 Then
                                    sender.Select(strposition, cursplit.Length)

                                    If OpratingSystem = "Window" Then
                                        unl2.SelectionUnderlineStyle = Underline2.UnderlineStyle.Wave
                                    Else
                                        Dunderline(sender, True)
                                    End If
                                    sender.Select(curr, 0)
                                    If OpratingSystem = "Window" Then
                                        unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.None
                                    Else
                                        Dunderline(sender, False)
                                    End If
                                Else
                                    ' The underline is cleared on both the word and the caret
                                    ' position, so an earlier wave on this word is removed.
                                    sender.Select(strposition, cursplit.Length)
                                    If OpratingSystem = "Window" Then
                                        unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.None
                                    Else
                                        Dunderline(sender, False)
                                    End If
                                    sender.Select(curr, 0)
                                    If OpratingSystem = "Window" Then
                                        unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.None
                                    Else
                                        Dunderline(sender, False)
                                    End If

                                End If
                            End If
                        End If

                    End If
                End If
            End If

            ' Arrow keys recheck the word the caret has moved into, but only while editvar is
            ' True.
            If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then

                If editvar = True Then

                    Dim currloc, startloc, endloc As Integer

                    currloc = txtstory.SelectionStart
                    ' A caret at 0 is left alone.
                    If currloc = 0 Then
                        Exit Sub
                    End If
                    Dim strStart, strStart1 As Integer
                    ' The word's end is found by searching forward from the caret for the next
                    ' space and the next CR LF pair. Unlike the typing path, this part treats line
                    ' breaks as CR LF.
                    strStart = sender.Text.IndexOf(" ", currloc)
                    strStart1 = sender.Text.IndexOf(Chr(13) + Chr(10), currloc)
                    If strStart < 0 Then

                        ' With no space ahead, a CR LF ahead moves the end two characters past the
                        ' pair. With neither found, strStart stays -1.
                        If strStart1 > 0 Then
                            strStart = strStart1 + 2
                        End If


                    Else
                        ' With both found, the nearer one ends the word.
                        If strStart1 >= 0 And strStart1 < strStart Then
                            strStart = strStart1
                        Else
                            strStart = strStart
                        End If

                    End If
                    endloc = strStart
                    ' When nothing ends the word ahead, the end falls back to the caret. For "ab
                    ' cd" with the caret at 4, both searches return -1, so endloc becomes 4.
                    If endloc <= 0 Then
                        endloc = currloc
                    End If

                    Dim strEnd, strEnd1 As Integer
                    ' The backward search includes the character at currloc. For "ab cde fg" with
                    ' the caret at 4, the space at 2 gives startloc 3, endloc is 6, and cursplit
                    ' is "cde".
                    strEnd = sender.Text.LastIndexOf(" ", currloc)
                    strEnd1 = sender.Text.LastIndexOf(Chr(13) + Chr(10), currloc)
                    If strEnd < 0 Then

                        If strEnd1 >= 0 Then
                            ' With no space behind, the word starts two past the last CR LF, or at
                            ' 0.
                            strEnd = strEnd1 + 2
                        Else
                            strEnd = 0
                        End If
                        startloc = strEnd
                        ' Spans shorter than two characters are not checked.
                        If endloc - startloc < 2 Then
                            Exit Sub
                        End If

                        If startloc >= 0 Then

                            cursplit = sender.Text.Substring(startloc, endloc - startloc)

                        End If

                        If cursplit.Trim = "" Then
                            Exit Sub
                        End If

                        ' The stripped word is wrapped in CR LF on both sides, so only a whole
                        ' line of dictinfo matches, never a prefix of a longer entry. InStr
                        ' returns 0 when there is no match, and 0 compares equal to False, so that
                        ' case underlines the word.
                        If InStr(dictinfo, vbCrLf & cursplit.Replace("।", "").Replace(",", "").Replace("-", "").Replace(":", "").Replace("’", "").Replace(")", "").Replace("(", "").Replace(".", "") & vbCrLf) <= False Then
                            sender.Select(startloc, cursplit.Length)

                            If OpratingSystem = "Window" Then
                                unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.Wave
                            Else
                                Dunderline(sender, True)
                            End If

                            ' This path restores the caret and returns without resetting the style
                            ' at the caret.
                            sender.Select(currloc, 0)
                            Return

                        Else


                            ' A known word has any earlier underline cleared before the caret is
                            ' put back.
                            sender.Select(startloc, cursplit.Length)

                            If OpratingSystem = "Window" Then
                                unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.None
                            Else
                                Dunderline(sender, False)
                            End If
                            sender.Select(currloc, 0)
                        End If

                    Else

                        ' When a CR LF comes after the last space, the word starts two past it.
                        ' Otherwise it starts one past the space.
                        If strEnd1 > strEnd Then
                            strEnd = strEnd1 + 2
                        Else
                            strEnd = strEnd + 1
                        End If
                        startloc = strEnd
                        If endloc - startloc < 2 Then
                            Exit Sub
                        End If

                        ' endloc is at least currloc and startloc is at most currloc + 1, while
                        ' the length check above rules out anything under two characters.
                        cursplit = sender.Text.Substring(startloc, endloc - startloc)

                        If cursplit.Trim = "" Then
                            Exit Sub
                        End If

                        ' Same whole-line test as above: a zero InStr result flags the word.
                        If InStr(dictinfo, vbCrLf & cursplit.Replace("।", "").Replace(",", "").Replace("-", "").Replace(":", "").Replace("’", "").Replace(")", "").Replace("(", "").Replace(".", "") & vbCrLf) <= False Then
                            sender.Select(startloc, cursplit.Length)

                            If OpratingSystem = "Window" Then
                                unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.Wave
                            Else
                                Dunderline(sender, True)
                            End If
                            sender.Select(currloc, 0)
                            ' Unlike the no-space path, this one resets the style at the caret
                            ' before returning.
                            If OpratingSystem = "Window" Then
                                unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.None
                            Else
                                Dunderline(sender, False)
                            End If
                            Return

                        Else


                            ' A word found in dictinfo has its underline cleared, and the caret is
                            ' put back where it was.
                            sender.Select(startloc, cursplit.Length)

                            If OpratingSystem = "Window" Then
                                unl.SelectionUnderlineStyle = Underline1.UnderlineStyle.None
                            Else
                                Dunderline(sender, False)
                            End If
                            sender.Select(currloc, 0)
                        End If

                    End If
                End If
            End If


        Catch ex As Exception
            ' Any exception thrown above ends the handler here without rethrowing, so text and
            ' selection stay as they were when it was thrown.
            Dim errstr As String
            errstr = ""

        End Try
    End Sub
End Class
