''' <summary>
''' The audio/video basket: the desk's media files for a date range, with upload, status change
''' and play.
''' </summary>
Public Class frmaudiovideo

    Private Sub frmaudiovideo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both ends default to today, so the form opens on today's media for the user's desk.
        dtpfrom.Value = Date.Today
        dtpto.Value = Date.Today
        ShowMedia()
    End Sub

    Private Sub ShowMedia()
        Try
            ' Rows run from the start of the "from" day up to, but not including, midnight after
            ' the "to" day. With both set to today, the whole of today is covered.
            Dim ds As DataSet = conn.getqueryresult("select filename,filetype,format,filesize,fileduration,caption,status,source,photographer,mediadate,filepath from mediainfo " &
                "where deskcode=@p0 and mediadate>=@p1 and mediadate<@p2 order by mediadate desc", userdeskcode, dtpfrom.Value.Date, dtpto.Value.Date.AddDays(1))
            dgvmedia.DataSource = ds.Tables(0)
        Catch ex As Exception
            MsgBox("frmaudiovideo " & ex.Message)
            getfunction.createLogFile("frmaudiovideo :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty string, after a message, when no row is selected. Callers treat "" as a
    ''' signal to stop.
    ''' </summary>
    Private Function SelectedPath() As String
        If dgvmedia.CurrentRow Is Nothing Then
            MsgBox("Please select a media file", MsgBoxStyle.Information, "Galvevo")
            Return ""
        End If
        Return dgvmedia.CurrentRow.Cells("filepath").Value.ToString
    End Function

    Private Sub btnshow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnshow.Click
        ShowMedia()
    End Sub

    Private Sub btnupload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupload.Click
        ' Hooks Reshow to the upload form's Disposed event so the list refreshes once that form
        ' closes.
        AddHandler frmuploadmedia.Disposed, AddressOf Reshow
        frmuploadmedia.Show()
    End Sub

    Private Sub btnstatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnstatus.Click
        Dim p As String = SelectedPath()
        If p = "" Then Exit Sub
        ' Stores the chosen path in the shared mediafilepath before the status form opens, so that
        ' form can read it.
        mediafilepath = p
        AddHandler frmchangemediastatus.Disposed, AddressOf Reshow
        frmchangemediastatus.Show()
    End Sub

    ' A file saved or a status changed in the form opened from here shows when that form goes.
    Private Sub Reshow(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This form may already be gone when the other one closes, so the grid is refilled only
        ' while it still exists.
        If Not IsDisposed Then ShowMedia()
    End Sub

    Private Sub btnplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnplay.Click
        Dim p As String = SelectedPath()
        If p = "" Then Exit Sub
        Try
            ' The stored path first gets the server name added, then is mapped through
            ' changepath.pathchnage before the player loads it.
            player.URL = changepath.pathchnage(changepath.Add_ServerName(p))
            player.Ctlcontrols.play()
        Catch ex As Exception
            MsgBox("frmaudiovideo " & ex.Message)
            getfunction.createLogFile("frmaudiovideo :" & ex.Message)
        End Try
    End Sub
End Class
