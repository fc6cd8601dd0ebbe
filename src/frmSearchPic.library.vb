Imports MySql.Data.MySqlClient

Partial Public Class frmSearchPic

    ''' <summary>
    ''' The library connection and command that "Update" (cmdupdate) and "Delete" (cmdDelete) open,
    ''' run and close: the photo library database on the library server (settings LibraryServerIP
    ''' and librarydb).
    ''' </summary>
    Private Sub frmsearchpic_LibraryConnection(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim b As New MySqlConnectionStringBuilder(System.Configuration.ConfigurationManager.AppSettings("constring"))
        b.Server = System.Configuration.ConfigurationManager.AppSettings("LibraryServerIP")
        b.Database = System.Configuration.ConfigurationManager.AppSettings("librarydb")
        orclconn_lib = New MySqlConnection(b.ConnectionString)
        orclcomm_lib = New MySqlCommand()
    End Sub

End Class
