' Maintains a table of autocorrect pairs, where the word in txtcode maps to the corrected word in
' txtwrd, through add, search, browse, delete and export actions. Search loads matching rows into
' the shared dic DataSet and shows the first one. The previous and next buttons then step the
' shared index d through those rows. The new button is what enables save, and a successful save
' re-enables search. Delete removes the pair from the database and from dic, and generate writes
' every word to a text file in the configured dictionary folder.
Imports System.Text
Imports System.IO
Public Class frmwordautocorrect
    Dim wrdid As String = ""
    ''' <summary>
    ''' Holds the rows of the last query. Search fills it with word and correctedword columns, while
    ''' generate replaces it with a word-only table.
    ''' </summary>
    Dim dic As New DataSet
    ''' <summary>
    ''' Index of the row in dic currently shown; search, cancel and delete reset it to 0.
    ''' </summary>
    Dim d As Integer
    Private Sub Frmaddwrd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnsave.Enabled = False
        txtwrd.Text = ""
        txtcode.Text = ""
        btnpre.Enabled = False
        btnnxt.Enabled = False
        HeadingFont = configurationAppSettings.GetValue("HEADINGFONT", GetType(System.String))
        ' Applies the configured heading font at size 11 to the form's direct child controls only;
        ' controls nested inside containers are not reached by this loop.
        For Each itm As Control In Me.Controls
            itm.Font = New System.Drawing.Font(HeadingFont, 11, System.Drawing.FontStyle.Regular)

        Next
    End Sub


    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If txtwrd.Text = "" Then
            MsgBox("Please enter the Word", MsgBoxStyle.Information, "Dictionary Module")
        Else
            Try
                ' Looks for an existing row keyed by the txtcode text; single quotes are doubled
                ' so the value stays inside the N'' literal.
                Dim sql As String = "select word from tbl_autocorrect_word where word=N'" & txtcode.Text.Replace("'", "''") & "'"
                Dim dscheck As DataSet = conn.getqueryresult(sql)
                ' The connection reports failure through err1 rather than by throwing, so a
                ' non-empty value is rethrown to reach the Catch and its message box.
                If conn.err1 <> "" Then Throw New Exception(conn.err1)
                If dscheck.Tables(0).Rows.Count > 0 Then
                    MsgBox("Word already exist", MsgBoxStyle.Exclamation, "Dictionary Module")
                    txtwrd.Text = ""
                    Exit Sub
                End If
                ' Stores txtcode as the word and txtwrd as its corrected word.
                sql = "insert into tbl_autocorrect_word(word,correctedword)values(N'" & txtcode.Text.Replace("'", "''") & "',N'" & txtwrd.Text.Replace("'", "''") & "')"
                conn.executenonquery1(sql)
                If conn.err1 <> "" Then Throw New Exception(conn.err1)
                ' Logs the added word with the current Empcode and the modification type Add Auto.
                conn.executenonquery1("insert into tbl_wordadd_log (word,empcode,typeofmodification)values(N'" + txtcode.Text.Replace("'", "''") + "','" + Replace(Empcode, "'", "''") + "','Add Auto')")
                MsgBox("Word Inserted Successfully", MsgBoxStyle.Information, "Dictionary Module")
                txtwrd.Text = ""
                txtcode.Text = ""
                btnsrch.Enabled = True

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Dictionary Module")
            End Try
        End If
    End Sub

    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        txtwrd.Text = ""
        txtcode.Text = ""
        btnsave.Enabled = False
        btnpre.Enabled = False
        btnnxt.Enabled = False
        btnsrch.Enabled = True
        d = 0
    End Sub

    Private Sub btnnw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnw.Click
        txtcode.Text = ""
        txtwrd.Text = ""
        btnsave.Enabled = True
        btnpre.Enabled = False
        btnnxt.Enabled = False
        btnsrch.Enabled = False


    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    Private Sub btnsrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsrch.Click
        d = 0
        If txtwrd.Text <> "" Then
            ' With text present, this matches corrected words that begin with it, so typing rec
            ' finds both received and recommend.
            Dim query As String = "select word,correctedword from tbl_autocorrect_word where correctedword like '" & txtwrd.Text.Trim.Replace("'", "''") & "%'"
            dic.Clear()
            dic = conn.getqueryresult(query)
            If dic.Tables(0).Rows.Count > 0 Then
                txtcode.Text = dic.Tables(0).Rows(0)("word").ToString
                txtwrd.Text = dic.Tables(0).Rows(0)("correctedword").ToString
                btnpre.Enabled = True
                btnnxt.Enabled = True
            Else
                txtcode.Text = ""
                MsgBox("No such Word exist", MsgBoxStyle.Exclamation, "Dictionary Module")
            End If
        Else
            ' An empty box loads every pair, sorted by word.
            Dim query As String = "select word,correctedword from tbl_autocorrect_word order by word"
            dic = conn.getqueryresult(query)
            If dic.Tables(0).Rows.Count > 0 Then
                txtcode.Text = dic.Tables(0).Rows(0)("word").ToString
                txtwrd.Text = dic.Tables(0).Rows(0)("correctedword").ToString
                btnpre.Enabled = True
                btnnxt.Enabled = True
            Else
            End If
        End If
    End Sub

    Private Sub btnpre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpre.Click
        Try
            ' Previous first pulls d back from the row count to the last index, then steps back
            ' one. With 3 rows and d = 3, d becomes 2 and then 1, showing the second row. With d =
            ' 0 and several rows, the message is shown instead. With a single row, d drops to -1
            ' and the row lookup throws, which the Catch reports with the same message.
            If d = dic.Tables(0).Rows.Count Then
                d = dic.Tables(0).Rows.Count - 1
            End If
            If d = dic.Tables(0).Rows.Count - 1 Or d <> 0 Then
                d = d - 1
                txtwrd.Text = dic.Tables(0).Rows(d)("correctedword").ToString
                txtcode.Text = dic.Tables(0).Rows(d)("word").ToString
            Else
                MsgBox("No More Records Exist", MsgBoxStyle.Information, "Dictionary Module")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("No More Records Exist", MsgBoxStyle.Information, "Dictionary Module")
        End Try
    End Sub

    Private Sub btnnxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnxt.Click
        Try
            ' Next steps d forward while d is at most the last index, so with 3 rows d goes from 0
            ' to 1 to 2. From d = 2 it becomes 3, the row lookup throws, and the empty Catch
            ' leaves the screen unchanged.
            If d <= dic.Tables(0).Rows.Count - 1 Then
                d = d + 1
                txtwrd.Text = dic.Tables(0).Rows(d)("correctedword").ToString
                txtcode.Text = dic.Tables(0).Rows(d)("word").ToString
            Else
                MsgBox("No More Records Exist", MsgBoxStyle.Information, "Dictionary Module")
                Exit Sub
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        ' Targets only the row whose two columns match both shown texts; the statement is run
        ' through getqueryresult.
        Dim strs As String = "delete tbl_autocorrect_word where correctedword='" & txtwrd.Text.Replace("'", "''") & "' and word='" & txtcode.Text.Replace("'", "''") & "'"
        Dim dsd As DataSet = conn.getqueryresult(strs)
        ' Drop the deleted pair from the loaded results so navigation no longer reaches it.
        If dic.Tables.Count > 0 AndAlso dic.Tables(0).Columns.Contains("correctedword") Then
            ' Quotes are doubled for the DataTable filter expression as well. The Contains check
            ' keeps this from running against the word-only table that generate leaves in dic.
            For Each r As DataRow In dic.Tables(0).Select("correctedword = '" & txtwrd.Text.Replace("'", "''") & "' and word = '" & txtcode.Text.Replace("'", "''") & "'")
                dic.Tables(0).Rows.Remove(r)
            Next
        End If
        MsgBox("Word Deleted Successfully", MsgBoxStyle.Information, "Dictionary Module")

        txtwrd.Text = ""
        txtcode.Text = ""
        ' Navigation restarts from the first row after a delete.
        d = 0
    End Sub

    Private Sub Btngenrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngenrate.Click
        Try
            Dim wordlist As New StringBuilder
            Dim query As String = "select word from tbl_autocorrect_word order by word"
            dic.Clear()
            dic = conn.getqueryresult(query)
            ' Item(0) is the word column, so only the left side of each pair is exported, one per
            ' line.
            For i As Integer = 0 To dic.Tables(0).Rows.Count - 1

                wordlist.AppendLine(dic.Tables(0).Rows(i).Item(0))

            Next
            Dim path As String = configurationAppSettings.GetValue("Dictpath", GetType(System.String))
            ' The file is written only when the configured folder exists, joining it with
            ' filepathspretor and the fixed file name; errors anywhere are caught and discarded.
            If Directory.Exists(path) Then
                File.WriteAllText(path + filepathspretor + "dictautocorrect.txt", wordlist.ToString.Replace(Environment.NewLine, vbCrLf))
            End If
            MsgBox("File Genrated")
        Catch ex As Exception

        End Try
    End Sub
End Class
