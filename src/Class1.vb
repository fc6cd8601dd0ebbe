Imports MySql.Data.MySqlClient

' Data layer behind Module1.conn, on MySql.Data with the "constring" setting (the one frmtvad
' hands to queryclass). Every statement goes through convertquery.changequery first.
Public Class Class1
    Public err1 As String

    Private Shared Function ConnectionString() As String
        Return System.Configuration.ConfigurationManager.AppSettings("constring")
    End Function

    ' The photo library runs on the same server; its database is the "librarydb" setting.
    Private Shared Function LibraryConnectionString() As String
        Dim b As New MySqlConnectionStringBuilder(ConnectionString())
        b.Server = System.Configuration.ConfigurationManager.AppSettings("LibraryServerIP")
        b.Database = System.Configuration.ConfigurationManager.AppSettings("librarydb")
        Return b.ConnectionString
    End Function

    ' Result of a statement; always holds at least one table (empty on error).
    Private Function Fill(ByVal query As String, ByVal constr As String, ByVal values() As Object) As DataSet
        Dim ds As New DataSet
        Dim con As New MySqlConnection(constr)
        Try
            err1 = ""
            con.Open()
            Dim cmd As New MySqlCommand(convertquery.changequery(query), con)
            If values IsNot Nothing Then
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                ' Sent apart from the text (the server's NO_BACKSLASH_ESCAPES mode does not suit
                ' the client's escaping of inline values).
                cmd.Prepare()
            End If
            Dim da As New MySqlDataAdapter(cmd)
            da.Fill(ds)
        Catch ex As Exception
            err1 = ex.Message
            createLogFile("Class1 :" & ex.Message & " :: " & query)
        Finally
            con.Close()
            con.Dispose()
        End Try
        If ds.Tables.Count = 0 Then ds.Tables.Add()
        Return ds
    End Function

    Public Function getqueryresult(ByVal query As String) As DataSet
        Return Fill(query, ConnectionString(), Nothing)
    End Function

    ' New SQL passes its values as @p0, @p1, ... in order.
    Public Function getqueryresult(ByVal query As String, ByVal ParamArray values() As Object) As DataSet
        Return Fill(query, ConnectionString(), values)
    End Function

    ' Runs a statement; the callers that take a result get Nothing.
    Public Function executenonquery1(ByVal query As String) As DataSet
        Fill(query, ConnectionString(), Nothing)
        Return Nothing
    End Function

    Public Function executenonquery2(ByVal query As String) As DataSet
        Fill(query, ConnectionString(), Nothing)
        Return Nothing
    End Function

    Public Function getqueryresult_lib(ByVal query As String) As DataSet
        Return Fill(query, LibraryConnectionString(), Nothing)
    End Function

    ' Library search from the fields of frmSearchPic (photos are Asset_Type_Unique_ID '2');
    ' column 4 of the result is the asset path under \\LibraryServer\. Empty fields do not narrow
    ' the search; or_logic joins the caption words, licence "exact" keeps the caption whole;
    ' photodate and to_date (yyyy/MM/dd) keep to the photos of those days.
    Public Function fillGridserch(ByVal version As String, ByVal software As String, ByVal keywords As String, ByVal pub_license As String, ByVal agency As String, ByVal photodate As String, ByVal to_date As String, ByVal caption As String, ByVal or_logic As String, ByVal previous_cap As String, ByVal regionname As String, ByVal contact1 As String, ByVal contact2 As String, ByVal copyright As String, ByVal credit As String, ByVal source As String, ByVal place As String, ByVal eventname As String, ByVal rgnCopy As String, ByVal licence As String, ByVal personality As String, ByVal mood As String, ByVal photographer As String, ByVal desk As String, ByVal category As String, ByVal sub_category As String) As DataSet
        Dim sql As String = "select Asset_filename, Asset_Headline, Asset_category_name, Asset_place, Asset_Physical_Location_Path from tbl_asset_general_details where Asset_Type_Unique_ID = '2'"
        Dim values As New List(Of Object)
        Dim fields() As String = {"Asset_Keywords", "Asset_place", "Asset_Event", "Asset_category_name"}
        Dim given() As String = {keywords, place, eventname, category}
        For i As Integer = 0 To fields.Length - 1
            If given(i) <> "" Then
                sql &= " and " & fields(i) & " like @p" & values.Count
                values.Add("%" & given(i) & "%")
            End If
        Next
        If photodate <> "" Then
            sql &= " and date(Asset_Photodate) >= @p" & values.Count
            values.Add(photodate)
        End If
        If to_date <> "" Then
            sql &= " and date(Asset_Photodate) <= @p" & values.Count
            values.Add(to_date)
        End If
        If caption <> "" Then
            Dim words() As String = If(licence = "exact", New String() {caption}, caption.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
            Dim joined As New List(Of String)
            For Each w As String In words
                joined.Add("(Asset_Headline like @p" & values.Count & " or Asset_Keywords like @p" & values.Count & ")")
                values.Add("%" & w & "%")
            Next
            sql &= " and (" & String.Join(If(LCase(or_logic) = "or", " or ", " and "), joined) & ")"
        End If
        Return Fill(sql, LibraryConnectionString(), values.ToArray())
    End Function

End Class
