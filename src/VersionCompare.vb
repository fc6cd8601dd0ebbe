' Lets a user pick two stored versions of one story, loads each version's text into its own rich
' text box, and colours red the words of the second version that no word of the first version
' contains. Load fills both version lists from storyinfo for the story code in lblstoryCode.
' Choosing a version in either list queries that version's text and decodes its stored markers.
' btnok and btnCompare run the same word comparison but differ in how the red text is selected,
' and both need both boxes filled first.
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Color
Public Class VersionCompare
    ''' <summary>
    ''' searchstr holds the last unmatched word from a comparison and is what the later Find calls
    ''' search for.
    ''' </summary>
    Dim SQLUp, searchstr As String
    Private Sub VersionCompare_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As New DataSet
        Dim i As Integer = 0
        cmbVersion1.Items.Clear()
        cmbVersion2.Items.Clear()
        ' Single quotes in the story code are doubled so the value stays inside the quoted SQL
        ' literal.
        SQLUp = "select version from storyinfo where storycode='" & lblstoryCode.Text.Replace("'", "''") & "'"
        ds = conn.getqueryresult(SQLUp)
        ' The same list goes into both combos, so either box can show any version; with no rows
        ' both stay empty.
        If ds.Tables(0).Rows.Count > 0 Then
            For i = 0 To ds.Tables(0).Rows.Count - 1
                cmbVersion1.Items.Add(ds.Tables(0).Rows(i).ItemArray(0).ToString)
                cmbVersion2.Items.Add(ds.Tables(0).Rows(i).ItemArray(0).ToString)
            Next
        End If

        ' regionalfont is set elsewhere; both boxes use it at 18 points so the two texts line up
        ' visually.
        RichTextBox1.Font = New System.Drawing.Font(regionalfont, 18, FontStyle.Regular)
        RichTextBox2.Font = New System.Drawing.Font(regionalfont, 18, FontStyle.Regular)
    End Sub
    Private Sub cmbVersion2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVersion2.SelectedIndexChanged
        Dim ds As New DataSet
        Dim querystr As String
        ' Both the story code and the chosen version are matched, and only the first returned row
        ' is used.
        querystr = "select story from storyinfo where storycode='" & lblstoryCode.Text.Replace("'", "''") & "' and version='" & cmbVersion2.Text.Replace("'", "''") & "'"
        ds = conn.getqueryresult(querystr)
        If ds.Tables(0).Rows.Count > 0 Then
            RichTextBox2.Text = ds.Tables(0).Rows(0).ItemArray(0).ToString
            ' Stored line breaks become spaces, which keeps the later Split on spaces working
            ' across lines.
            RichTextBox2.Text = (RichTextBox2.Text).Replace("<VBCRLF>", " ").Replace("<DBL-QTS>", Chr(34))
        End If
    End Sub
    Private Sub btnCompare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompare.Click
        ' A box with no space holds at most one word, and such a story is rejected as invalid.
        If RichTextBox1.Text = "" Then
            MsgBox("Please give story for compare")
            Exit Sub
        ElseIf RichTextBox2.Text = "" Then
            MsgBox("Please give story for compare")
            Exit Sub
        ElseIf InStr(RichTextBox1.Text, " ") > 0 Then

        Else
            MsgBox("Invalid Story")
            Exit Sub
        End If
        If InStr(RichTextBox2.Text, " ") > 0 Then

        Else
            MsgBox("Invalid Story")
            Exit Sub
        End If
        Dim result As Integer
        Dim searchtype As Integer
        Dim letter, where, where1, where12, where13 As Integer
        Dim char1() As Char
        Dim arr(), arr1() As String
        ' Split always returns at least one element, so the inner loop sets result on every pass.
        arr = Split(RichTextBox1.Text, " ")
        arr1 = Split(RichTextBox2.Text, " ")
        For letter = 0 To UBound(arr1)
            For where = 0 To UBound(arr)
                ' This is a substring test, not a word match: "cat" counts as found in "concat"
                ' because InStr returns 4. An empty word from a double space returns 1 and counts
                ' as found.
                If InStr(arr(where), arr1(letter)) > 0 Then
                    result = 1
                    Exit For
                Else
                    result = 0
                End If
            Next where

            If result = 1 Then
            ElseIf result = 0 Then
                ' Only an unmatched word reaches Text1 and searchstr.
                Text1.Text = arr1(letter)
                searchstr = Text1.Text
            End If
            ' The non-short-circuit And evaluates both sides, which is harmless here.
            If arr1(letter) <> "" And result = 0 Then
                ' searchtype is a local that is never assigned, so it stays 0 and the Else
                ' branches run.
                If searchtype = 1 Then
                    where12 = RichTextBox2.Find(LCase(arr1(letter).ToString()))
                Else
                    ' RichTextBox.Find selects the first match in the box and returns its index,
                    ' or -1, which skips the loop.
                    where12 = RichTextBox2.Find(arr1(letter))
                End If
                Do While where12 >= 0
                    ' Both sides are the same expression, so this test is false and the Else
                    ' branch runs.
                    If InStr(where12 + 1, RichTextBox2.Text, vbCrLf) > InStr(where12 + 1, RichTextBox2.Text, vbCrLf) Then
                        char1 = New Char() {" "c}
                        where1 = RichTextBox1.Find(char1, RichTextBox1.SelectionStart)
                        RichTextBox1.SelectionLength = where1 - RichTextBox1.SelectionStart
                    Else
                        char1 = New Char() {" "c}
                        If RichTextBox1.Text.Length > where12 Then
                            ' Find with a char array returns the index of the next space at or
                            ' after where12. For example, where12 = 4 with a space at 7 gives a
                            ' selection length of 4.
                            where13 = RichTextBox1.Find(char1, where12)
                            RichTextBox1.SelectionLength = where13 - where12 + 1
                        End If
                    End If
                    ' The red goes to whatever Find last selected in RichTextBox2.
                    RichTextBox2.SelectionColor = Color.Red
                    If searchtype = 1 Then
                        where12 = (RichTextBox2.Find(searchstr)) + 2
                        If where12 < 3 Then
                            Exit Do
                        End If
                    Else
                        where12 = (RichTextBox2.Find(searchstr)) + 2
                        ' where12 ends at 2, below 3, so the loop leaves after one pass and this
                        ' Find's result is discarded.
                        where12 = 2
                        If where12 < 3 Then
                            Exit Do
                        End If
                    End If
                Loop
            Else
            End If
        Next
    End Sub
    Private Sub cmbVersion1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVersion1.SelectedIndexChanged
        Dim ds As New DataSet
        Dim querystr As String
        querystr = "select story from storyinfo where storycode='" & lblstoryCode.Text.Replace("'", "''") & "' and version='" & cmbVersion1.Text.Replace("'", "''") & "'"
        ds = conn.getqueryresult(querystr)
        If ds.Tables(0).Rows.Count > 0 Then
            RichTextBox1.Text = ds.Tables(0).Rows(0).ItemArray(0).ToString
            ' """" is the same double quote that Chr(34) gives in the other handler.
            RichTextBox1.Text = (RichTextBox1.Text).Replace("<VBCRLF>", " ").Replace("<DBL-QTS>", """")
        End If
    End Sub
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        If RichTextBox1.Text = "" Then
            MsgBox("Please give story for compare")
            Exit Sub
        ElseIf RichTextBox2.Text = "" Then
            MsgBox("Please give story for compare")
            Exit Sub
        ElseIf InStr(RichTextBox1.Text, " ") > 0 Then

        Else
            MsgBox("Invalid Story")
            Exit Sub
        End If
        If InStr(RichTextBox2.Text, " ") > 0 Then

        Else
            MsgBox("Invalid Story")
            Exit Sub
        End If
        Dim result As Integer
        Dim searchtype As Integer
        Dim letter, where, where1, where12, where13 As Integer
        Dim char1() As Char
        Dim arr(), arr1() As String
        arr = Split(RichTextBox1.Text, " ")
        arr1 = Split(RichTextBox2.Text, " ")
        For letter = 0 To UBound(arr1)
            For where = 0 To UBound(arr)
                If InStr(arr(where), arr1(letter)) > 0 Then
                    result = 1
                    Exit For
                Else
                    result = 0
                End If
            Next where

            If result = 1 Then
            ElseIf result = 0 Then
                Text1.Text = arr1(letter)
                searchstr = Text1.Text
            End If
            ' Only words that are non-empty and absent from every word of the first text get
            ' highlighted.
            If arr1(letter) <> "" And result = 0 Then
                If searchtype = 1 Then
                    where12 = RichTextBox2.Find(LCase(arr1(letter).ToString()))
                Else
                    where12 = RichTextBox2.Find(arr1(letter))
                End If
                Do While where12 >= 0
                    If InStr(where12 + 1, RichTextBox2.Text, vbCrLf) > InStr(where12 + 1, RichTextBox2.Text, vbCrLf) Then
                        char1 = New Char() {" "c}
                        where1 = RichTextBox1.Find(char1, RichTextBox1.SelectionStart)
                        RichTextBox1.SelectionLength = where1 - RichTextBox1.SelectionStart
                    Else
                        char1 = New Char() {" "c}
                        If RichTextBox1.Text.Length > where12 Then
                            where13 = RichTextBox1.Find(char1, where12)
                            ' The guard keeps the length from going negative when no space
                            ' follows, because Find then returns -1.
                            If where13 >= where12 Then RichTextBox1.SelectionLength = where13 - where12 + 1
                        End If
                    End If
                    ' Here the exact matched span is selected explicitly before colouring, rather
                    ' than relying on Find's selection.
                    RichTextBox2.Select(where12, Len(arr1(letter)))
                    RichTextBox2.SelectionColor = Color.Red
                    If searchtype = 1 Then
                        where12 = (RichTextBox2.Find(searchstr)) + 2
                        If where12 < 3 Then
                            Exit Do
                        End If
                    Else
                        where12 = (RichTextBox2.Find(searchstr)) + 2
                        where12 = 2
                        If where12 < 3 Then
                            Exit Do
                        End If
                    End If
                Loop
            Else
            End If
        Next
    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Clear closes the form instead of emptying the boxes.
        Me.Close()
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub
End Class
