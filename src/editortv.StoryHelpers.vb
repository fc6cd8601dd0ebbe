Partial Public Class editortv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Updates the word, character and paragraph labels (as editor.words does) and returns the
    ''' word count, which savefile passes on as the story's words.
    ''' </summary>
    Private Function words()
        Dim arrtext() As String
        Dim arrfulltext() As String
        Dim totalpage As Integer
        Try
            arrtext = Split(Replace(Replace(Replace(Replace(Replace(Replace(txtstory.Text.Substring(0, txtstory.SelectionStart), vbCrLf, " "), vbCr, " "), vbLf, " "), "    ", " "), "   ", " "), "  ", " "), " ")
            arrfulltext = Split(Replace(Replace(Replace(Replace(Replace(Replace(txtstory.Text, vbCrLf, " "), vbCr, " "), vbLf, " "), "    ", " "), "   ", " "), "  ", " "), " ")
            ' The count is the number of non-empty parts, as in editor.words.
            totalpage = arrfulltext.Count(Function(w) w <> "")
            wordtool.Text = "Words{" & arrtext.Count(Function(w) w <> "") & "/" & totalpage & "} "
            chartool.Text = " Total Char {" & txtstory.TextLength & "}    "
            linestool.Text = "Total Paragraph {" & txtstory.Lines.Length & "}     "
        Catch ex As Exception
            MsgBox("editor_words :" & ex.Message)
            getfunction.createLogFile("editor_words :" & ex.Message)
        End Try
        Return totalpage
    End Function

    ''' <summary>
    ''' The heading boxes (heading, sub heading, intro, comment) followed by the story, one per line.
    ''' </summary>
    Private Function getstorywithheading()
        Dim stringwithheadding As String = ""
        For Each c As Control In SplitContainer2.Panel2.Controls
            If c.Name.ToLower() = "txttopheading" Then
                If c.Text <> "" Then stringwithheadding = c.Text
            ElseIf c.Name.ToLower() = "txtsubheading" Or c.Name.ToLower() = "txtintro" Or c.Name.ToLower() = "txtcomment" Then
                If c.Text <> "" Then stringwithheadding = stringwithheadding & vbCrLf & c.Text
            End If
        Next
        stringwithheadding = stringwithheadding & vbCrLf & txtstory.Text
        Return stringwithheadding
    End Function

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Dim oldposition As Long
        Try
            oldposition = txtstory.SelectionStart
            ' As sf_Click: the text is not assigned again (editor's redraw for scripting fonts),
            ' which would drop the segment colours.
            savefile()
            txtstory.SelectionStart = oldposition
            txtstory.SelectionLength = 0
            txtstory.Focus()
        Catch ex As Exception
            MsgBox("editor_cmdsave_Click" & " :" & ex.Message)
            getfunction.createLogFile("editor_cmdsave_Click" & " :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Category of the story, for a story opened without one chosen.
    ''' </summary>
    Private Sub fillcategory()
        Dim ds As DataSet = conn.getqueryresult("select category from storyinfo where storycode=@p0 order by version desc limit 1", storycode)
        If ds.Tables(0).Rows.Count > 0 Then Categoryc = ds.Tables(0).Rows(0).Item(0).ToString
    End Sub

    ''' <summary>
    ''' Page-assignment codes handed to the editor ("" when the story is not opened from a page).
    ''' </summary>
    Private Sub setvaluequark(ByVal s As String)
        stdvar = s
    End Sub

    ''' <summary>
    ''' Page-assignment codes "edition*page*title" (frmtestvb.quarkcomp); editortv keeps no page
    ''' fields, so there is nothing to set.
    ''' </summary>
    Private Sub quarkcomp(Optional ByVal ed As String = "", Optional ByVal edtmp As String = "")
    End Sub

    ''' <summary>
    ''' A story stored as plain text (no STY layout) goes into the story box as it is.
    ''' </summary>
    Private Sub OpenSimpleText(ByVal story As String, ByVal vCategories As String, ByVal vSubCategories As String, ByVal vCenters As String, ByVal vAuthor As String, ByVal vVersion As String, ByVal vSource As String, ByVal vOwner As String, ByVal vDateOfArrival As String, ByVal vStoryCode As String, ByVal vLanguageCode As Integer, ByVal centerdd As Integer)
        txtstory.Text = story
    End Sub

End Class
