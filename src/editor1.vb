' Saves the story open in the editor back to the storyinfo table. savefile reads the heading and
' subheading font sizes from their label captions and rejects an empty story, an empty heading or
' any banned word. It then finds the latest stored version, refreshes the word, character and
' paragraph counts, and rebuilds the sty text. That text is written through Save1 or through an
' in-place UPDATE. The SQL is built as text, with each text value passed through EscapeSqlText.
Imports Microsoft.VisualBasic.Compatibility
Imports MySql.Data.MySqlClient
Partial Public Class editor
    Inherits System.Windows.Forms.Form

    Private Sub savefile()
        Dim columnsize As Integer
        Dim depth As String
        Dim Saveast, Leftparam, rightparam As String
        Dim leftparam1 As String
        Dim count As String
        Dim ds, ds1 As DataSet
        Dim version As Integer
        getsource()
        getmedia()
        'to get heading fontsize, we have added "-" to it
        Dim payy As Boolean = lblhead.Text.IndexOf("-") > 0
        If payy Then
            head_fsize = (lblhead.Text.Split("-"c))(1)
        Else
            head_fsize = "0"
        End If

        'to get subhead fontsize, we have added "-" to it
        Dim ff() As Object = Me.Controls.Find("Lbl_Sub Heading", True)
        ' Controls.Find searches all nested containers, and only the first label found is used.
        If ff.Length > 0 Then
            Dim lblsub As Label = ff(0)
            Dim hass As Boolean = lblsub.Text.IndexOf("-") > 0
            If hass Then
                sub_head_fsize = (lblsub.Text.Split("-"c))(1)
            Else
                sub_head_fsize = "0"
            End If
        Else
            sub_head_fsize = "0"
        End If
        Try

            ' Line breaks are removed before trimming, so a story made only of blank lines counts
            ' as empty.
            If Trim(Replace(txtstory.Text, vbCrLf, "")) = "" Then
                MsgBox("Please make story", MsgBoxStyle.OkOnly, "Galvevo")
                Exit Sub
            End If
            If Trim(Replace(txttopheading.Text, vbCrLf, "")) = "" Then
                MsgBox("Plaeas make heading to save story", MsgBoxStyle.OkOnly, "Galvevo")
                Exit Sub
            End If

            ' An empty or "0" column size becomes 2, so the columnsize branch below always gets
            ' non-empty text.
            If comcolumnsize.Text = "" Or comcolumnsize.Text = "0" Then comcolumnsize.Text = 2
            Dim dsbw As New DataSet
            Dim bwQuery As String = "select * from bannedword"
            dsbw = conn.getqueryresult(bwQuery)
            Dim headandstory As String = GetALLHeadings() & vbCrLf & getstory()
            ' The leading space lets a banned word at the very start of the headings match the
            ' space-before patterns.
            headandstory = " " & LCase(headandstory)
            For index As Integer = 0 To dsbw.Tables(0).Rows.Count - 1
                ' A banned word only matches with a delimiter on both sides: a space, comma, line
                ' break or the start of the text before it, and a space, comma, apostrophe, period
                ' or line break after it.
                ' Both texts are lower-cased, so the check ignores case. The first match stops the
                ' save.
                If InStr(headandstory, " " & LCase(dsbw.Tables(0).Rows(index).ItemArray(0).ToString()) & " ") > 0 Or InStr(headandstory, "," & LCase(dsbw.Tables(0).Rows(index).ItemArray(0).ToString()) & " ") > 0 Or InStr(headandstory, " " & LCase(dsbw.Tables(0).Rows(index).ItemArray(0).ToString()) & ",") > 0 Or InStr(headandstory, " " & LCase(dsbw.Tables(0).Rows(index).ItemArray(0).ToString()) & "'") > 0 Or InStr(headandstory, " " & LCase(dsbw.Tables(0).Rows(index).ItemArray(0).ToString()) & vbCrLf) > 0 Or InStr(headandstory, vbCrLf & LCase(dsbw.Tables(0).Rows(index).ItemArray(0).ToString()) & " ") > 0 Or InStr(headandstory, " " & LCase(dsbw.Tables(0).Rows(index).ItemArray(0).ToString()) & ".") > 0 Then
                    ' The message shows the word as stored in the table, not the lower-cased form.
                    MsgBox("The word " & dsbw.Tables(0).Rows(index).ItemArray(0).ToString() & " is a banned word.Please remove it.", , "Galvevo Banned Words")
                    Exit Sub
                End If
            Next


            BoldSave()
            ' Without a stored code, the code comes from the form caption, so "Editor-AB12" gives
            ' "AB12".
            If editorstorycode = "" Then editorstorycode = Replace(Me.Text, "Editor-", "")
            Dim storycodesql As String = EscapeSqlText(editorstorycode)
            Dim ds3 As New DataSet
            ' The query runs through convertquery.changequery before it is executed. If it returns
            ' no row, version stays 0.
            Dim Qstring = "select story,version from storyinfo where storycode='" & storycodesql & "' and version=getmaxversion('" & storycodesql & "')"
            Qstring = convertquery.changequery(Qstring)
            ds3 = conn.getqueryresult(Qstring)
            If ds3.Tables(0).Rows.Count > 0 Then
                version = CInt(ds3.Tables(0).Rows(0)("version").ToString())
                ' The word count is refreshed only when the latest version already holds story
                ' text. Deleting before inserting keeps one wordcount row per story code.
                If ds3.Tables(0).Rows(0)("story").ToString() <> "" Then
                    Dim storycont As String = txtstory.Text
                    ' Line breaks become spaces, and runs of two to four spaces collapse to one.
                    ' The non-empty parts are counted. For example, "one two" & vbCrLf & "three"
                    ' splits into 3 parts, so wordc is 3.
                    Dim wordc As Integer = Split(Replace(Replace(Replace(Replace(Replace(Replace(storycont, vbCrLf, " "), vbCr, " "), vbLf, " "), "    ", " "), "   ", " "), "  ", " "), " ").Count(Function(w) w <> "")
                    conn.executenonquery1("delete from wordcount where storycode='" & storycodesql & "'")
                    conn.executenonquery1("insert into wordcount(Storycode,wordcount) values('" & storycodesql & "'," & wordc & ")")
                    wordtool.Text = "Total words {" & wordc & "}"

                End If
            End If
            ds3.Dispose()
            ds3 = Nothing
            ' TextLength counts every character, line breaks included, and Lines.Length counts
            ' every line, blank ones included.
            chartool.Text = "Total Char{" & txtstory.TextLength & "}"
            linestool.Text = "Total Paragraph{" & txtstory.Lines.Length & "}"
            conn.executenonquery1("update storyinfo set assigned='Y' where storycode='" & storycodesql & "'")
            ' When no code could be found, the method returns before writing any story content,
            ' and savecheck is left unchanged.
            If editorstorycode = "" Then
                localstory = False
                Exit Sub
            End If

            If comcolumnsize.Text <> "" Then
                ' The text is converted to Integer implicitly, so non-numeric text throws and ends
                ' in the Catch below.
                columnsize = comcolumnsize.Text
            Else : columnsize = 2
            End If
            depth = txtdepth.Text
            Dim ds2 As New DataSet
            ' This reads the row of the version found above. Its status and storydate choose how
            ' the save is done.
            Dim str As String = "select status,heading,story,styfile,cols,depth,storydate from storyinfo where storycode='" & storycodesql & "' and version=" & version
            ds2 = conn.getqueryresult(str)
            If ds2.Tables(0).Rows.Count > 0 Then
                Dim dtt As String
                'if time is less than 4 am, take a backdate.
                If Date.Now.Hour < 4 Then
                    ' For example, at 02:30 the cutoff is 04:00 on the previous day, and at 09:00
                    ' it is 04:00 today.
                    dtt = Date.Today.AddDays(-1).ToString(dformat1) & " " & "04:00:00"
                Else
                    dtt = Date.Today.ToString(dformat1) & " " & "04:00:00"
                End If
                ' A New story, or a TempSave story dated before the cutoff, is rebuilt with
                ' Savestyfile_New and written to the same version through Save1.
                If ds2.Tables(0).Rows(0)("status").ToString() = "New" Or (ds2.Tables(0).Rows(0)("storydate") < dtt And ds2.Tables(0).Rows(0)("status").ToString() = "TempSave") Then
                    ds = conn.getqueryresult("SELECT Storycode,Version,Story,Author,heading,cols,owner,source,depth,storydate,status  FROM storyinfo where storycode='" & storycodesql & "' and version=(Select max(version) from storyinfo where storycode='" & storycodesql & "')")
                    If ds.Tables(0).Rows(0)("cols").ToString = "" Then
                        leftparam1 = 2
                    Else
                        leftparam1 = ds.Tables(0).Rows(0)("cols").ToString
                    End If
                    Saveast = Savestyfile_New(editorstorycode, ds.Tables(0).Rows(0)("AUTHOR").ToString, GetALLHeadings(), getstory(), CInt(ds.Tables(0).Rows(0)("Version").ToString), columnsize, ds.Tables(0).Rows(0)("owner").ToString, count, txtstory.TextLength, ds.Tables(0).Rows(0)("Storydate").ToString, ds.Tables(0).Rows(0)("source").ToString, GetSubHead(), GetIntro(), Getcomment, ds.Tables(0).Rows(0)("depth").ToString, txtstory.Lines.Length)
                    'save in same version
                    Save1(editorstorycode, version, Saveast)
                Else
                    ds = conn.getqueryresult("SELECT Storycode,Version,Story,Author,heading,cols,owner,source,depth,storydate,status  FROM storyinfo where storycode='" & storycodesql & "' and version=(Select max(version) from storyinfo where storycode='" & storycodesql & "')")
                    ' Any other status rebuilds the same text and keeps it in save_as_matter. The
                    ' row is then updated in place only for MySQL or when db_name is "sql".
                    Saveast = Savestyfile_New(editorstorycode, ds.Tables(0).Rows(0)("AUTHOR").ToString, GetALLHeadings(), getstory(), ds.Tables(0).Rows(0)("Version"), columnsize, ds.Tables(0).Rows(0)("owner").ToString, count, txtstory.TextLength, ds.Tables(0).Rows(0)("Storydate").ToString, ds.Tables(0).Rows(0)("source").ToString, GetSubHead(), GetIntro(), Getcomment, ds.Tables(0).Rows(0)("depth").ToString, txtstory.Lines.Length)
                    save_as_matter = Saveast
                    If mysql Or db_name = "sql" Then
                        ' The N prefix marks the literals as Unicode text. Headings, story, sty
                        ' text and depth each go through EscapeSqlText.
                        Qstring = "update storyinfo set heading=N'" & EscapeSqlText(GetALLHeadings()) & "',story=N'" & EscapeSqlText(getstory()) & "',"
                        Qstring &= "styfile=N'" & EscapeSqlText(Saveast) & "',"
                        ' Replace turns the Integer version into text before it is quoted.
                        Qstring &= "cols='" & columnsize & "',depth='" & EscapeSqlText(depth) & "' where storycode='" & storycodesql & "' and version='" & Replace(version, "'", "''") & "'"
                        Qstring = convertquery.changequery(Qstring)
                        ds = conn.getqueryresult(Qstring)
                    End If
                End If
            Else
                ' With no row for that version, for example when version is still 0, the method
                ' uses the latest version and the older Savestyfile with words().
                ds = conn.getqueryresult("SELECT Storycode,Version,Story,Author,heading,cols,owner,source,depth,storydate,status FROM storyinfo where storycode='" & storycodesql & "' and version=(Select max(version) from storyinfo where storycode='" & storycodesql & "')")
                If ds.Tables(0).Rows(0)("cols").ToString = " " Then
                    leftparam1 = 2
                Else
                    leftparam1 = ds.Tables(0).Rows(0)("cols").ToString
                End If
                Saveast = Savestyfile(editorstorycode, ds.Tables(0).Rows(0)("AUTHOR").ToString, GetALLHeadings(), getstory(), CInt(ds.Tables(0).Rows(0)("Version").ToString), columnsize, ds.Tables(0).Rows(0)("owner").ToString, words(), txtstory.TextLength, ds.Tables(0).Rows(0)("Storydate").ToString, ds.Tables(0).Rows(0)("source").ToString, ds.Tables(0).Rows(0)("depth").ToString, txtstory.Lines.Length, "0")
                ' A New story goes through Save1. Any other status is updated in place only when
                ' mysql is set.
                If ds.Tables(0).Rows(0)("status").ToString = "New" Then
                    Save1(editorstorycode, version, Saveast)
                Else
                    ds = conn.getqueryresult("select status,styfile,cols,depth from storyinfo where storycode='" & storycodesql & "' and version=(select max(version) from storyinfo where storycode='" & storycodesql & "')")
                    Leftparam = getpath(editorstorycode)
                    If mysql Then
                        Qstring = "update storyinfo set "
                        Qstring &= "styfile=N'" & EscapeSqlText(Saveast) & "',"
                        Qstring &= "cols='" & columnsize & "',depth='" & EscapeSqlText(depth) & "',story=N'" & EscapeSqlText(getstory()) & "' where storycode='" & storycodesql & "' and version='" & Replace(version, "'", "''") & "'"
                        ds = conn.getqueryresult(Qstring) ' Execute the query
                    End If
                End If


            End If
            ' This is reached only when no validation stopped the save and no exception was
            ' thrown.
            savecheck = True
        Catch ex As Exception
            ' The error is shown to the user and also written to the log file, both with the same
            ' method prefix.
            MsgBox("editor_savefile :" & ex.Message)
            getfunction.createLogFile("editor_savefile:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each single quote is doubled, so "it's" becomes "it''s". The MySQL server runs with
    ''' NO_BACKSLASH_ESCAPES (db/my.cnf), where the backslash escapes of MySqlHelper.EscapeString
    ''' would be kept as text and \' would end the literal, so MySQL takes the same escape.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        ' Both branches double the quotes the same way, so the result doesn't depend on the
        ' backend flag.
        If mysql AndAlso value IsNot Nothing Then Return Replace(value, "'", "''")
        Return Replace(value, "'", "''")
    End Function

End Class
