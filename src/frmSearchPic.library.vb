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

    ''' <summary>
    ''' A thumbnail's ImageLocation is the library share path (\\LibraryServer\...), which the click,
    ''' update and delete key on. When the box cannot open that path (on Linux), the file is opened
    ''' through changepath.pathchnage, which maps the share to the local server folder.
    ''' </summary>
    Private Sub LibraryThumb_LoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles AxImagN.LoadCompleted, AxImagN1.LoadCompleted, AxImagN2.LoadCompleted, AxImagN3.LoadCompleted, AxImagN4.LoadCompleted, AxImagN5.LoadCompleted, AxImagN6.LoadCompleted, AxImagN7.LoadCompleted, AxImagN8.LoadCompleted, AxImagN9.LoadCompleted, AxImagN10.LoadCompleted, AxImagN11.LoadCompleted, AxImagN12.LoadCompleted, AxImagN13.LoadCompleted, AxImagN14.LoadCompleted, AxImagN15.LoadCompleted, AxImagN16.LoadCompleted, AxImagN17.LoadCompleted, AxImagN18.LoadCompleted, AxImagN19.LoadCompleted, AxImagN20.LoadCompleted
        Dim box As PictureBox = sender
        If e.Error IsNot Nothing AndAlso System.IO.File.Exists(changepath.pathchnage(box.ImageLocation)) Then
            box.Image = Image.FromFile(changepath.pathchnage(box.ImageLocation))
        End If
    End Sub

End Class
