' Maintains the word list stored in the table tbl_word and writes it out as a text file. New
' fetches the next numeric id, Save checks that the word is not already stored and then inserts it
' along with a log row, and Search loads matching rows into the DataSet dic. Previous and Next
' step through dic one row at a time, using the index d. Delete removes the shown word from both
' the database and dic, and Generate writes a fixed list of syllables followed by every stored
' word. The enabled state of the buttons sets the order New, then Save, and Search, Cancel, Delete
' and Generate all reset or replace dic and d.
Imports System.Text
Imports System.IO
Public Class Frmaddwrd
    ''' <summary>
    ''' Holds the id text computed by New; it is only read back into txtcode within the same click.
    ''' </summary>
    Dim wrdid As String = ""
    ''' <summary>
    ''' Holds the rows loaded by the last Search or Generate. It starts with no tables, so Previous,
    ''' Next and Delete must cope with Tables(0) not existing until a query has filled it.
    ''' </summary>
    Dim dic As New DataSet
    ''' <summary>
    ''' Prepares the form for a fresh session: Save, Previous and Next start disabled, so a word can
    ''' only be saved after New has filled in an id.
    ''' </summary>
    Private Sub Frmaddwrd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnsave.Enabled = False
        txtwrd.Text = ""
        txtcode.Text = ""
        btnpre.Enabled = False
        btnnxt.Enabled = False
        ' Reads the configured font name once per load, and every control below is given that face
        ' at 11 points.
        HeadingFont = CStr(configurationAppSettings.GetValue("HEADINGFONT", GetType(String)))
        Dim ctrlitem As Control
        ' Me.Controls holds only the form's direct children, so controls nested inside a panel or
        ' group box keep their designer font.
        For Each ctrlitem In Me.Controls
            ctrlitem.Font = New Font(HeadingFont, 11, FontStyle.Regular)
        Next
    End Sub
    ''' <summary>
    ''' Saves the typed word under the code that New showed, after an exact-match duplicate check.
    ''' Every step after that runs only if the one before it succeeded.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' The check is on the raw text, so a word of only spaces passes it and is saved as typed.
        If txtwrd.Text = "" Then
            MsgBox("Please enter the Word", MsgBoxStyle.Information, "Dictionary Module")
            Exit Sub
        End If
        ' An error in the duplicate check or either insert is shown, and both text boxes keep
        ' their values.
        Try
            Dim sql As String
            ' Doubling each single quote keeps a word such as an apostrophe-bearing entry inside
            ' the SQL string literal. The N prefix makes SQL Server treat the literal as Unicode,
            ' so non-Latin words compare and store without loss.
            sql = "select word from tbl_word where word=N'" & txtwrd.Text.Replace("'", "''") & "'"
            ' The shown code never sees a thrown error from conn. Instead it checks conn.err1
            ' after each call, and a non-empty value is raised as an exception so that the Catch
            ' below shows it.
            Dim rds As DataSet = conn.getqueryresult(sql)
            If conn.err1 <> "" Then Throw New Exception(conn.err1)
            ' Any row returned means the same word is already stored. The word box is cleared so a
            ' different word can be typed, while the code from New stays in place for the retry.
            If rds.Tables(0).Rows.Count > 0 Then
                MsgBox("Word already exist", MsgBoxStyle.Exclamation, "Dictionary Module")
                txtwrd.Text = ""
                Exit Sub
            End If
            ' The id is taken as text from txtcode and inserted as a quoted literal. The word
            ' again uses the N prefix so that it is stored as Unicode.
            sql = "insert into tbl_word(wordid,word)values('" & txtcode.Text.Replace("'", "''") & "',N'" & txtwrd.Text.Replace("'", "''") & "')"
            conn.executenonquery1(sql)
            If conn.err1 <> "" Then Throw New Exception(conn.err1)
            ' Records the addition together with the logged-in Empcode. This runs as a separate
            ' statement after the word insert, so an error here is reported although the word row
            ' was already written.
            conn.executenonquery1("insert into tbl_wordadd_log (word,empcode,typeofmodification)values(N'" & txtwrd.Text.Replace("'", "''") & "','" & Empcode & "','Add')")
            If conn.err1 <> "" Then Throw New Exception(conn.err1)
            ' Reached only when both inserts reported no error in conn.err1.
            MsgBox("Word Inserted Successfully", MsgBoxStyle.Information, "Dictionary Module")
            txtwrd.Text = ""
            txtcode.Text = ""
            ' New turned Search off; a completed save turns it back on, and Save off until the next New.
            btnsrch.Enabled = True
            btnsave.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Dictionary Module")
        End Try
       
    End Sub

    ''' <summary>
    ''' Returns the form to its idle state: both fields are empty, only Search is usable, and d
    ''' points back at the first row. dic itself is left as loaded.
    ''' </summary>
    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        txtwrd.Text = ""
        txtcode.Text = ""
        btnsave.Enabled = False
        btnpre.Enabled = False
        btnnxt.Enabled = False
        btnsrch.Enabled = True
        ' With d at 0, a later Previous reports no more records, and Next moves to row 1 of
        ' whatever dic still holds.
        d = 0
    End Sub

    ''' <summary>
    ''' Starts a new entry by proposing the next free id. Search and navigation are disabled until
    ''' Save or Cancel turns them back on.
    ''' </summary>
    Private Sub btnnw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnw.Click
        txtcode.Text = ""
        txtwrd.Text = ""
        Dim res As DataSet
        ' The aggregate always returns exactly one row. For example, a largest stored wordid of 41
        ' gives 42, and an empty table gives NULL, because NULL plus one stays NULL.
        Dim sql As String = "select max(wordid)+1 as id from tbl_word"
        res = conn.getqueryresult(sql)
        ' Rows(0) is therefore always present. A NULL id comes back as DBNull, whose ToString is
        ' an empty string.
        wrdid = res.Tables(0).Rows(0).Item("id").ToString
        ' This maps the empty-table case to 1, so the first word ever saved gets id 1.
        If wrdid = "" Then wrdid = CStr(1)
        txtcode.Text = wrdid
        ' Save becomes available only here, which is what ties Save to a preceding New.
        btnsave.Enabled = True
        btnpre.Enabled = False
        btnnxt.Enabled = False
        btnsrch.Enabled = False
    End Sub

    ''' <summary>
    ''' Hiding rather than closing keeps this form instance alive, so dic, d and the text box
    ''' contents are still there when the form is shown again.
    ''' </summary>
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Loads the rows to browse and shows the first one. With text in the word box it finds words
    ''' starting with that text, and with an empty box it loads every word.
    ''' </summary>
    Private Sub btnsrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsrch.Click
        ' Browsing always restarts at row 0, which is the row this search shows first.
        d = 0
        If txtwrd.Text <> "" Then
            ' The trimmed text followed by % makes this a prefix match. For example, a box holding
            ' "ab " finds every word starting with "ab".
            Dim sql As String = "select wordid,word from tbl_word where word like '" & txtwrd.Text.Trim.Replace("'", "''") & "%'"
            ' The rows of the old result are cleared before dic is pointed at the new result set.
            dic.Clear()
            dic = conn.getqueryresult(sql)
            If (dic.Tables(0).Rows.Count > 0) Then
                ' Row 0 is shown immediately, and d is already 0 to match it. Previous and Next
                ' are enabled only when at least one row was found.
                txtcode.Text = dic.Tables(0).Rows(0).Item("wordid").ToString
                txtwrd.Text = dic.Tables(0).Rows(0).Item("word").ToString
                btnpre.Enabled = True
                btnnxt.Enabled = True
            Else
                ' dic has already been replaced by the empty result, so Previous and Next, if
                ' still enabled, find no rows. The previous word's code is cleared.
                txtcode.Text = ""
                MsgBox("No such Word exist", MsgBoxStyle.Exclamation, "Dictionary Module")
                Exit Sub
            End If
        Else
            ' With no search text, every stored word is loaded in the order the database returns
            ' it.
            Dim sql As String = "select wordid,word from tbl_word"
            dic = conn.getqueryresult(sql)
            ' If the table is empty, the click ends without a message, and the fields and
            ' navigation buttons keep their earlier state.
            If (dic.Tables(0).Rows.Count > 0) Then
                txtcode.Text = dic.Tables(0).Rows(0).Item("wordid").ToString
                txtwrd.Text = dic.Tables(0).Rows(0).Item("word").ToString
                btnpre.Enabled = True
                btnnxt.Enabled = True
            Else
                Exit Sub
            End If
        End If
        
    End Sub
    ''' <summary>
    ''' Index into dic.Tables(0) of the row whose word and code are on screen. Search, Cancel and
    ''' Delete set it to 0.
    ''' </summary>
    Dim d As Integer
    ''' <summary>
    ''' Steps back one row in dic and shows that word and its code.
    ''' </summary>
    Private Sub btnpre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpre.Click
        Try
            ' If d has been moved to one past the last row, it is pulled back to the last index
            ' before stepping. For example, with 3 rows, a d of 3 becomes 2.
            If d = dic.Tables(0).Rows.Count Then
                d = dic.Tables(0).Rows.Count - 1
            End If
            ' With d above 0 the step is taken. For example, with 3 rows and d at 2, d becomes 1
            ' and row 1 is shown. At d equal to 0 the message is shown instead and nothing
            ' changes.
            If d = dic.Tables(0).Rows.Count - 1 Or d <> 0 Then
                d = d - 1
                txtwrd.Text = dic.Tables(0).Rows(d).Item("word").ToString
                txtcode.Text = dic.Tables(0).Rows(d).Item("wordid").ToString
            Else
                MsgBox("No More Records Exist", MsgBoxStyle.Information, "Dictionary Module")
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception also ends in this message. That includes Tables(0) failing because no
            ' search has filled dic yet.
            MsgBox("No More Records Exist", MsgBoxStyle.Information, "Dictionary Module")
        End Try
        
    End Sub

    ''' <summary>
    ''' Steps forward one row in dic and shows that word and its code, for example from row 0 to row
    ''' 1 after a fresh search.
    ''' </summary>
    Private Sub btnnxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnxt.Click
        ' The Catch for this block is empty, so an exception such as Tables(0) failing on a dic
        ' with no tables ends the click with no message and the fields unchanged.
        Try
            If d <= dic.Tables(0).Rows.Count - 1 Then
                d = d + 1
                txtwrd.Text = dic.Tables(0).Rows(d).Item("word").ToString
                txtcode.Text = dic.Tables(0).Rows(d).Item("wordid").ToString
            Else
                MsgBox("No More Records Exist", MsgBoxStyle.Information, "Dictionary Module")
                Exit Sub
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the row matching both the shown word and the shown code, then drops it from the
    ''' loaded results and clears the fields.
    ''' </summary>
    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        Dim dr As DataSet
        ' Both columns must match, so a word whose code box was edited to some other id deletes
        ' nothing. The quotes in both values are doubled for the SQL literals.
        Dim sql As String = "delete tbl_word where word='" & txtwrd.Text.Replace("'", "''") & "' and wordid='" & txtcode.Text.Replace("'", "''") & "'"
        ' The delete statement is sent through the same query call used for selects.
        dr = conn.getqueryresult(sql)
        ' Drop the deleted word from the loaded results so navigation no longer reaches it.
        If dic.Tables.Count > 0 Then
            ' The filter matches the same word and code as the SQL statement. Converting wordid to
            ' a string lets the comparison with the code text work whatever the column's type.
            ' Select returns an array of rows, so removing rows inside this loop does not disturb
            ' the iteration.
            For Each r As DataRow In dic.Tables(0).Select("word = '" & txtwrd.Text.Replace("'", "''") & "' and Convert(wordid, 'System.String') = '" & txtcode.Text.Replace("'", "''") & "'")
                dic.Tables(0).Rows.Remove(r)
            Next
        End If
        ' This message is shown regardless of how many rows matched.
        MsgBox("Word Deleted Successfully", MsgBoxStyle.Information, "Dictionary Module")
        ' After the delete the fields are empty and d is 0. A following Next shows row 1 of what
        ' remains, and Previous reports no more records.
        txtwrd.Text = ""
        txtcode.Text = ""
        d = 0
    End Sub

    ''' <summary>
    ''' Builds the dictionary text file in memory and writes it to the configured folder, one entry
    ''' per line.
    ''' </summary>
    Private Sub Btngenrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngenrate.Click
        Try
            ' FILESTR collects every line. AppendLine ends each entry with Environment.NewLine,
            ' which the write step below turns into CRLF.
            Dim FILESTR = New System.Text.StringBuilder()
            ' A fixed list of syllables comes first. Each block follows one order of base letters,
            ' including the three conjuncts at its end, and each later block combines those
            ' letters with one particular vowel sign or nasal mark.
            FILESTR.AppendLine("क")
            FILESTR.AppendLine("ख")
            FILESTR.AppendLine("ग")
            FILESTR.AppendLine("घ")
            FILESTR.AppendLine("ङ")
            FILESTR.AppendLine("च")
            FILESTR.AppendLine("छ")
            FILESTR.AppendLine("ज")
            FILESTR.AppendLine("झ")
            FILESTR.AppendLine("ञ")
            FILESTR.AppendLine("ट")
            FILESTR.AppendLine("ठ")
            FILESTR.AppendLine("ड")
            FILESTR.AppendLine("ढ")
            FILESTR.AppendLine("ण")
            FILESTR.AppendLine("त")
            FILESTR.AppendLine("थ")
            FILESTR.AppendLine("द")
            FILESTR.AppendLine("ध")
            FILESTR.AppendLine("न")
            FILESTR.AppendLine("प")
            FILESTR.AppendLine("फ")
            FILESTR.AppendLine("ब")
            FILESTR.AppendLine("भ")
            FILESTR.AppendLine("म")
            FILESTR.AppendLine("य")
            FILESTR.AppendLine("र")
            FILESTR.AppendLine("ल")
            FILESTR.AppendLine("ळ")
            FILESTR.AppendLine("व")
            FILESTR.AppendLine("स")
            FILESTR.AppendLine("श")
            FILESTR.AppendLine("ष")
            FILESTR.AppendLine("ह")
            FILESTR.AppendLine("क्ष")
            FILESTR.AppendLine("त्र")
            FILESTR.AppendLine("ज्ञ")

            FILESTR.AppendLine("का")
            FILESTR.AppendLine("खा")
            FILESTR.AppendLine("गा")
            FILESTR.AppendLine("घा")
            FILESTR.AppendLine("ङा")
            FILESTR.AppendLine("चा")
            FILESTR.AppendLine("छा")
            FILESTR.AppendLine("जा")
            FILESTR.AppendLine("झा")
            FILESTR.AppendLine("ञा")
            FILESTR.AppendLine("टा")
            FILESTR.AppendLine("ठा")
            FILESTR.AppendLine("डा")
            FILESTR.AppendLine("ढा")
            FILESTR.AppendLine("णा")
            FILESTR.AppendLine("ता")
            FILESTR.AppendLine("था")
            FILESTR.AppendLine("दा")
            FILESTR.AppendLine("धा")
            FILESTR.AppendLine("ना")
            FILESTR.AppendLine("पा")
            FILESTR.AppendLine("फा")
            FILESTR.AppendLine("बा")
            FILESTR.AppendLine("भा")
            FILESTR.AppendLine("मा")
            FILESTR.AppendLine("या")
            FILESTR.AppendLine("रा")
            FILESTR.AppendLine("ला")
            FILESTR.AppendLine("ळा")
            FILESTR.AppendLine("वा")
            FILESTR.AppendLine("सा")
            FILESTR.AppendLine("शा")
            FILESTR.AppendLine("षा")
            FILESTR.AppendLine("हा")
            FILESTR.AppendLine("क्षा")
            FILESTR.AppendLine("त्रा")
            FILESTR.AppendLine("ज्ञा")


            FILESTR.AppendLine("कि")
            FILESTR.AppendLine("खि")
            FILESTR.AppendLine("गि")
            FILESTR.AppendLine("घि")
            FILESTR.AppendLine("ङि")
            FILESTR.AppendLine("चि")
            FILESTR.AppendLine("छि")
            FILESTR.AppendLine("जि")
            FILESTR.AppendLine("झि")
            FILESTR.AppendLine("ञि")
            FILESTR.AppendLine("टि")
            FILESTR.AppendLine("ठि")
            FILESTR.AppendLine("डि")
            FILESTR.AppendLine("ढि")
            FILESTR.AppendLine("णि")
            FILESTR.AppendLine("ति")
            FILESTR.AppendLine("थि")
            FILESTR.AppendLine("दि")
            FILESTR.AppendLine("धि")
            FILESTR.AppendLine("नि")
            FILESTR.AppendLine("पि")
            FILESTR.AppendLine("फि")
            FILESTR.AppendLine("बि")
            FILESTR.AppendLine("भि")
            FILESTR.AppendLine("मि")
            FILESTR.AppendLine("यि")
            FILESTR.AppendLine("रि")
            FILESTR.AppendLine("लि")
            FILESTR.AppendLine("ळि")
            FILESTR.AppendLine("वि")
            FILESTR.AppendLine("सि")
            FILESTR.AppendLine("शि")
            FILESTR.AppendLine("षि")
            FILESTR.AppendLine("हि")
            FILESTR.AppendLine("क्षि")
            FILESTR.AppendLine("त्रि")
            FILESTR.AppendLine("ज्ञि")

            FILESTR.AppendLine("की")
            FILESTR.AppendLine("खी")
            FILESTR.AppendLine("गी")
            FILESTR.AppendLine("घी")
            FILESTR.AppendLine("ङी")
            FILESTR.AppendLine("ची")
            FILESTR.AppendLine("छी")
            FILESTR.AppendLine("जी")
            FILESTR.AppendLine("झी")
            FILESTR.AppendLine("ञी")
            FILESTR.AppendLine("टी")
            FILESTR.AppendLine("ठी")
            FILESTR.AppendLine("डी")
            FILESTR.AppendLine("ढी")
            FILESTR.AppendLine("णी")
            FILESTR.AppendLine("ती")
            FILESTR.AppendLine("थी")
            FILESTR.AppendLine("दी")
            FILESTR.AppendLine("धी")
            FILESTR.AppendLine("नी")
            FILESTR.AppendLine("पी")
            FILESTR.AppendLine("फी")
            FILESTR.AppendLine("बी")
            FILESTR.AppendLine("भी")
            FILESTR.AppendLine("मी")
            FILESTR.AppendLine("यी")
            FILESTR.AppendLine("री")
            FILESTR.AppendLine("ली")
            FILESTR.AppendLine("ळी")
            FILESTR.AppendLine("वी")
            FILESTR.AppendLine("सी")
            FILESTR.AppendLine("शी")
            FILESTR.AppendLine("षी")
            FILESTR.AppendLine("ही")
            FILESTR.AppendLine("क्षी")
            FILESTR.AppendLine("त्री")
            FILESTR.AppendLine("ज्ञी")

            FILESTR.AppendLine("कु")
            FILESTR.AppendLine("खु")
            FILESTR.AppendLine("गु")
            FILESTR.AppendLine("घु")
            FILESTR.AppendLine("ङु")
            FILESTR.AppendLine("चु")
            FILESTR.AppendLine("छु")
            FILESTR.AppendLine("जु")
            FILESTR.AppendLine("झु")
            FILESTR.AppendLine("ञु")
            FILESTR.AppendLine("टु")
            FILESTR.AppendLine("ठु")
            FILESTR.AppendLine("डु")
            FILESTR.AppendLine("ढु")
            FILESTR.AppendLine("णु")
            FILESTR.AppendLine("तु")
            FILESTR.AppendLine("थु")
            FILESTR.AppendLine("दु")
            FILESTR.AppendLine("धु")
            FILESTR.AppendLine("नु")
            FILESTR.AppendLine("पु")
            FILESTR.AppendLine("फु")
            FILESTR.AppendLine("बु")
            FILESTR.AppendLine("भु")
            FILESTR.AppendLine("मु")
            FILESTR.AppendLine("यु")
            FILESTR.AppendLine("रु")
            FILESTR.AppendLine("लु")
            FILESTR.AppendLine("ळु")
            FILESTR.AppendLine("वु")
            FILESTR.AppendLine("सु")
            FILESTR.AppendLine("शु")
            FILESTR.AppendLine("षु")
            FILESTR.AppendLine("हु")
            FILESTR.AppendLine("क्षु")
            FILESTR.AppendLine("त्रु")
            FILESTR.AppendLine("ज्ञु")

            FILESTR.AppendLine("कू")
            FILESTR.AppendLine("खू")
            FILESTR.AppendLine("गू")
            FILESTR.AppendLine("घू")
            FILESTR.AppendLine("ङू")
            FILESTR.AppendLine("चू")
            FILESTR.AppendLine("छू")
            FILESTR.AppendLine("जू")
            FILESTR.AppendLine("झू")
            FILESTR.AppendLine("ञू")
            FILESTR.AppendLine("टू")
            FILESTR.AppendLine("ठू")
            FILESTR.AppendLine("डू")
            FILESTR.AppendLine("ढू")
            FILESTR.AppendLine("णू")
            FILESTR.AppendLine("तू")
            FILESTR.AppendLine("थू")
            FILESTR.AppendLine("दू")
            FILESTR.AppendLine("धू")
            FILESTR.AppendLine("नू")
            FILESTR.AppendLine("पू")
            FILESTR.AppendLine("फू")
            FILESTR.AppendLine("बू")
            FILESTR.AppendLine("भू")
            FILESTR.AppendLine("मू")
            FILESTR.AppendLine("यू")
            FILESTR.AppendLine("रू")
            FILESTR.AppendLine("लू")
            FILESTR.AppendLine("ळू")
            FILESTR.AppendLine("वू")
            FILESTR.AppendLine("सू")
            FILESTR.AppendLine("शू")
            FILESTR.AppendLine("षू")
            FILESTR.AppendLine("हू")
            FILESTR.AppendLine("क्षू")
            FILESTR.AppendLine("त्रू")
            FILESTR.AppendLine("ज्ञू")

            FILESTR.AppendLine("के")
            FILESTR.AppendLine("खे")
            FILESTR.AppendLine("गे")
            FILESTR.AppendLine("घे")
            FILESTR.AppendLine("ङे")
            FILESTR.AppendLine("चे")
            FILESTR.AppendLine("छे")
            FILESTR.AppendLine("जे")
            FILESTR.AppendLine("झे")
            FILESTR.AppendLine("ञे")
            FILESTR.AppendLine("टे")
            FILESTR.AppendLine("ठे")
            FILESTR.AppendLine("डे")
            FILESTR.AppendLine("ढे")
            FILESTR.AppendLine("णे")
            FILESTR.AppendLine("ते")
            FILESTR.AppendLine("थे")
            FILESTR.AppendLine("दे")
            FILESTR.AppendLine("धे")
            FILESTR.AppendLine("ने")
            FILESTR.AppendLine("पे")
            FILESTR.AppendLine("फे")
            FILESTR.AppendLine("बे")
            FILESTR.AppendLine("भे")
            FILESTR.AppendLine("मे")
            FILESTR.AppendLine("ये")
            FILESTR.AppendLine("रे")
            FILESTR.AppendLine("ले")
            FILESTR.AppendLine("ळे")
            FILESTR.AppendLine("वे")
            FILESTR.AppendLine("से")
            FILESTR.AppendLine("शे")
            FILESTR.AppendLine("षे")
            FILESTR.AppendLine("हे")
            FILESTR.AppendLine("क्षे")
            FILESTR.AppendLine("त्रे")
            FILESTR.AppendLine("ज्ञे")

            FILESTR.AppendLine("कै")
            FILESTR.AppendLine("खै")
            FILESTR.AppendLine("गै")
            FILESTR.AppendLine("घै")
            FILESTR.AppendLine("ङै")
            FILESTR.AppendLine("चै")
            FILESTR.AppendLine("छै")
            FILESTR.AppendLine("जै")
            FILESTR.AppendLine("झै")
            FILESTR.AppendLine("ञै")
            FILESTR.AppendLine("टै")
            FILESTR.AppendLine("ठै")
            FILESTR.AppendLine("डै")
            FILESTR.AppendLine("ढै")
            FILESTR.AppendLine("णै")
            FILESTR.AppendLine("तै")
            FILESTR.AppendLine("थै")
            FILESTR.AppendLine("दै")
            FILESTR.AppendLine("धै")
            FILESTR.AppendLine("नै")
            FILESTR.AppendLine("पै")
            FILESTR.AppendLine("फै")
            FILESTR.AppendLine("बै")
            FILESTR.AppendLine("भै")
            FILESTR.AppendLine("मै")
            FILESTR.AppendLine("यै")
            FILESTR.AppendLine("रै")
            FILESTR.AppendLine("लै")
            FILESTR.AppendLine("ळै")
            FILESTR.AppendLine("वै")
            FILESTR.AppendLine("सै")
            FILESTR.AppendLine("शै")
            FILESTR.AppendLine("षै")
            FILESTR.AppendLine("है")
            FILESTR.AppendLine("क्षै")
            FILESTR.AppendLine("त्रै")
            FILESTR.AppendLine("ज्ञै")

            FILESTR.AppendLine("को")
            FILESTR.AppendLine("खो")
            FILESTR.AppendLine("गो")
            FILESTR.AppendLine("घो")
            FILESTR.AppendLine("ङो")
            FILESTR.AppendLine("चो")
            FILESTR.AppendLine("छो")
            FILESTR.AppendLine("जो")
            FILESTR.AppendLine("झो")
            FILESTR.AppendLine("ञो")
            FILESTR.AppendLine("टो")
            FILESTR.AppendLine("ठो")
            FILESTR.AppendLine("डो")
            FILESTR.AppendLine("ढो")
            FILESTR.AppendLine("णो")
            FILESTR.AppendLine("तो")
            FILESTR.AppendLine("थो")
            FILESTR.AppendLine("दो")
            FILESTR.AppendLine("धो")
            FILESTR.AppendLine("नो")
            FILESTR.AppendLine("पो")
            FILESTR.AppendLine("फो")
            FILESTR.AppendLine("बो")
            FILESTR.AppendLine("भो")
            FILESTR.AppendLine("मो")
            FILESTR.AppendLine("यो")
            FILESTR.AppendLine("रो")
            FILESTR.AppendLine("लो")
            FILESTR.AppendLine("ळो")
            FILESTR.AppendLine("वो")
            FILESTR.AppendLine("सो")
            FILESTR.AppendLine("शो")
            FILESTR.AppendLine("षो")
            FILESTR.AppendLine("हो")
            FILESTR.AppendLine("क्षो")
            FILESTR.AppendLine("त्रो")
            FILESTR.AppendLine("ज्ञो")

            FILESTR.AppendLine("कौ")
            FILESTR.AppendLine("खौ")
            FILESTR.AppendLine("गौ")
            FILESTR.AppendLine("घौ")
            FILESTR.AppendLine("ङौ")
            FILESTR.AppendLine("चौ")
            FILESTR.AppendLine("छौ")
            FILESTR.AppendLine("जौ")
            FILESTR.AppendLine("झौ")
            FILESTR.AppendLine("ञौ")
            FILESTR.AppendLine("टौ")
            FILESTR.AppendLine("ठौ")
            FILESTR.AppendLine("डौ")
            FILESTR.AppendLine("ढौ")
            FILESTR.AppendLine("णौ")
            FILESTR.AppendLine("तौ")
            FILESTR.AppendLine("थौ")
            FILESTR.AppendLine("दौ")
            FILESTR.AppendLine("धौ")
            FILESTR.AppendLine("नौ")
            FILESTR.AppendLine("पौ")
            FILESTR.AppendLine("फौ")
            FILESTR.AppendLine("बौ")
            FILESTR.AppendLine("भौ")
            FILESTR.AppendLine("मौ")
            FILESTR.AppendLine("यौ")
            FILESTR.AppendLine("रौ")
            FILESTR.AppendLine("लौ")
            FILESTR.AppendLine("ळौ")
            FILESTR.AppendLine("वौ")
            FILESTR.AppendLine("सौ")
            FILESTR.AppendLine("शौ")
            FILESTR.AppendLine("षौ")
            FILESTR.AppendLine("हौ")
            FILESTR.AppendLine("क्षौ")
            FILESTR.AppendLine("त्रौ")
            FILESTR.AppendLine("ज्ञौ")

            FILESTR.AppendLine("कं")
            FILESTR.AppendLine("खं")
            FILESTR.AppendLine("गं")
            FILESTR.AppendLine("घं")
            FILESTR.AppendLine("ङं")
            FILESTR.AppendLine("चं")
            FILESTR.AppendLine("छं")
            FILESTR.AppendLine("जं")
            FILESTR.AppendLine("झं")
            FILESTR.AppendLine("ञं")
            FILESTR.AppendLine("टं")
            FILESTR.AppendLine("ठं")
            FILESTR.AppendLine("डं")
            FILESTR.AppendLine("ढं")
            FILESTR.AppendLine("णं")
            FILESTR.AppendLine("तं")
            FILESTR.AppendLine("थं")
            FILESTR.AppendLine("दं")
            FILESTR.AppendLine("धं")
            FILESTR.AppendLine("नं")
            FILESTR.AppendLine("पं")
            FILESTR.AppendLine("फं")
            FILESTR.AppendLine("बं")
            FILESTR.AppendLine("भं")
            FILESTR.AppendLine("मं")
            FILESTR.AppendLine("यं")
            FILESTR.AppendLine("रं")
            FILESTR.AppendLine("लं")
            FILESTR.AppendLine("ळं")
            FILESTR.AppendLine("वं")
            FILESTR.AppendLine("सं")
            FILESTR.AppendLine("शं")
            FILESTR.AppendLine("षं")
            FILESTR.AppendLine("हं")
            FILESTR.AppendLine("क्षं")
            FILESTR.AppendLine("त्रं")
            FILESTR.AppendLine("ज्ञं")

            FILESTR.AppendLine("कँ")
            FILESTR.AppendLine("खँ")
            FILESTR.AppendLine("गँ")
            FILESTR.AppendLine("घँ")
            FILESTR.AppendLine("ङँ")
            FILESTR.AppendLine("चँ")
            FILESTR.AppendLine("छँ")
            FILESTR.AppendLine("जँ")
            FILESTR.AppendLine("झँ")
            FILESTR.AppendLine("ञँ")
            FILESTR.AppendLine("टँ")
            FILESTR.AppendLine("ठँ")
            FILESTR.AppendLine("डँ")
            FILESTR.AppendLine("ढँ")
            FILESTR.AppendLine("णँ")
            FILESTR.AppendLine("तँ")
            FILESTR.AppendLine("थँ")
            FILESTR.AppendLine("दँ")
            FILESTR.AppendLine("धँ")
            FILESTR.AppendLine("नँ")
            FILESTR.AppendLine("पँ")
            FILESTR.AppendLine("फँ")
            FILESTR.AppendLine("बँ")
            FILESTR.AppendLine("भँ")
            FILESTR.AppendLine("मँ")
            FILESTR.AppendLine("यँ")
            FILESTR.AppendLine("रँ")
            FILESTR.AppendLine("लँ")
            FILESTR.AppendLine("ळँ")
            FILESTR.AppendLine("वँ")
            FILESTR.AppendLine("सँ")
            FILESTR.AppendLine("शँ")
            FILESTR.AppendLine("षँ")
            FILESTR.AppendLine("हँ")
            FILESTR.AppendLine("क्षँ")
            FILESTR.AppendLine("त्रँ")
            FILESTR.AppendLine("ज्ञँ")


            FILESTR.AppendLine("कॉ")
            FILESTR.AppendLine("खॉ")
            FILESTR.AppendLine("गॉ")
            FILESTR.AppendLine("घॉ")
            FILESTR.AppendLine("ङॉ")
            FILESTR.AppendLine("चॉ")
            FILESTR.AppendLine("छॉ")
            FILESTR.AppendLine("जॉ")
            FILESTR.AppendLine("झॉ")
            FILESTR.AppendLine("ञॉ")
            FILESTR.AppendLine("टॉ")
            FILESTR.AppendLine("ठॉ")
            FILESTR.AppendLine("डॉ")
            FILESTR.AppendLine("ढॉ")
            FILESTR.AppendLine("णॉ")
            FILESTR.AppendLine("तॉ")
            FILESTR.AppendLine("थॉ")
            FILESTR.AppendLine("दॉ")
            FILESTR.AppendLine("धॉ")
            FILESTR.AppendLine("नॉ")
            FILESTR.AppendLine("पॉ")
            FILESTR.AppendLine("फॉ")
            FILESTR.AppendLine("बॉ")
            FILESTR.AppendLine("भॉ")
            FILESTR.AppendLine("मॉ")
            FILESTR.AppendLine("यॉ")
            FILESTR.AppendLine("रॉ")
            FILESTR.AppendLine("लॉ")
            FILESTR.AppendLine("ळॉ")
            FILESTR.AppendLine("वॉ")
            FILESTR.AppendLine("सॉ")
            FILESTR.AppendLine("शॉ")
            FILESTR.AppendLine("षॉ")
            FILESTR.AppendLine("हॉ")
            FILESTR.AppendLine("क्षॉ")
            FILESTR.AppendLine("त्रॉ")
            FILESTR.AppendLine("ज्ञॉ")

            FILESTR.AppendLine("कां")
            FILESTR.AppendLine("खां")
            FILESTR.AppendLine("गां")
            FILESTR.AppendLine("घां")
            FILESTR.AppendLine("ङां")
            FILESTR.AppendLine("चां")
            FILESTR.AppendLine("छां")
            FILESTR.AppendLine("जां")
            FILESTR.AppendLine("झां")
            FILESTR.AppendLine("ञां")
            FILESTR.AppendLine("टां")
            FILESTR.AppendLine("ठां")
            FILESTR.AppendLine("डां")
            FILESTR.AppendLine("ढां")
            FILESTR.AppendLine("णां")
            FILESTR.AppendLine("तां")
            FILESTR.AppendLine("थां")
            FILESTR.AppendLine("दां")
            FILESTR.AppendLine("धां")
            FILESTR.AppendLine("नां")
            FILESTR.AppendLine("पां")
            FILESTR.AppendLine("फां")
            FILESTR.AppendLine("बां")
            FILESTR.AppendLine("भां")
            FILESTR.AppendLine("मां")
            FILESTR.AppendLine("यां")
            FILESTR.AppendLine("रां")
            FILESTR.AppendLine("लां")
            FILESTR.AppendLine("ळां")
            FILESTR.AppendLine("वां")
            FILESTR.AppendLine("सां")
            FILESTR.AppendLine("शां")
            FILESTR.AppendLine("षां")
            FILESTR.AppendLine("हां")
            FILESTR.AppendLine("क्षां")
            FILESTR.AppendLine("त्रां")
            FILESTR.AppendLine("ज्ञां")

            FILESTR.AppendLine("किं")
            FILESTR.AppendLine("खिं")
            FILESTR.AppendLine("गिं")
            FILESTR.AppendLine("घिं")
            FILESTR.AppendLine("ङिं")
            FILESTR.AppendLine("चिं")
            FILESTR.AppendLine("छिं")
            FILESTR.AppendLine("जिं")
            FILESTR.AppendLine("झिं")
            FILESTR.AppendLine("ञिं")
            FILESTR.AppendLine("टिं")
            FILESTR.AppendLine("ठिं")
            FILESTR.AppendLine("डिं")
            FILESTR.AppendLine("ढिं")
            FILESTR.AppendLine("णिं")
            FILESTR.AppendLine("तिं")
            FILESTR.AppendLine("थिं")
            FILESTR.AppendLine("दिं")
            FILESTR.AppendLine("धिं")
            FILESTR.AppendLine("निं")
            FILESTR.AppendLine("पिं")
            FILESTR.AppendLine("फिं")
            FILESTR.AppendLine("बिं")
            FILESTR.AppendLine("भिं")
            FILESTR.AppendLine("मिं")
            FILESTR.AppendLine("यिं")
            FILESTR.AppendLine("रिं")
            FILESTR.AppendLine("लिं")
            FILESTR.AppendLine("ळिं")
            FILESTR.AppendLine("विं")
            FILESTR.AppendLine("सिं")
            FILESTR.AppendLine("शिं")
            FILESTR.AppendLine("षिं")
            FILESTR.AppendLine("हिं")
            FILESTR.AppendLine("क्षिं")
            FILESTR.AppendLine("त्रिं")
            FILESTR.AppendLine("ज्ञिं")

            FILESTR.AppendLine("कीं")
            FILESTR.AppendLine("खीं")
            FILESTR.AppendLine("गीं")
            FILESTR.AppendLine("घीं")
            FILESTR.AppendLine("ङीं")
            FILESTR.AppendLine("चीं")
            FILESTR.AppendLine("छीं")
            FILESTR.AppendLine("जीं")
            FILESTR.AppendLine("झीं")
            FILESTR.AppendLine("ञीं")
            FILESTR.AppendLine("टीं")
            FILESTR.AppendLine("ठीं")
            FILESTR.AppendLine("डीं")
            FILESTR.AppendLine("ढीं")
            FILESTR.AppendLine("णीं")
            FILESTR.AppendLine("तीं")
            FILESTR.AppendLine("थीं")
            FILESTR.AppendLine("दीं")
            FILESTR.AppendLine("धीं")
            FILESTR.AppendLine("नीं")
            FILESTR.AppendLine("पीं")
            FILESTR.AppendLine("फीं")
            FILESTR.AppendLine("बीं")
            FILESTR.AppendLine("भीं")
            FILESTR.AppendLine("मीं")
            FILESTR.AppendLine("यीं")
            FILESTR.AppendLine("रीं")
            FILESTR.AppendLine("लीं")
            FILESTR.AppendLine("ळीं")
            FILESTR.AppendLine("वीं")
            FILESTR.AppendLine("सीं")
            FILESTR.AppendLine("शीं")
            FILESTR.AppendLine("षीं")
            FILESTR.AppendLine("हीं")
            FILESTR.AppendLine("क्षीं")
            FILESTR.AppendLine("त्रीं")
            FILESTR.AppendLine("ज्ञीं")

            FILESTR.AppendLine("कुं")
            FILESTR.AppendLine("खुं")
            FILESTR.AppendLine("गुं")
            FILESTR.AppendLine("घुं")
            FILESTR.AppendLine("ङुं")
            FILESTR.AppendLine("चुं")
            FILESTR.AppendLine("छुं")
            FILESTR.AppendLine("जुं")
            FILESTR.AppendLine("झुं")
            FILESTR.AppendLine("ञुं")
            FILESTR.AppendLine("टुं")
            FILESTR.AppendLine("ठुं")
            FILESTR.AppendLine("डुं")
            FILESTR.AppendLine("ढुं")
            FILESTR.AppendLine("णुं")
            FILESTR.AppendLine("तुं")
            FILESTR.AppendLine("थुं")
            FILESTR.AppendLine("दुं")
            FILESTR.AppendLine("धुं")
            FILESTR.AppendLine("नुं")
            FILESTR.AppendLine("पुं")
            FILESTR.AppendLine("फुं")
            FILESTR.AppendLine("बुं")
            FILESTR.AppendLine("भुं")
            FILESTR.AppendLine("मुं")
            FILESTR.AppendLine("युं")
            FILESTR.AppendLine("रुं")
            FILESTR.AppendLine("लुं")
            FILESTR.AppendLine("ळुं")
            FILESTR.AppendLine("वुं")
            FILESTR.AppendLine("सुं")
            FILESTR.AppendLine("शुं")
            FILESTR.AppendLine("षुं")
            FILESTR.AppendLine("हुं")
            FILESTR.AppendLine("क्षुं")
            FILESTR.AppendLine("त्रुं")
            FILESTR.AppendLine("ज्ञुं")

            FILESTR.AppendLine("कूं")
            FILESTR.AppendLine("खूं")
            FILESTR.AppendLine("गूं")
            FILESTR.AppendLine("घूं")
            FILESTR.AppendLine("ङूं")
            FILESTR.AppendLine("चूं")
            FILESTR.AppendLine("छूं")
            FILESTR.AppendLine("जूं")
            FILESTR.AppendLine("झूं")
            FILESTR.AppendLine("ञूं")
            FILESTR.AppendLine("टूं")
            FILESTR.AppendLine("ठूं")
            FILESTR.AppendLine("डूं")
            FILESTR.AppendLine("ढूं")
            FILESTR.AppendLine("णूं")
            FILESTR.AppendLine("तूं")
            FILESTR.AppendLine("थूं")
            FILESTR.AppendLine("दूं")
            FILESTR.AppendLine("धूं")
            FILESTR.AppendLine("नूं")
            FILESTR.AppendLine("पूं")
            FILESTR.AppendLine("फूं")
            FILESTR.AppendLine("बूं")
            FILESTR.AppendLine("भूं")
            FILESTR.AppendLine("मूं")
            FILESTR.AppendLine("यूं")
            FILESTR.AppendLine("रूं")
            FILESTR.AppendLine("लूं")
            FILESTR.AppendLine("ळूं")
            FILESTR.AppendLine("वूं")
            FILESTR.AppendLine("सूं")
            FILESTR.AppendLine("शूं")
            FILESTR.AppendLine("षूं")
            FILESTR.AppendLine("हूं")
            FILESTR.AppendLine("क्षूं")
            FILESTR.AppendLine("त्रूं")
            FILESTR.AppendLine("ज्ञूं")

            FILESTR.AppendLine("कें")
            FILESTR.AppendLine("खें")
            FILESTR.AppendLine("गें")
            FILESTR.AppendLine("घें")
            FILESTR.AppendLine("ङें")
            FILESTR.AppendLine("चें")
            FILESTR.AppendLine("छें")
            FILESTR.AppendLine("जें")
            FILESTR.AppendLine("झें")
            FILESTR.AppendLine("ञें")
            FILESTR.AppendLine("टें")
            FILESTR.AppendLine("ठें")
            FILESTR.AppendLine("डें")
            FILESTR.AppendLine("ढें")
            FILESTR.AppendLine("णें")
            FILESTR.AppendLine("तें")
            FILESTR.AppendLine("थें")
            FILESTR.AppendLine("दें")
            FILESTR.AppendLine("धें")
            FILESTR.AppendLine("नें")
            FILESTR.AppendLine("पें")
            FILESTR.AppendLine("फें")
            FILESTR.AppendLine("बें")
            FILESTR.AppendLine("भें")
            FILESTR.AppendLine("में")
            FILESTR.AppendLine("यें")
            FILESTR.AppendLine("रें")
            FILESTR.AppendLine("लें")
            FILESTR.AppendLine("ळें")
            FILESTR.AppendLine("वें")
            FILESTR.AppendLine("सें")
            FILESTR.AppendLine("शें")
            FILESTR.AppendLine("षें")
            FILESTR.AppendLine("हें")
            FILESTR.AppendLine("क्षें")
            FILESTR.AppendLine("त्रें")
            FILESTR.AppendLine("ज्ञें")

            FILESTR.AppendLine("कैं")
            FILESTR.AppendLine("खैं")
            FILESTR.AppendLine("गैं")
            FILESTR.AppendLine("घैं")
            FILESTR.AppendLine("ङैं")
            FILESTR.AppendLine("चैं")
            FILESTR.AppendLine("छैं")
            FILESTR.AppendLine("जैं")
            FILESTR.AppendLine("झैं")
            FILESTR.AppendLine("ञैं")
            FILESTR.AppendLine("टैं")
            FILESTR.AppendLine("ठैं")
            FILESTR.AppendLine("डैं")
            FILESTR.AppendLine("ढैं")
            FILESTR.AppendLine("णैं")
            FILESTR.AppendLine("तैं")
            FILESTR.AppendLine("थैं")
            FILESTR.AppendLine("दैं")
            FILESTR.AppendLine("धैं")
            FILESTR.AppendLine("नैं")
            FILESTR.AppendLine("पैं")
            FILESTR.AppendLine("फैं")
            FILESTR.AppendLine("बैं")
            FILESTR.AppendLine("भैं")
            FILESTR.AppendLine("मैं")
            FILESTR.AppendLine("यैं")
            FILESTR.AppendLine("रैं")
            FILESTR.AppendLine("लैं")
            FILESTR.AppendLine("ळैं")
            FILESTR.AppendLine("वैं")
            FILESTR.AppendLine("सैं")
            FILESTR.AppendLine("शैं")
            FILESTR.AppendLine("षैं")
            FILESTR.AppendLine("हैं")
            FILESTR.AppendLine("क्षैं")
            FILESTR.AppendLine("त्रैं")
            FILESTR.AppendLine("ज्ञैं")

            FILESTR.AppendLine("कों")
            FILESTR.AppendLine("खों")
            FILESTR.AppendLine("गों")
            FILESTR.AppendLine("घों")
            FILESTR.AppendLine("ङों")
            FILESTR.AppendLine("चों")
            FILESTR.AppendLine("छों")
            FILESTR.AppendLine("जों")
            FILESTR.AppendLine("झों")
            FILESTR.AppendLine("ञों")
            FILESTR.AppendLine("टों")
            FILESTR.AppendLine("ठों")
            FILESTR.AppendLine("डों")
            FILESTR.AppendLine("ढों")
            FILESTR.AppendLine("णों")
            FILESTR.AppendLine("तों")
            FILESTR.AppendLine("थों")
            FILESTR.AppendLine("दों")
            FILESTR.AppendLine("धों")
            FILESTR.AppendLine("नों")
            FILESTR.AppendLine("पों")
            FILESTR.AppendLine("फों")
            FILESTR.AppendLine("बों")
            FILESTR.AppendLine("भों")
            FILESTR.AppendLine("मों")
            FILESTR.AppendLine("यों")
            FILESTR.AppendLine("रों")
            FILESTR.AppendLine("लों")
            FILESTR.AppendLine("ळों")
            FILESTR.AppendLine("वों")
            FILESTR.AppendLine("सों")
            FILESTR.AppendLine("शों")
            FILESTR.AppendLine("षों")
            FILESTR.AppendLine("हों")
            FILESTR.AppendLine("क्षों")
            FILESTR.AppendLine("त्रों")
            FILESTR.AppendLine("ज्ञों")

            FILESTR.AppendLine("कौं")
            FILESTR.AppendLine("खौं")
            FILESTR.AppendLine("गौं")
            FILESTR.AppendLine("घौं")
            FILESTR.AppendLine("ङौं")
            FILESTR.AppendLine("चौं")
            FILESTR.AppendLine("छौं")
            FILESTR.AppendLine("जौं")
            FILESTR.AppendLine("झौं")
            FILESTR.AppendLine("ञौं")
            FILESTR.AppendLine("टौं")
            FILESTR.AppendLine("ठौं")
            FILESTR.AppendLine("डौं")
            FILESTR.AppendLine("ढौं")
            FILESTR.AppendLine("णौं")
            FILESTR.AppendLine("तौं")
            FILESTR.AppendLine("थौं")
            FILESTR.AppendLine("दौं")
            FILESTR.AppendLine("धौं")
            FILESTR.AppendLine("नौं")
            FILESTR.AppendLine("पौं")
            FILESTR.AppendLine("फौं")
            FILESTR.AppendLine("बौं")
            FILESTR.AppendLine("भौं")
            FILESTR.AppendLine("मौं")
            FILESTR.AppendLine("यौं")
            FILESTR.AppendLine("रौं")
            FILESTR.AppendLine("लौं")
            FILESTR.AppendLine("ळौं")
            FILESTR.AppendLine("वौं")
            FILESTR.AppendLine("सौं")
            FILESTR.AppendLine("शौं")
            FILESTR.AppendLine("षौं")
            FILESTR.AppendLine("हौं")
            FILESTR.AppendLine("क्षौं")
            FILESTR.AppendLine("त्रौं")

            ' The last fixed entry stands apart from the blocks above. The database words follow
            ' it directly.
            FILESTR.AppendLine("ज्व")

            ' Every stored word is appended after the fixed list, in the order the database
            ' returns the rows. No duplicates against the fixed list are removed.
            Dim sql As String = "select wordid,word from tbl_word"
            dic.Clear()
            ' This replaces the browsing results, so after Generate, Previous and Next move
            ' through all words from the current value of d.
            dic = conn.getqueryresult(sql)
            For i As Integer = 0 To dic.Tables(0).Rows.Count - 1
                ' Index 1 is the word column because the select lists wordid first and word
                ' second. A NULL word makes CStr throw, and the empty Catch then ends the click
                ' without writing any file.
                FILESTR.AppendLine(CStr(dic.Tables(0).Rows(i).Item(1)))
            Next
            ' The folder comes from the application settings under the key Dictpath.
            Dim dictfolder As String = CStr(configurationAppSettings.GetValue("Dictpath", GetType(String)))
            ' When the configured folder does not exist, nothing is written, but the completion
            ' message below still appears.
            If Directory.Exists(dictfolder) Then
                ' The path is the folder, then filepathspretor, then the fixed file name.
                ' WriteAllText replaces any existing file, and with no encoding argument it writes
                ' UTF-8, so the Devanagari text is kept.
                File.WriteAllText(dictfolder & filepathspretor & "dicthindi1.txt", FILESTR.ToString().Replace(Environment.NewLine, vbCrLf))
            End If
            ' This message is shown whenever the steps before it did not throw, whether or not the
            ' folder existed. The empty Catch hides every failure, including database and file
            ' errors.
            MsgBox("File Genrated")
        Catch ex As Exception
        End Try
    End Sub
End Class
