' Runs MySQL statements against a connection string supplied on each call. getresult fills and
' returns a DataSet, while sqlexecute runs a statement that returns no rows and reports the
' outcome as a Boolean. Each call opens its own connection and closes and disposes it in Finally.
' err1 is cleared at the start of every call and holds the last error text.
Imports System.Data.SqlClient
Imports MySql.Data
Public Class queryclass
        Public err1 As String
        Function getresult(ByVal query As String, ByVal ConString As String) As DataSet
            Dim ds As New DataSet
            Dim con As New MySql.Data.MySqlClient.MySqlConnection(ConString)
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim dbda As New MySql.Data.MySqlClient.MySqlDataAdapter()
            Try
                err1 = ""
                con.Open()
                cmd = New MySql.Data.MySqlClient.MySqlCommand
                cmd.CommandType = CommandType.Text
                cmd.Connection = con
                ' Removes every semicolon, including any inside string literals; for example,
                ' "select 1;" becomes "select 1".
                cmd.CommandText = query.Replace(";", "")
                dbda.SelectCommand = cmd
                dbda.Fill(ds)
            Catch ex As Exception
                err1 = Err.Description
                MsgBox(err1)
            Finally
                con.Close()
                con.Dispose()
            End Try

            ' Returns an empty or partly filled DataSet on failure, never Nothing.
            Return ds
        End Function

        Function sqlexecute(ByVal query As String, ByVal ConString As String) As Boolean
            Dim ds As New DataSet
            Dim con As New MySql.Data.MySqlClient.MySqlConnection(ConString)
            Try
                err1 = ""
                con.Open()
                Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
                ' Doubles each backslash and turns each curly quote into two straight quotes; for
                ' example, O’Brien becomes O''Brien.
                cmd.CommandText = Replace(query, "\", "\\").Replace("‘", "''").Replace("’", "''")
                cmd.Connection = con
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()
                Return True
            Catch ex As Exception
                ' Unlike getresult, shows no message; the function falls through and returns
                ' False.
                err1 = Err.Description
            Finally
                con.Close()
                con.Dispose()
            End Try
        End Function
End Class
