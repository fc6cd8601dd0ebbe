''' <summary>
''' Looks up one dictionary entry by its word. On load, the word box gets an autocomplete list built
''' by getData from every distinct word in tbl_dic, and the comment, gender and hindi boxes are made
''' editable. Clicking search queries tbl_dic for the typed word. It then copies the first matching
''' row's fields into the text boxes, or clears them and warns when nothing matches. The dataset dd
''' keeps the last search result between clicks.
''' </summary>
Public Class Frmsrch
    Dim dd As New DataSet  'blank Dataset
    Private Sub Frmsrch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtwrd.AutoCompleteSource = AutoCompleteSource.CustomSource '
            Dim list As New AutoCompleteStringCollection
            getData(list)
            txtwrd.AutoCompleteCustomSource = list
            txtcom.ReadOnly = False
            txtgen.ReadOnly = False
            txthindi.ReadOnly = False
        Catch ex As Exception
        End Try
    End Sub
    Private Sub getData(ByVal dataCollection As AutoCompleteStringCollection)  ' fatch data from database
        Dim dsCount As New DataSet
        Dim countQuery As String = "SELECT DISTINCT [word] FROM [tbl_dic]"
        dsCount = conn.getqueryresult(countQuery)
        Try
            ' If the query returns no table, Tables(0) throws and the Catch shows the no-word
            ' message instead of failing the load.
            For Each rowCount As DataRow In dsCount.Tables(0).Rows
                dataCollection.Add(rowCount(0).ToString())
            Next
        Catch ex As Exception
            MessageBox.Show("No word exists! ")
        End Try
    End Sub

    Private Sub cmdsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsearch.Click ' search keyword from database

        Try

            ' An empty box skips the search, leaving the previous fields as they were.
            If txtwrd.Text <> "" Then

                ' Each single quote is doubled, so a typed O'Neil becomes O''Neil and stays inside
                ' the SQL string literal.
                Dim qry As String = "select word,hindi,gender,meaning,comment from tbl_dic where word = '" & Replace(txtwrd.Text, "'", "''") & "'"

                dd.Clear()
                dd = conn.getqueryresult(qry)

                If dd.Tables(0).Rows.Count > 0 Then

                    ' Only the first matching row is shown, and the word box is overwritten with
                    ' the stored spelling.
                    txtwrd.Text = dd.Tables(0).Rows(0)("word").ToString

                    txthindi.Text = dd.Tables(0).Rows(0)("hindi").ToString

                    txtgen.Text = dd.Tables(0).Rows(0)("gender").ToString

                    txtmean.Text = dd.Tables(0).Rows(0)("meaning").ToString

                    txtcom.Text = dd.Tables(0).Rows(0)("comment").ToString

                Else

                    ' Boxes are cleared, so no previous result stays shown.
                    txthindi.Text = ""
                    txtgen.Text = ""
                    txtmean.Text = ""
                    txtcom.Text = ""
                    MsgBox("No such Word exist", MsgBoxStyle.Exclamation, "Dictionary Module")

                    Exit Sub

                End If


            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Dictionary Module")
        End Try
    End Sub

End Class
