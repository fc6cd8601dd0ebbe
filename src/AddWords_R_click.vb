''' <summary>
''' Fills in a new dictionary entry from the story editor and saves it. On load, if
''' dictotionaryright is set, the form proposes the next word id as one more than the largest wordid
''' in tbl_word and takes the word at or after the caret in Edit.txtstory as the default word;
''' otherwise it warns and disables saving. Saving rejects a word already in tbl_word, inserts the
''' id and word, then logs an 'Add' row with Empcode in tbl_wordadd_log. After each database call a
''' non-empty conn.err1 is thrown and shown in a message box.
''' </summary>
Public Class addwords_r_click

    Private Sub addwords_r_click_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim securestart As String
        Dim secureend As String
        Dim id As String
        Dim dt As DataSet
        Dim sp As String
        Dim st As Integer
        Dim ed As Integer

        If dictotionaryright = True Then
            txtcode.Text = ""
            txtwrd.Text = ""
            Dim sql As String = "select max(wordid)+1 as id from tbl_word"
            dt = conn.getqueryresult(sql)
            id = dt.Tables(0).Rows(0)("id").ToString()

            ' On an empty table max(wordid)+1 yields NULL, whose text is empty, so the first id
            ' becomes 1.
            If id.ToString() = "" Then
                id = 1
            End If

            txtcode.Text = id

            securestart = Edit.txtstory.Text
            secureend = securestart
            ' st is the next space from the caret and ed the next line feed; when the line feed
            ' comes first or no space follows, the word ends at the line feed. For "ab cd" + line
            ' feed + "ef" with the caret at 3, st is -1 and ed is 5, so st becomes 5.
            st = securestart.IndexOf(" ", Edit.txtstory.SelectionStart)
            ed = secureend.IndexOf(Chr(10), Edit.txtstory.SelectionStart)
            If (st > ed Or st < 0) And ed > 0 Then
                st = ed
            End If

            If st > 1 Then
                Dim d As Integer = securestart.LastIndexOf(" ", st - 1)
                ' The word starts just after the nearest space or line feed before st; in the
                ' example x is 2, o is 2, giving "cd".
                Dim x As Integer = securestart.LastIndexOfAny(New Char() {" "c, Chr(10)}, st - 1)
                Dim o As Integer = st - x - 1

                sp = securestart.Substring((x + 1), o)
            Else
                ' With no usable end ahead of the caret, the last word of the whole text is taken.
                st = Edit.txtstory.Text.Length
                Dim p As Integer = securestart.LastIndexOfAny(New Char() {" "c, Chr(10)}, st - 1)
                Dim q As Integer = st - p - 1
                sp = securestart.Substring((p + 1), q)
            End If

            txtwrd.Text = sp
        Else
            MsgBox("You do not have permission to add words in dictionary", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Galvevo")
            btnsave.Enabled = False
        End If

    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If txtwrd.Text = "" Then
            MsgBox("Please enter the Word", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Dictionary Module")
        Else


            Try
                Dim dt As DataSet

                Dim sql As String = "select word from tbl_word where word=N'" + Replace(txtwrd.Text, "'", "''") + "'"
                dt = conn.getqueryresult(sql)
                If conn.err1 <> "" Then Throw New Exception(conn.err1)
                ' Words are matched exactly, so a duplicate stops the save before anything is
                ' inserted.
                If dt.Tables(0).Rows.Count > 0 Then
                    MsgBox("Word already exist", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Dictionary Module")
                    txtwrd.Text = ""
                    Exit Sub
                End If

                Dim sat As String = "insert into tbl_word(wordid,word)values('" + Replace(txtcode.Text, "'", "''") + "',N'" + Replace(txtwrd.Text, "'", "''") + "')"
                conn.executenonquery1(sat)
                If conn.err1 <> "" Then Throw New Exception(conn.err1)
                ' The log row is written only after the word insert reported no error.
                conn.executenonquery1("insert into tbl_wordadd_log (word,empcode,typeofmodification)values(N'" + Replace(txtwrd.Text, "'", "''") + "','" + Replace(Empcode, "'", "''") + "','Add')")
                If conn.err1 <> "" Then Throw New Exception(conn.err1)
                MsgBox("Word Inserted Successfully", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Dictionary Module")
                txtwrd.Text = ""
                txtcode.Text = ""

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Dictionary Module")

            End Try
        End If


    End Sub
End Class
