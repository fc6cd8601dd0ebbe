''' <summary>
''' Runs a dictionary entry form over the tbl_dic table, where each row holds a word with its Hindi
''' form, gender, meaning and comment. Save inserts a new word or updates an existing one, depending
''' on whether Edit was clicked first. Search fills the shared DataSet dd with matching rows, and
''' the First, Previous, Next and Last buttons move the row index i through it. Delete, Cancel and
''' Clear change dd and i in place, so both must be valid before any navigation handler reads them.
''' Buttons are enabled and disabled in step with these states, so only actions that fit the current
''' state can be clicked.
''' </summary>
Public Class refrenceebtryform
    ''' <summary>
    ''' Save mode switch: 0 makes Save insert a new word, 1 makes it update the word shown. Edit
    ''' sets it to 1, and Save and Cancel set it back to 0.
    ''' </summary>
    Dim editflag As Integer
    Dim numrecords As Integer = 0
    Dim counter As Integer
    ''' <summary>
    ''' Result set from the last search. It is Nothing until Search first runs, which is why the
    ''' handlers that read it before a search wrap the access in Try.
    ''' </summary>
    Dim dd As DataSet
    ''' <summary>
    ''' Index of the row in dd.Tables(0) that is currently shown. Search, Cancel and Clear reset it
    ''' to 0.
    ''' </summary>
    Dim i As Integer = 0
    Dim j As Integer
    Dim last As Integer

    ''' <summary>
    ''' Blanks all five fields and re-enables the word box, which Edit locks. It does not change
    ''' editflag or any button.
    ''' </summary>
    Function clearAll()
        txtword.Text = ""
        txthindi.Text = ""
        txtgender.Text = ""
        txtcom.Text = ""
        txtmean.Text = ""
        txtword.Enabled = True
    End Function

    Private Sub refrenceebtryform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Form starts in insert mode with nothing loaded, so every navigation and record button
        ' stays off until a search succeeds.
        editflag = 0
        clearAll()
        btnpre.Enabled = False
        btnnext.Enabled = False
        btndel.Enabled = False
        btnsave.Enabled = False
        btnedit.Enabled = False
        btnclear.Enabled = False
        btnfirst.Enabled = False
        btnlast.Enabled = False

        ' Font name comes from the HEADINGFONT application setting. The loop below applies it at
        ' 11 points to the form's direct child controls only; controls nested inside containers
        ' keep their own font.
        HeadingFont = configurationAppSettings.GetValue("HEADINGFONT", GetType(System.String))

        For Each c As Control In Controls
            c.Font = New Font(HeadingFont, 11, FontStyle.Regular)
        Next
    End Sub

    ''' <summary>
    ''' Opens a blank entry for a new word. It leaves editflag as it is, and editflag is 0 here
    ''' because Edit disables this button.
    ''' </summary>
    Private Sub btnnw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnw.Click
        txtword.Text = ""
        txthindi.Text = ""
        txtgender.Text = ""
        txtcom.Text = ""
        txtmean.Text = ""
        txtword.Enabled = True
        txthindi.Enabled = True
        txtcom.Enabled = True
        txtgender.Enabled = True
        txtmean.Enabled = True

        ' Search and row navigation are off while a new entry is typed, so the loaded result set
        ' cannot overwrite the fields before Save.
        btnedit.Enabled = False
        btnsrch.Enabled = False
        btnpre.Enabled = False
        btnnext.Enabled = False
        btnsave.Enabled = True
        btndel.Enabled = False
    End Sub

    ''' <summary>
    ''' Switches Save to update mode for the record now shown.
    ''' </summary>
    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        editflag = 1
        btnnw.Enabled = False
        btnsave.Enabled = True
        ' The word is the key in the update's WHERE clause, so it is locked to keep the update
        ' aimed at the loaded row.
        txtword.Enabled = False
        txthindi.Enabled = True
        txtcom.Enabled = True
        txtgender.Enabled = True
        txtmean.Enabled = True
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsave.Click

        ' An empty word blocks both insert and update. The other fields may be empty.
        If txtword.Text = "" Then
            MsgBox("Please enter the Word", MsgBoxStyle.Information, "Dictionary Module")
        Else
            Dim mydataset As DataSet
            Dim querystring As String
            ' Single quotes are doubled so that a word like o'clock becomes 'o''clock' inside the
            ' SQL literal. Trim keeps stray spaces out of the duplicate check.
            querystring = "select word from tbl_dic where word='" & Replace(Trim(txtword.Text), "'", "''") & "'"
            mydataset = conn.getqueryresult(querystring)
            If editflag = 0 Then
                ' The duplicate check matters only when inserting. In edit mode the query result
                ' is not used.
                If mydataset.Tables(0).Rows.Count > 0 Then
                    MsgBox("Word already exist", MsgBoxStyle.Exclamation, "Dictionary Module")
                    Exit Sub
                Else
                    ' The N prefix marks each literal as Unicode, which the Hindi text needs. The
                    ' column order here must match the value order: word, hindi, gender, meaning,
                    ' comment.
                    querystring = "insert into tbl_dic(word,hindi,gender,meaning,comment) values(N'" & Replace(Trim(txtword.Text), "'", "''") & "',N'" & Replace(Trim(txthindi.Text), "'", "''") & "',N'" & Replace(Trim(txtgender.Text), "'", "''") & "',N'" & Replace(Trim(txtmean.Text), "'", "''") & "',N'" & Replace(Trim(txtcom.Text), "'", "''") & "')"
                    conn.executenonquery1(querystring)
                    MsgBox("Word Inserted Successfully", MsgBoxStyle.Information, "Dictionary Module")
                    txtword.Text = ""
                    txthindi.Text = ""
                    txtgender.Text = ""
                    txtcom.Text = ""
                    txtmean.Text = ""
                End If
            Else
                ' Updates every column except word, matching the row on the trimmed word that Edit
                ' locked.
                querystring = "update tbl_dic set hindi=N'" & Replace(Trim(txthindi.Text), "'", "''") & "',gender=N'" & Replace(Trim(txtgender.Text), "'", "''") & "' ,meaning=N'" & Replace(Trim(txtmean.Text), "'", "''") & "' ,comment=N'" & Replace(Trim(txtcom.Text), "'", "''") & "' where word=N'" & Replace(Trim(txtword.Text), "'", "''") & "'"
                conn.executenonquery1(querystring)
                MsgBox("Word Modified Successfully", MsgBoxStyle.Information, "Dictionary Module")
            End If
            ' Both paths end back in insert mode with Save disabled. New stays disabled if Edit
            ' turned it off, until Cancel turns it on again.
            editflag = 0
            txtword.Enabled = True
            btnsave.Enabled = False
            btnsrch.Enabled = True
        End If
    End Sub

    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        Dim mydataset As DataSet
        Dim querystring As String
        ' Deletes every row whose word equals the text in the box. The box is not trimmed here,
        ' unlike in Save.
        querystring = "delete from tbl_dic where word='" & Replace(txtword.Text, "'", "''") & "'"
        mydataset = conn.getqueryresult(querystring)
        ' Drop the deleted word from the loaded results so navigation no longer reaches it.
        For Each r As DataRow In dd.Tables(0).Select("word = '" & Replace(txtword.Text, "'", "''") & "'")
            ' Keeps i on the same surviving record. For example, with i = 3, removing the row at
            ' index 1 shifts later rows up one, so i becomes 2.
            If dd.Tables(0).Rows.IndexOf(r) < i Then i = i - 1
            dd.Tables(0).Rows.Remove(r)
        Next
        MsgBox("Word Deleted Successfully", MsgBoxStyle.Information, "Dictionary Module")
        txtword.Text = ""
        txthindi.Text = ""
        txtgender.Text = ""
        txtcom.Text = ""
        txtmean.Text = ""
    End Sub

    ''' <summary>
    ''' Resets the form to its loaded state: fields blank, insert mode, results emptied and
    ''' navigation off.
    ''' </summary>
    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        clearAll()
        btnnw.Enabled = True
        btnsrch.Enabled = True
        editflag = 0
        ' dd is Nothing if no search has run, so the exception from reading it is caught and
        ' ignored. Clear empties the rows but keeps the table, so later Rows.Count reads return 0.
        Try
            If dd.Tables.Count > 0 Then
                dd.Clear()
            End If
        Catch ex As Exception
        End Try
        i = 0
        btnfirst.Enabled = False
        btnlast.Enabled = False
        btnpre.Enabled = False
        btnnext.Enabled = False
        btndel.Enabled = False
        btnedit.Enabled = False
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Searches on the first non-empty field only, in this order: word, Hindi, gender, meaning,
    ''' comment. If every field is empty, it loads the whole table. The first match is shown and i
    ''' points at it.
    ''' </summary>
    Private Sub btnsrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsrch.Click
        Dim querystring As String
        i = 0
        If txtword.Text <> "" Then
            ' A word search is a prefix match, so "ab" finds words that start with "ab". The other
            ' fields below use a contains match, with % on both sides.
            querystring = "select word,hindi,gender,meaning,comment from tbl_dic where word like '" & Replace(txtword.Text.Trim, "'", "''") & "%'"
            dd = conn.getqueryresult(querystring)
            If dd.Tables(0).Rows.Count > 0 Then
                txtword.Text = dd.Tables(0).Rows(0).Item("word").ToString
                txthindi.Text = dd.Tables(0).Rows(0).Item("hindi").ToString
                txtgender.Text = dd.Tables(0).Rows(0).Item("gender").ToString
                txtmean.Text = dd.Tables(0).Rows(0).Item("meaning").ToString
                txtcom.Text = dd.Tables(0).Rows(0).Item("comment").ToString
            Else
                ' Exit Sub on no match leaves the buttons as they were, and dd holds the empty
                ' result.
                MsgBox("No such Word exist", MsgBoxStyle.Exclamation, "Dictionary Module")
                Exit Sub
            End If

        ElseIf txthindi.Text <> "" Then
            querystring = "select word,hindi,gender,meaning,comment from tbl_dic where hindi like N'%" & Replace(txthindi.Text.Trim, "'", "''") & "%'"
            dd = conn.getqueryresult(querystring)
            If dd.Tables(0).Rows.Count > 0 Then
                txtword.Text = dd.Tables(0).Rows(0).Item("word").ToString
                txthindi.Text = dd.Tables(0).Rows(0).Item("hindi").ToString
                txtgender.Text = dd.Tables(0).Rows(0).Item("gender").ToString
                txtmean.Text = dd.Tables(0).Rows(0).Item("meaning").ToString
                txtcom.Text = dd.Tables(0).Rows(0).Item("comment").ToString
            Else
                MsgBox("No such Hindi Word exist", MsgBoxStyle.Exclamation, "Dictionary Module")
                Exit Sub
            End If
        ElseIf txtgender.Text <> "" Then
            querystring = "select word,hindi,gender,meaning,comment from tbl_dic where gender like N'%" & Replace(txtgender.Text.Trim, "'", "''") & "%'"
            dd = conn.getqueryresult(querystring)
            If dd.Tables(0).Rows.Count > 0 Then
                txtword.Text = dd.Tables(0).Rows(0).Item("word").ToString
                txthindi.Text = dd.Tables(0).Rows(0).Item("hindi").ToString
                txtgender.Text = dd.Tables(0).Rows(0).Item("gender").ToString
                txtmean.Text = dd.Tables(0).Rows(0).Item("meaning").ToString
                txtcom.Text = dd.Tables(0).Rows(0).Item("comment").ToString
            Else
                MsgBox("No such Gender exist", MsgBoxStyle.Exclamation, "Dictionary Module")
                Exit Sub
            End If
        ElseIf txtmean.Text <> "" Then
            querystring = "select word,hindi,gender,meaning,comment from tbl_dic where meaning like N'%" & Replace(txtmean.Text.Trim, "'", "''") & "%'"
            dd = conn.getqueryresult(querystring)
            If dd.Tables(0).Rows.Count > 0 Then
                txtword.Text = dd.Tables(0).Rows(0).Item("word").ToString
                txthindi.Text = dd.Tables(0).Rows(0).Item("hindi").ToString
                txtgender.Text = dd.Tables(0).Rows(0).Item("gender").ToString
                txtmean.Text = dd.Tables(0).Rows(0).Item("meaning").ToString
                txtcom.Text = dd.Tables(0).Rows(0).Item("comment").ToString
            Else
                MsgBox("No such Meaning exist", MsgBoxStyle.Exclamation, "Dictionary Module")
                Exit Sub
            End If
        ElseIf txtcom.Text <> "" Then
            querystring = "select word,hindi,gender,meaning,comment from tbl_dic where comment like N'%" & Replace(txtcom.Text.Trim, "'", "''") & "%'"
            dd = conn.getqueryresult(querystring)
            If dd.Tables(0).Rows.Count > 0 Then
                txtword.Text = dd.Tables(0).Rows(0).Item("word").ToString
                txthindi.Text = dd.Tables(0).Rows(0).Item("hindi").ToString
                txtgender.Text = dd.Tables(0).Rows(0).Item("gender").ToString
                txtmean.Text = dd.Tables(0).Rows(0).Item("meaning").ToString
                txtcom.Text = dd.Tables(0).Rows(0).Item("comment").ToString
            Else
                MsgBox("No such Comment exist", MsgBoxStyle.Exclamation, "Dictionary Module")
                Exit Sub
            End If
        Else
            ' With no filter, an empty table shows no message and still reaches the button block
            ' below.
            querystring = "select word,hindi,gender,meaning,comment from tbl_dic"
            dd = conn.getqueryresult(querystring)
            If dd.Tables(0).Rows.Count > 0 Then
                txtword.Text = dd.Tables(0).Rows(0).Item("word").ToString
                txthindi.Text = dd.Tables(0).Rows(0).Item("hindi").ToString
                txtgender.Text = dd.Tables(0).Rows(0).Item("gender").ToString
                txtmean.Text = dd.Tables(0).Rows(0).Item("meaning").ToString
                txtcom.Text = dd.Tables(0).Rows(0).Item("comment").ToString
                btnpre.Enabled = True
                btnnext.Enabled = True
            Else
            End If
        End If
        ' After a search, New and Save are turned off and Edit, Delete, Clear and all navigation
        ' are turned on, so a found record can only be edited, deleted or browsed.
        btnnw.Enabled = False
        btnsave.Enabled = False
        btnedit.Enabled = True
        btnpre.Enabled = True
        btnnext.Enabled = True
        btndel.Enabled = True
        btnclear.Enabled = True
        btnfirst.Enabled = True
        btnlast.Enabled = True
    End Sub

    Private Sub btnpre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpre.Click
        Try
            ' Next can leave i one past the end. For example, with 5 rows, Next from row 4 sets i
            ' to 5. This step pulls i back to 4 before it is decremented.
            If i = dd.Tables(0).Rows.Count Then
                i = dd.Tables(0).Rows.Count - 1
            End If
            ' Steps back when i is above 0 or sits on the last row. At i = 0 with more than one
            ' row, it shows the no more records message instead.
            If i = dd.Tables(0).Rows.Count - 1 Or i <> 0 Then
                i = i - 1

                txtword.Text = dd.Tables(0).Rows(i).Item("word").ToString
                txthindi.Text = dd.Tables(0).Rows(i).Item("hindi").ToString
                txtgender.Text = dd.Tables(0).Rows(i).Item("gender").ToString
                txtmean.Text = dd.Tables(0).Rows(i).Item("meaning").ToString
                txtcom.Text = dd.Tables(0).Rows(i).Item("comment").ToString
            Else
                MsgBox("No More Records Exist", MsgBoxStyle.Information, "Dictionary Module")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("No More Records Exist", MsgBoxStyle.Information, "Dictionary Module")
        End Try
    End Sub

    Private Sub btnfirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfirst.Click
        Try
            ' The row count check skips an empty result. The Catch covers dd being Nothing before
            ' any search.
            If dd.Tables(0).Rows.Count > 0 Then
                i = 0
                txtword.Text = dd.Tables(0).Rows(i).Item("word").ToString
                txthindi.Text = dd.Tables(0).Rows(i).Item("hindi").ToString
                txtgender.Text = dd.Tables(0).Rows(i).Item("gender").ToString
                txtmean.Text = dd.Tables(0).Rows(i).Item("meaning").ToString
                txtcom.Text = dd.Tables(0).Rows(i).Item("comment").ToString
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnlast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlast.Click
        Try

            ' On an empty result, i becomes -1 and Rows(-1) throws. The empty Catch then leaves
            ' the fields unchanged.
            i = dd.Tables(0).Rows.Count - 1
            txtword.Text = dd.Tables(0).Rows(i).Item("word").ToString
            txthindi.Text = dd.Tables(0).Rows(i).Item("hindi").ToString
            txtgender.Text = dd.Tables(0).Rows(i).Item("gender").ToString
            txtmean.Text = dd.Tables(0).Rows(i).Item("meaning").ToString
            txtcom.Text = dd.Tables(0).Rows(i).Item("comment").ToString
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnext.Click
        Try
            ' Increments before reading. From the last row, i moves past the end, Rows(i) throws,
            ' and the Catch shows the message with i left one past the end.
            If i <= dd.Tables(0).Rows.Count - 1 Then
                i = i + 1
                txtword.Text = dd.Tables(0).Rows(i).Item("word").ToString
                txthindi.Text = dd.Tables(0).Rows(i).Item("hindi").ToString
                txtgender.Text = dd.Tables(0).Rows(i).Item("gender").ToString
                txtmean.Text = dd.Tables(0).Rows(i).Item("meaning").ToString
                txtcom.Text = dd.Tables(0).Rows(i).Item("comment").ToString
            Else
                MsgBox("No More Records Exist", MsgBoxStyle.Information, "Dictionary Module")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("No More Records Exist", MsgBoxStyle.Information, "Dictionary Module")
        End Try
    End Sub

    ''' <summary>
    ''' Empties the loaded results and turns off navigation, Edit and Delete, but leaves New and
    ''' Save as they are. A fresh search is needed before browsing again.
    ''' </summary>
    Private Sub btnclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclear.Click
        Try
            If dd.Tables(0).Rows.Count > 0 Then
                dd.Clear()
            End If
        Catch ex As Exception
        End Try
        ' Resetting i matches the now empty table, so a later search starts again from its first
        ' row.
        i = 0
        btnfirst.Enabled = False
        btnlast.Enabled = False
        btnpre.Enabled = False
        btnnext.Enabled = False
        btndel.Enabled = False
        btnedit.Enabled = False
        txtword.Text = ""
        txthindi.Text = ""
        txtgender.Text = ""
        txtcom.Text = ""
        txtmean.Text = ""
    End Sub
End Class
