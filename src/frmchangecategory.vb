''' <summary>
''' Lets the user pick a category and subcategory for one or more stories and saves the choice to
''' the StoryCategories and StorySubCategories tables. On load, the form looks up the current
''' category of the story in txthedden, lists every category and preselects that one. Selecting a
''' category refills Listsubcategory with that category's subcategories and preselects the story's
''' current subcategory. btnok_Click turns the two selected descriptions into codes, then walks the
''' comma-separated story codes and versions in the hidden text boxes in step, updating or inserting
''' rows and logging each change. txthedden is shared state: the load and selection handlers read
''' it, and btnok_Click overwrites it with each story code in turn.
''' </summary>
Public Class frmchangecategory

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; unless db_name is
    ''' "sql", backslashes are doubled too, so a\b's becomes a\\b''s there and a\b''s for "sql".
    ''' </summary>
    Private Function EscapeSql(ByVal value As String) As String
        If db_name <> "sql" Then
            value = Replace(value, "\", "\\")
        End If
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Finds the category of the story's highest version through nested subqueries, falls back to
    ''' General, then fills Listcategory with all categories sorted by description.
    ''' </summary>
    Private Sub frmchangecategory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Category As String = ""
        Dim ds As New DataSet
        Dim ds1 As DataSet
        Dim i As Integer
        Dim query As String = ""
        query = "select description from category where categorycode= (Select category from storycategories where storycode='" & EscapeSql(txthedden.Text) & "' and version=(select max(version) from storycategories where storycode='" & EscapeSql(txthedden.Text) & "'))"

        ds = conn.getqueryresult(query)

        If ds.Tables(0).Rows.Count > 0 Then
            Category = ds.Tables(0).Rows(0).Item(0).ToString
        End If
        ds.Clear()
        ds.Dispose()

        ' A missing or blank category becomes General, which is preselected only if a category
        ' with exactly that description exists.
        If Trim(Category) = "" Then
            Category = "General"
        End If

        query = ""
        ds1 = New DataSet
        query = "select description from category order by description"
        ds1 = conn.getqueryresult(query)

        For i = 0 To ds1.Tables(0).Rows.Count - 1
            Listcategory.Items.Add(ds1.Tables(0).Rows(i).Item(0).ToString)
            ' Setting SelectedIndex raises SelectedIndexChanged, so the subcategory list is filled
            ' as soon as the matching category is added.
            If Category = ds1.Tables(0).Rows(i).Item(0).ToString Then
                Listcategory.SelectedIndex = Listcategory.Items.Count - 1
            End If
        Next
        ds1.Dispose()
        ds1 = Nothing

    End Sub

    ''' <summary>
    ''' Runs on every category change, including the preselection made during Load.
    ''' </summary>
    Private Sub Listcategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Listcategory.SelectedIndexChanged
        Try


            Dim ds, Dsub As DataSet
            Dim i As Integer
            Dim query As String
            Dim SubCategorySelected As String = ""
            ds = New DataSet
            query = ""


            SubCategorySelected = ""
            ' The branches differ only in row limiting: TOP 1 when db_name is "sql", LIMIT 1
            ' inside the subquery otherwise; both read the subcategory of the story's highest
            ' version.
            If db_name = "sql" Then
                query = "select top 1 description from subcategory where subcategorycode=(select subcategory from storysubcategories where storycode='" & EscapeSql(txthedden.Text) & "' and version=(select max(s.version) from storysubcategories s where s.storycode='" & EscapeSql(txthedden.Text) & "'))"
            Else
                query = "select description from subcategory where subcategorycode=(select subcategory from storysubcategories where storycode='" & EscapeSql(txthedden.Text) & "' and version=(select max(s.version) from storysubcategories s where s.storycode='" & EscapeSql(txthedden.Text) & "') limit 1)"
            End If

            ds = conn.getqueryresult(query)
            If ds.Tables(0).Rows.Count > 0 Then
                SubCategorySelected = ds.Tables(0).Rows(0).Item(0).ToString
            End If
            ds.Clear()
            ds.Dispose()
            ' As with the category, a missing or blank subcategory falls back to General.
            If Trim(SubCategorySelected) = "" Then
                SubCategorySelected = "General"
            End If
            query = ""

            ' Subcategories are found through the description shown in Listcategory, not through a
            ' stored code.
            query = "select description from subcategory where categorycode=(select categorycode from category where Description='" & EscapeSql(Listcategory.Text) & "')"

            Dsub = conn.getqueryresult(query)
            Listsubcategory.Items.Clear()

            If Dsub.Tables(0).Rows.Count > 0 Then

                For i = 0 To Dsub.Tables(0).Rows.Count - 1
                    Listsubcategory.Items.Add(Dsub.Tables(0).Rows(i).Item(0).ToString)
                    ' Index i matches the item just added because the list was cleared above, so
                    ' the loop counter and list positions stay aligned.
                    If SubCategorySelected = Listsubcategory.Items(i).ToString Then
                        Listsubcategory.SelectedIndex = i
                    End If
                Next
                Dsub = Nothing
            End If
        Catch ex As Exception
            ' Any failure is shown to the user and also written to the log file.
            MsgBox("Listcategory_SelectedIndexChanged_1_submit" & ex.Message)
            getfunction.createLogFile("Submit_Listcategory_SelectedIndexChanged_1 :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both this button and PictureBox1 close the form without saving anything.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Me.Close()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' A category is required; without one, no story is touched.
        If Listcategory.SelectedItem = "" Then
            MsgBox("Please select the category", MsgBoxStyle.Information, "NewswrWrap")
            Exit Sub
        End If

        ' Codes and versions are paired by position: with "A,B" and "3,5", story B is inserted
        ' with version 5.
        Dim Chk() As String = txthidden_storycodes.Text.Split(","c)
        Dim verchk() As String = txthiddenver.Text.Split(","c)
        Categoryc = ""
        If Not Listcategory.SelectedItem = "" Then
            ' Converts the chosen description to its code; if no row matches, Categoryc stays
            ' empty.
            Dim q As String = "Select categorycode from category where description='" & EscapeSql(Listcategory.Text) & "'"
            Dim ds As DataSet = conn.getqueryresult(q)

            If ds.Tables(0).Rows.Count > 0 Then
                Categoryc = ds.Tables(0).Rows(0).Item("categorycode").ToString
            End If

        End If

        SubCategoryc = ""
        ' The subcategory is optional; when none is selected, the subcategory tables are left
        ' alone further down.
        If Not Listsubcategory.SelectedItem = "" Then
            Dim q As String = "Select subcategorycode from subcategory where description='" & EscapeSql(Listsubcategory.Text) & "'"
            Dim ds1 As DataSet = conn.getqueryresult(q)

            If ds1.Tables(0).Rows.Count > 0 Then
                SubCategoryc = ds1.Tables(0).Rows(0).Item("subcategorycode").ToString
            End If

        End If

        For i As Integer = 0 To Chk.Length - 1
            txthedden.Text = Chk(i)

            Dim ver As String = verchk(i)
            Dim q As String
            'Category
            Dim dsx As New DataSet
            Dim query2 As String = ""

            query2 = "select * from StoryCategories where storycode='" & EscapeSql(txthedden.Text) & "'"
            dsx = conn.getqueryresult(query2)

            ' A story that already has rows gets only its highest-version row updated; a story
            ' with none gets a new row using the version from the hidden list.
            If dsx.Tables(0).Rows.Count > 0 Then
                q = "update StoryCategories set Category='" & EscapeSql(Categoryc) & "' where storycode='" & EscapeSql(txthedden.Text) & "' and version=(select max(s.version) from StoryCategories s where s.storycode='" & EscapeSql(txthedden.Text) & "') "
                conn.executenonquery1(q)
            Else
                q = "Insert Into StoryCategories(StoryCode,Version,Category)values('" & EscapeSql(txthedden.Text) & "','" & EscapeSql(ver) & "','" & EscapeSql(Categoryc) & "')"
                conn.executenonquery1(q)
            End If
            dsx.Dispose()

            'subcategory
            dsx = New DataSet
            ' The same update-or-insert rule applies to subcategories, but only when one is
            ' selected.
            If Not Listsubcategory.SelectedItem = "" Then
                query2 = "select * from StorySubCategories where storycode='" & EscapeSql(txthedden.Text) & "'"
                dsx = conn.getqueryresult(query2)

                If dsx.Tables(0).Rows.Count > 0 Then
                    q = "update StorySubCategories set SubCategory='" & EscapeSql(SubCategoryc) & "' where storycode='" & EscapeSql(txthedden.Text) & "' and version=(select max(s.version) from StorySubCategories s where s.storycode='" & EscapeSql(txthedden.Text) & "') "
                    conn.executenonquery1(q)
                Else
                    q = "Insert Into StorySubCategories(StoryCode,Version,SubCategory)values('" & EscapeSql(txthedden.Text) & "','" & EscapeSql(ver) & "','" & EscapeSql(SubCategoryc) & "')"
                    conn.executenonquery1(q)
                End If
                dsx.Dispose()

            End If
            ' One log line per story records the employee name and the time of the change.
            Dim s As String = "-> " & EmployeeName & " Change category at " & Date.Now.ToLongTimeString & vbNewLine
            getfunction.Storylog(txthedden.Text, s)
        Next

        Me.Close()
        ' After closing, the comgo_Click handler on Deskinchargeform is called directly, receiving
        ' this click's sender and arguments.
        Deskinchargeform.comgo_Click(sender, e)
    End Sub

End Class
