' Maintains per-center mappings from a dictionary word to a referred word in tbl_uni_referredword,
' logs each save to tbl_wordadd_log, and can export the current center's words to a text file.
' Typing in txtwrd runs a prefix search into ListBox1. Clicking a result fills the word and its
' stored referred word. The Save handler writes one row per checked center in chklstcen. The
' shared ediflag, set by the New, Edit and Cancel buttons, decides whether Save only inserts or
' updates existing rows first. The buttons also toggle which controls are enabled, so users follow
' a New or Edit, then Save or Cancel cycle.
Imports System.IO
Imports System.Text
Public Class frmrightwrd
    ''' <summary>
    ''' Mode read by btnsave_Click: 0 inserts a row for every checked center, 1 updates a center's
    ''' existing row for the word or inserts one if none exists. Edit sets 1; only Load and Cancel
    ''' reset it to 0, and New leaves it as it is.
    ''' </summary>
    Public ediflag As Integer = 0
    Public predefwrd As String = ""
    ''' <summary>
    ''' Set by chklstcen_SelectedIndexChanged to the center code of the last selected center
    ''' description.
    ''' </summary>
    Public precenid As String = ""
    ''' <summary>
    ''' Set by chklstcen_SelectedIndexChanged to the rightword_id text of the first tbl_rightword
    ''' row for that center.
    ''' </summary>
    Public prewrdid As String = ""

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil; Nothing yields an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Loads the center list, applies the configured heading font, and leaves the form read-only
    ''' until New or Edit is pressed.
    ''' </summary>
    Private Sub frmrightwrd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListBox1.SelectionMode = SelectionMode.MultiExtended
        Dim ds As New DataSet
        Dim qry As String
        ' Only centers whose centercode equals the current CenterCode are listed here, unlike
        ' Cancel, which lists every tbl_center description.
        qry = "SELECT DISTINCT description FROM centers where centercode='" + SqlText(CenterCode.ToString) + "'"

        HeadingFont = configurationAppSettings.GetValue("HEADINGFONT", GetType(System.String))
        Dim ctr As Control
        ' Me.Controls holds only top-level controls, so controls nested inside containers keep
        ' their own fonts.
        For Each ctr In Me.Controls
            ctr.Font = New Font(HeadingFont, 11, FontStyle.Regular)
        Next

        Dim i As Integer
        ds = conn.getqueryresult(qry)
        chklstcen.Items.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            For i = 0 To ds.Tables(0).Rows.Count - 1
                chklstcen.Items.Add(ds.Tables(0).Rows(i).Item("description").ToString)
            Next
        End If
        ediflag = 0
        txtwrd.Enabled = False
        txtdefwrd.Enabled = False
        ListBox1.Enabled = False
        btnsave.Enabled = False
        chkcen.Enabled = False
        chkwrd.Enabled = False
        chkwrd.Checked = False
        chkcen.Checked = False
    End Sub

    ''' <summary>
    ''' Prefix search: typing "ab" queries LIKE N'ab%'. The emptiness check uses the untrimmed text,
    ''' so a text of only spaces becomes LIKE N'%' and lists every word.
    ''' </summary>
    Private Sub txtwrd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwrd.TextChanged
        Try
            Dim i As Integer
            If txtwrd.Text = "" Then
                ListBox1.Items.Clear()
            Else
                Dim ds As New DataSet
                Dim qry As String
                ' The N prefix makes the literal Unicode, so non-ASCII words compare correctly.
                qry = "SELECT DISTINCT [word] FROM [tbl_word] where word like N'" & SqlText(txtwrd.Text.Trim) & "%'"
                ds = conn.getqueryresult(qry)
                ListBox1.Items.Clear()
                If ds.Tables(0).Rows.Count > 0 Then
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        ListBox1.Items.Add(ds.Tables(0).Rows(i).Item("word").ToString)
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("No word exists! ")
        End Try
    End Sub

    ''' <summary>
    ''' Checks or unchecks every center at once to match the state of chkcen.
    ''' </summary>
    Private Sub chkcen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcen.CheckedChanged
        Dim i As Integer
        Dim j As Integer
        If chkcen.Checked = True Then
            For i = 0 To chklstcen.Items.Count - 1
                chklstcen.SetItemChecked(i, True)
            Next
        ElseIf chkcen.Checked = False Then
            For j = 0 To chklstcen.Items.Count - 1
                chklstcen.SetItemChecked(j, False)
            Next
        End If
    End Sub

    Private Sub chklstbox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)

    End Sub

    Private Sub chklstbox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Setting txtwrd.Text fires txtwrd_TextChanged, which reruns the prefix search with the chosen
    ''' word. The referred word then comes from the first matching row of any center. If none
    ''' exists, txtdefwrd keeps its previous text.
    ''' </summary>
    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        If ListBox1.SelectedItems.Count = 0 Then
        Else
            txtwrd.Text = ListBox1.SelectedItem.ToString
            Dim ds As DataSet
            Dim qrystr As String
            qrystr = "Select referredword from tbl_uni_referredword where word=N'" + SqlText(txtwrd.Text) + "'"
            ds = conn.getqueryresult(qrystr)
            If ds.Tables(0).Rows.Count > 0 Then
                txtdefwrd.Text = ds.Tables(0).Rows(0).Item("referredword").ToString

            End If
        End If
    End Sub

    ''' <summary>
    ''' Save requires a referred word and at least one checked center. Each checked description is
    ''' resolved to a center code through the centers table before writing.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click

        Dim qrystr As String
        Dim qry As String
        If txtdefwrd.Text = "" Then
            MsgBox("Please Enter The Default Word", MsgBoxStyle.Exclamation, "Dictionary Module")
        ElseIf chklstcen.CheckedItems.Count = 0 Then
            MsgBox("Please Select The Center", MsgBoxStyle.Exclamation, "Dictionary Module")
        Else

            Dim ds As New DataSet
            Dim ds1 As New DataSet
            Dim qrycen As String = ""
            Dim wrdid As String = ""
            If ediflag = 0 Then
                Dim ts As Integer
                For ts = 0 To chklstcen.CheckedItems.Count - 1
                    ' Descriptions with no row in centers are skipped, and only the first matching
                    ' centercode is used.
                    qry = "SELECT DISTINCT [centercode] FROM [centers] where description='" + SqlText(chklstcen.CheckedItems.Item(ts).ToString) + "'"
                    ds = conn.getqueryresult(qry)
                    If ds.Tables(0).Rows.Count > 0 Then
                        qrystr = "insert into tbl_uni_referredword(Referredword,word,centercode)values(N'" + SqlText(txtdefwrd.Text) + "',N'" + SqlText(txtwrd.Text) + "','" & SqlText(ds.Tables(0).Rows(0).Item(0).ToString) & "')"
                        ds1 = conn.executenonquery1(qrystr)
                    End If
                Next
                ' One log row per save, written after the loop and recording the referred word
                ' with the type 'Ref', however many centers were written.
                conn.executenonquery1("insert into tbl_wordadd_log (word,empcode,typeofmodification)values(N'" & SqlText(txtdefwrd.Text) & "','" & SqlText(Convert.ToString(Empcode)) & "','Ref')")
                MsgBox("Insertion Successfully", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Dictionary Module")

            ElseIf ediflag = 1 Then
                Dim ts As Integer
                For ts = 0 To chklstcen.CheckedItems.Count - 1
                    qry = "SELECT DISTINCT [centercode] FROM [centers] where description='" + SqlText(chklstcen.CheckedItems.Item(ts).ToString) + "'"
                    ds = conn.getqueryresult(qry)
                    ' Looks for an existing row for this center and word to choose between update
                    ' and insert.
                    Dim str As String = "Select * from tbl_uni_referredword where centercode='" & SqlText(ds.Tables(0).Rows(0).Item(0).ToString) & "' and word=N'" + SqlText(txtwrd.Text) + "'"
                    Dim ds2 As DataSet = conn.getqueryresult(str)
                    ' With ediflag 1, a center that already has a row for the word gets its
                    ' referred word updated and any other center gets a fresh row.
                    If ds2.Tables(0).Rows.Count > 0 Then
                        qrystr = "update tbl_uni_referredword set referredword=N'" + SqlText(txtdefwrd.Text) + "' where centercode='" & SqlText(ds.Tables(0).Rows(0).Item(0).ToString) & "' and word=N'" & SqlText(txtwrd.Text) & "'"
                        ds1 = conn.executenonquery1(qrystr)
                    ElseIf ds2.Tables(0).Rows.Count = 0 Then
                        qrystr = "insert into tbl_uni_referredword(Referredword,word,centercode)values(N'" + SqlText(txtdefwrd.Text) + "',N'" + SqlText(txtwrd.Text) + "','" & SqlText(ds.Tables(0).Rows(0).Item(0).ToString) & "')"
                        ds1 = conn.executenonquery1(qrystr)
                    End If
                Next
                conn.executenonquery1("insert into tbl_wordadd_log (word,empcode,typeofmodification)values(N'" & SqlText(txtdefwrd.Text) & "','" & SqlText(Convert.ToString(Empcode)) & "','Ref')")
                MsgBox("Updation Successfully", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Dictionary Module")
            End If
            ' Returns the form to its read-only state. New and Edit are re-enabled, and chkcen
            ' keeps its current enabled state.
            txtdefwrd.Enabled = False
            txtwrd.Enabled = False
            btnsave.Enabled = False
            btnnw.Enabled = True
            btnedit.Enabled = True
            ListBox1.Enabled = False
            chkwrd.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Selecting a center clears txtdefwrd and then fills it from the first tbl_rightword row for
    ''' that center, recording the center code and rightword_id in precenid and prewrdid. Any
    ''' exception, for example a description with no centers row, is swallowed and leaves txtdefwrd
    ''' empty.
    ''' </summary>
    Private Sub chklstcen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklstcen.SelectedIndexChanged
        Dim loopCounter As Integer
        Dim str As String = chklstcen.SelectedItem.ToString
        txtdefwrd.Text = ""
        Try
            Dim qrystr As String
            qrystr = "SELECT DISTINCT centercode FROM centers where description='" + SqlText(str.ToString) + "'"
            Dim q1 As DataSet
            Dim ceid As String
            q1 = conn.getqueryresult(qrystr)
            ceid = q1.Tables(0).Rows(0).Item(0).ToString
            precenid = ceid
            qrystr = "select word,centerid,rightword_id from tbl_rightword where centerid ='" + SqlText(ceid) + "'"
            Dim q2 As DataSet
            q2 = conn.getqueryresult(qrystr)
            If q2.Tables(0).Rows.Count > 0 Then
                txtdefwrd.Text = q2.Tables(0).Rows(0).Item(0).ToString
                Dim wrdid As String = q2.Tables(0).Rows(0).Item(2).ToString
                prewrdid = wrdid
                ' rightword_id is treated as a comma-separated list of word ids, with one tbl_word
                ' lookup per id.
                Dim sstr As Array = wrdid.Split(",")
                For loopCounter = 0 To sstr.Length - 1
                    qrystr = "SELECT DISTINCT [word] FROM [tbl_word] where wordid=N'" + SqlText(sstr(loopCounter).ToString) + "'"
                    q1 = conn.getqueryresult(qrystr)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Cancel discards the typed values and reloads the center list from tbl_center without the
    ''' CenterCode filter used on Load. It leaves chkcen enabled and resets ediflag to 0.
    ''' </summary>
    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        Try
            txtdefwrd.Text = ""
            txtwrd.Text = ""
            ListBox1.Items.Clear()
            Dim ds As New DataSet
            Dim qry As String
            Dim i As Integer
            qry = "SELECT DISTINCT [description] FROM [tbl_center]"
            ds = conn.getqueryresult(qry)
            chklstcen.Items.Clear()
            If ds.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    chklstcen.Items.Add(ds.Tables(0).Rows(i).Item("description").ToString)
                Next
            End If
            ediflag = 0
            txtwrd.Enabled = False
            txtdefwrd.Enabled = False
            ListBox1.Enabled = False
            btnsave.Enabled = False
            btnedit.Enabled = True
            btnnw.Enabled = True
            chkcen.Enabled = True
            chkwrd.Enabled = False
            chkwrd.Checked = False
            chkcen.Checked = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtdefwrd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdefwrd.TextChanged

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Clears and unlocks the inputs for a new mapping, disabling Edit; ediflag is not changed
    ''' here.
    ''' </summary>
    Private Sub btnnw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnw.Click
        txtdefwrd.Text = ""
        txtwrd.Text = ""
        txtwrd.Enabled = True
        txtdefwrd.Enabled = True
        ListBox1.Enabled = True
        btnsave.Enabled = True
        btnedit.Enabled = False
        chkcen.Enabled = True
        chkwrd.Enabled = True
        chkwrd.Checked = False
        chkcen.Checked = False
    End Sub

    ''' <summary>
    ''' Edit mode: ediflag 1 makes Save update a center's existing row for the word instead of
    ''' always inserting.
    ''' </summary>
    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        ediflag = 1
        txtwrd.Enabled = True
        txtdefwrd.Enabled = True
        ListBox1.Enabled = True
        btnsave.Enabled = True
        btnnw.Enabled = False
        chkcen.Enabled = True
        chkwrd.Enabled = True
        chkwrd.Checked = False
        chkcen.Checked = False
    End Sub

    ''' <summary>
    ''' Writes a fixed marker line followed by every word stored for the current CenterCode, one per
    ''' line. Without DISTINCT, a word stored several times for the center appears several times.
    ''' </summary>
    Private Sub btngeneratefile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngeneratefile.Click
        Try
            Dim path As String
            Dim sbuilder As New StringBuilder

            Dim ds As New DataSet
            Dim i As Integer
            Dim qry As String
            sbuilder.AppendLine("!@#$%^")
            qry = "select word from tbl_uni_referredword where centercode='" + SqlText(CenterCode.ToString) + "'"
            ds.Clear()
            ds = conn.getqueryresult(qry)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' AppendLine ends each line with Environment.NewLine; the Replace before writing
                ' makes those endings vbCrLf in the file.
                sbuilder.AppendLine(ds.Tables(0).Rows(i).Item(0))
            Next
            path = configurationAppSettings.GetValue("Dictpath", GetType(System.String))
            ' The file is named dicthindiref-<CenterCode>.txt inside the configured Dictpath and
            ' is written only if that directory exists. The "File Genrated" message appears either
            ' way, and exceptions are swallowed.
            If System.IO.Directory.Exists(path) = True Then
                System.IO.File.WriteAllText(path + filepathspretor + "dicthindiref-" + CenterCode + ".txt", sbuilder.ToString.Replace(Environment.NewLine, vbCrLf))
            End If
            MsgBox("File Genrated", 0)
        Catch ex As Exception
        End Try
    End Sub

End Class
