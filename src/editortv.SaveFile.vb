' Saves the edited story back to the storyinfo table after checking it. savefile rejects an empty
' story or heading and any word from the bannedword table. It then rewrites the word-count and
' duration rows for the story and builds the sty text through Savestyfile_New_Tv or Savestyfile.
' Finally it either hands that text to Save1, which inserts the next version when the status is
' New, or updates the current version row in place when mysql is set. The story code, the cg and
' vo index arrays, savecheck and save_as_matter are form state shared with the other partial
' files. savecheck becomes True only when the method runs to its end with no early exit or error.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO
Imports System.Printing
Imports System.Drawing.Printing

Imports Gios.Pdf

Partial Public Class editortv
    Inherits System.Windows.Forms.Form

    Private Sub savefile()
        Try
            Dim coldspeace As Integer
            Dim keeptime As String
            Dim columndepth As String
            ' Line breaks are removed before trimming, so text made only of blank lines and spaces
            ' counts as empty.
            If Trim(Replace(txtstory.Text, vbCrLf, "")) = "" Then
                MsgBox("Please make story", , "Galvevo")
                Exit Sub
            End If
            If Trim(Replace(txttopheading.Text, vbCrLf, "")) = "" Then
                MsgBox("Plaeas make heading to save story", , "Galvevo")
                Exit Sub
            End If

            ' An empty or zero column count falls back to 2. The box is read again as coldspeace
            ' further down.
            If comcolumnsize.Text = "" Or comcolumnsize.Text = "0" Then
                comcolumnsize.Text = 2
            End If
            Dim dutytbl As New DataSet
            Dim bannedqry As String = "select * from bannedword"
            dutytbl = conn.getqueryresult(bannedqry)
            ' Headings and story are lowercased, and a space is put in front so a banned word at
            ' the very start still has a space before it.
            Dim str As String = GetALLHeadings() & vbCrLf & getstory()
            str = " " & LCase(str)
            For wordindex As Integer = 0 To dutytbl.Tables(0).Rows.Count - 1
                ' A word counts as used only with one of seven delimiter pairs around it:
                ' space-space, comma-space, space-comma, space-apostrophe, space-CRLF, CRLF-space
                ' or space-period. For the banned word foo, the text " the foo." matches the
                ' space-period pair. The first match, in table order, stops the save.
                If InStr(str, " " & LCase(dutytbl.Tables(0).Rows(wordindex).Item(0).ToString) & " ") > 0 Or InStr(str, "," & LCase(dutytbl.Tables(0).Rows(wordindex).Item(0).ToString) & " ") > 0 Or InStr(str, " " & LCase(dutytbl.Tables(0).Rows(wordindex).Item(0).ToString) & ",") > 0 Or InStr(str, " " & LCase(dutytbl.Tables(0).Rows(wordindex).Item(0).ToString) & "'") > 0 Or InStr(str, " " & LCase(dutytbl.Tables(0).Rows(wordindex).Item(0).ToString) & vbCrLf) > 0 Or InStr(str, vbCrLf & LCase(dutytbl.Tables(0).Rows(wordindex).Item(0).ToString) & " ") > 0 Or InStr(str, " " & LCase(dutytbl.Tables(0).Rows(wordindex).Item(0).ToString) & ".") > 0 Then
                    MsgBox("The word " & dutytbl.Tables(0).Rows(wordindex).Item(0).ToString & " is a banned word.Please remove it.", , "Galvevo Banned Words")
                    Exit Sub
                End If
            Next
            BoldSave()

            ' With no code yet, it is taken from the form title, which editor_Load sets to
            ' "Editor-" plus the story code.
            If editorstorycode = "" Then
                editorstorycode = Replace(Text, "Editor-", "")
            End If
            ' Single quotes are doubled here for every SQL literal built from the code below.
            Dim storycodesql As String = Replace(editorstorycode, "'", "''")

            Dim rsstory As New DataSet
            Dim storyqry As String = "select story,version from storyinfo where storycode='" & storycodesql & "' and version=getmaxversion('" & storycodesql & "')"
            storyqry = Module1.convertquery.changequery(storyqry)
            rsstory = conn.getqueryresult(storyqry)
            ' certversion stays 0 when the latest-version query returns no row.
            Dim certversion As Integer
            If rsstory.Tables(0).Rows.Count > 0 Then
                certversion = rsstory.Tables(0).Rows(0).Item("version").ToString
                If rsstory.Tables(0).Rows(0).Item("story").ToString <> "" Then
                    Dim STR1 As String
                    STR1 = txtstory.Text
                    ' Words are counted from news_text, not from the box. CRLF, LF and tab become
                    ' spaces and empty pieces are dropped, so "a", two spaces, "b", a tab and "c"
                    ' count as 3.
                    Dim wordn As Integer = Split(Replace(Replace(Replace(news_text, vbCrLf, " "), vbLf, " "), vbTab, " "), " ").Count(Function(w) w <> "")
                    ' The count and duration rows are deleted and rewritten on each save, so one
                    ' row of each is kept per story code.
                    conn.executenonquery1("delete from wordcount where storycode='" & storycodesql & "'")
                    conn.executenonquery1("delete from durationcount where storycode='" & storycodesql & "'")
                    ' keeptime is set only on this path. When no row exists or the stored story is
                    ' empty, it stays unset when passed to Savestyfile_New_Tv.
                    Dim keepstime As String = geteditorduration(CStr(wordn), Empcode)
                    keeptime = keepstime
                    lblstduration.Text = "Story: " & keepstime
                    Dim STR2 As String = txttopheading.Text
                    ' The voice-over count takes UBound of the split, which is the index of the
                    ' last piece: "a b c" gives 2. Double spaces are collapsed by a single Replace
                    ' pass.
                    Dim wordn1 As Integer = UBound(Split(Replace(Replace(Replace(voiceovertext, vbCrLf, " "), vbTab, " "), "  ", " "), " "))
                    Dim hdkeepstime As String = geteditorduration(CStr(wordn1), Empcode)
                    lblhdduration.Text = "Voice Over: " & hdkeepstime
                    conn.executenonquery1("insert into durationcount(storycode,headingduration,storyduration) values('" & storycodesql & "','" & Replace(hdkeepstime, "'", "''") & "','" & Replace(keepstime, "'", "''") & "')")
                    conn.executenonquery1("delete from wordcount where storycode='" & storycodesql & "'")
                    conn.executenonquery1("insert into wordcount(storycode,wordcount) values('" & storycodesql & "'," & wordn & ")")
                    wordtool.Text = "Total words {" & wordn & "}"

                End If

            End If
            rsstory.Dispose()
            rsstory = Nothing

            chartool.Text = "Total Char{" & txtstory.TextLength & "}"
            linestool.Text = "Total Paragraph{" & txtstory.Lines.Length & "}"

            ' The story is flagged as assigned before any version row is written.
            conn.executenonquery1("update storyinfo set assigned='Y' where storycode='" & storycodesql & "'")
            If editorstorycode = "" Then
                localstory = False
                Exit Sub
            End If
            If comcolumnsize.Text <> "" Then
                ' CInt raises on non-numeric text. The outer Catch then reports it, and savecheck
                ' stays False.
                coldspeace = CInt(comcolumnsize.Text)
            Else
                coldspeace = 2
            End If
            Dim maindepth As String = txtdepth.Text
            Dim rshead As New DataSet
            Dim sql As String = "select status,heading,story,styfile,cols,depth from storyinfo where storycode='" & storycodesql & "' and version=" & certversion & ""
            rshead = conn.getqueryresult(sql)
            Dim cgindexserialise As String = ""
            Dim voindexserialise As String = ""
            Try
                ' Each start and length pair is written as start:length plus a comma, so starts
                ' {0,10} and lengths {5,3} give "0:5,10:3,". The loop follows the length array. A
                ' missing array, or a start array shorter than the length array, raises, and the
                ' Catch leaves the string empty.
                If cgStartIndex.Length = 0 Or cglengthIndex.Length = 0 Then
                Else
                    For indexindex As Integer = 0 To cglengthIndex.Length - 1
                        cgindexserialise &= cgStartIndex(indexindex).ToString & ":" & cglengthIndex(indexindex).ToString & ","
                    Next
                End If
            Catch ex As Exception
                cgindexserialise = ""
            End Try

            Try
                If voStartIndex.Length = 0 Or volengthIndex.Length = 0 Then
                Else
                    For indexindex As Integer = 0 To volengthIndex.Length - 1
                        voindexserialise &= voStartIndex(indexindex).ToString & ":" & volengthIndex(indexindex).ToString & ","
                    Next
                End If
            Catch ex As Exception
                voindexserialise = ""
            End Try


            ' The branch is chosen from the row at certversion: status New, any other status, or
            ' no such row.
            If rshead.Tables(0).Rows.Count > 0 Then
                If rshead.Tables(0).Rows(0).Item("status").ToString = "New" Then
                    Dim rsnew As New DataSet
                    ' Each branch reads the highest version again. Rows(0) raises when the code
                    ' has no row, which ends the save through the outer Catch.
                    Dim sql12 As String = "SELECT Storycode,Version,Story,Author,heading,cols,owner,source,depth,storydate,status " & _
                                " FROM storyinfo where storycode='" & storycodesql & "' and version=" & _
                                "(Select max(version) from storyinfo where storycode='" & storycodesql & "')"

                    rsnew = conn.getqueryresult(sql12)

                    Dim colsize As String
                    If rsnew.Tables(0).Rows(0).Item("cols").ToString = "" Then
                        colsize = 2
                    Else
                        colsize = rsnew.Tables(0).Rows(0).Item("cols").ToString
                    End If
                    Dim styfile1 As String
                    styfile1 = Savestyfile_New_Tv(editorstorycode, rsnew.Tables(0).Rows(0).Item("AUTHOR").ToString, GetALLHeadings(), getstory(), rsnew.Tables(0).Rows(0).Item("Version").ToString, coldspeace, rsnew.Tables(0).Rows(0).Item("owner").ToString, keeptime, txtstory.TextLength, rsnew.Tables(0).Rows(0).Item("Storydate").ToString, rsnew.Tables(0).Rows(0).Item("source").ToString, GetSubHead(), GetIntro(), Getcomment(), rsnew.Tables(0).Rows(0).Item("depth").ToString, txtstory.Lines.Length, cgindexserialise, voindexserialise)
                    ' A New story is not updated in place. Save1 inserts version certversion + 1
                    ' holding this sty text.
                    Save1(editorstorycode, certversion, styfile1)

                Else
                    Dim rsnew As New DataSet
                    Dim sql12 As String = "SELECT Storycode,Version,Story,Author,heading,cols,owner,source,depth,storydate,status " & _
                                " FROM storyinfo where storycode='" & storycodesql & "' and version=" & _
                                "(Select max(version) from storyinfo where storycode='" & storycodesql & "')"

                    rsnew = conn.getqueryresult(sql12)

                    Dim styfile1 As String
                    styfile1 = Savestyfile_New_Tv(editorstorycode, rsnew.Tables(0).Rows(0).Item("AUTHOR").ToString, GetALLHeadings(), getstory(), rsnew.Tables(0).Rows(0).Item("Version").ToString, coldspeace, rsnew.Tables(0).Rows(0).Item("owner").ToString, keeptime, txtstory.TextLength, rsnew.Tables(0).Rows(0).Item("Storydate").ToString, rsnew.Tables(0).Rows(0).Item("source").ToString, GetSubHead(), GetIntro(), Getcomment(), rsnew.Tables(0).Rows(0).Item("depth").ToString, txtstory.Lines.Length, cgindexserialise, voindexserialise)
                    ' The sty text is kept for Save As, which writes it once to a .sty file and
                    ' then clears it.
                    save_as_matter = styfile1
                    ' Only with mysql set is the current version row overwritten in place.
                    ' Otherwise nothing is written on this path.
                    If mysql = True Then
                        sql = "update storyinfo set heading='" & Replace(GetALLHeadings(), "'", "''") & "',story='" & Replace(getstory(), "'", "''") & "',"
                        sql += "styfile='" & Replace(styfile1, "'", "''") & "',"
                        sql += "cols='" & coldspeace & "',depth='" & Replace(maindepth, "'", "''") & "' where storycode='" & storycodesql & "' and version='" & Replace(certversion, "'", "''") & "'"
                        sql = Module1.convertquery.changequery(sql)
                        rsnew = conn.getqueryresult(sql)

                    Else

                    End If

                End If
            Else
                Dim rsnew As New DataSet
                Dim sql12 As String = "SELECT Storycode,Version,Story,Author,heading,cols,owner,source,depth,storydate,status" & _
                           " FROM storyinfo where storycode='" & storycodesql & "' and version=" & _
                           "(Select max(version) from storyinfo where storycode='" & storycodesql & "')"

                rsnew = conn.getqueryresult(sql12)
                Dim colsize As String
                If rsnew.Tables(0).Rows(0).Item("cols").ToString = " " Then
                    colsize = 2
                Else
                    colsize = rsnew.Tables(0).Rows(0).Item("cols").ToString
                End If
                Dim styfile As String
                ' Without a row at certversion, the older Savestyfile builds the text, and it is
                ' passed words() where the other path passes the duration.
                styfile = Savestyfile(editorstorycode, rsnew.Tables(0).Rows(0).Item("AUTHOR").ToString, GetALLHeadings(), getstory(), rsnew.Tables(0).Rows(0).Item("Version").ToString, coldspeace, rsnew.Tables(0).Rows(0).Item("owner").ToString, words(), txtstory.TextLength, rsnew.Tables(0).Rows(0).Item("Storydate").ToString, rsnew.Tables(0).Rows(0).Item("source").ToString, rsnew.Tables(0).Rows(0).Item("depth").ToString, txtstory.Lines.Length, "0")
                If rsnew.Tables(0).Rows(0).Item("status").ToString = "New" Then
                    Save1(editorstorycode, certversion, styfile)
                Else
                    Dim rsreject As New DataSet
                    sql = "select status,styfile,cols,depth from storyinfo where storycode='" & storycodesql & "' and version=(select max(version) from storyinfo where storycode='" & storycodesql & "')"
                    rsreject = conn.getqueryresult(sql)
                    If mysql = True Then
                        sql = "update storyinfo set "
                        sql += "styfile='" & Replace(styfile, "'", "''") & "',"
                        ' This update rewrites the story, sty text, columns and depth, but leaves
                        ' the stored heading as it is.
                        sql += "cols='" & coldspeace & "',depth='" & Replace(maindepth, "'", "''") & "',story='" & Replace(getstory(), "'", "''") & "' where storycode='" & storycodesql & "' and version='" & Replace(certversion, "'", "''") & "'"
                        rsreject = conn.getqueryresult(sql)
                    Else

                    End If


                End If


            End If
            ' This is reached only when every step above succeeds. The FormClosed handler skips
            ' its save prompt when savecheck is True.
            savecheck = True
        Catch ex As Exception
            ' Errors are shown and logged, not rethrown, so callers such as sf_Click carry on
            ' normally.
            MsgBox("editor_savefile :" & ex.Message)
            getfunction.createLogFile("editor_savefile:" & ex.Message)
        End Try
    End Sub

    Private Function TextToWAV(ByVal text As String, ByVal filename As String) As Boolean
        Dim converted As Boolean = False
        Try


        Catch
            MessageBox.Show("There is some error in converting to Wav file.")
        End Try
        Return converted
    End Function

End Class
