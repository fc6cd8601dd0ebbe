''' <summary>
''' Lists the files of one folder and shows the chosen one as text, which can then be saved under a
''' new name, printed, previewed or copied into an editor's story box. The field fpath holds the
''' folder being listed. The load handler sets it from either the dated backup tree or the user's
''' local saved-files folder, depending on bal1, and the date picker can later point it at another
''' day's backup folder. Selecting a list entry reads its file from fpath. Printing moves through
''' the text page by page, keeping its place in printoffset between PrintPage calls.
''' </summary>
Public Class BackUp
    ''' <summary>
    ''' Backup root under the application's startup folder; beneath it are folders named by date in
    ''' ddMMyy form, each holding one folder per Empcode.
    ''' </summary>
    Dim backuppath As String = Application.StartupPath & filepathspretor & "stybackup"
    Dim folderdate As String
    Dim fpath As String
    ''' <summary>
    ''' Index into RTBbackup.Text where the next printed page starts; it survives between PrintPage
    ''' events and goes back to 0 when a job ends or fails.
    ''' </summary>
    Dim printoffset As Integer

    Private Sub BackUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Not col Is Nothing Then
                Me.BackgroundImage = col
            End If
            ' Before 4 a.m. yesterday's folder is used, so a load at 02:30 lists the previous
            ' day's backups rather than an almost empty current one.
            If Now.Hour < 4 Then
                folderdate = Today.AddDays(-1).ToString("ddMMyy")
            Else
                folderdate = Today.ToString("ddMMyy")
            End If

            ' Backup mode is the only one organised by date, so the date picker and the save
            ' button are shown only here.
            If bal1 = True Then
                fpath = backuppath & filepathspretor & folderdate & filepathspretor & Empcode
                Me.Text = "Backup"
                savetoolbackup.Visible = True
                DTPbackup.Visible = True
            ElseIf bal1 = False Then
                Me.Text = "Local saved files"
                ' In local mode the folder comes from userfolder passed through both changepath
                ' helpers, followed by Empcode; no date is involved.
                fpath = changepath.pathchnage(changepath.Add_ServerName(userfolder) & filepathspretor & Empcode)

                savetoolbackup.Visible = False
                DTPbackup.Visible = False

            End If

            ' A missing folder closes the form once loading has finished. Exit Sub stops the
            ' listing from running.
            If Not System.IO.Directory.Exists(fpath) Then
                MsgBox(" Sorry,there are no files available", MsgBoxStyle.Information, "Galvevo")
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                Exit Sub
            Else
                listbackup.Items.Clear()
                Dim dirinfo As New System.IO.DirectoryInfo(fpath)
                Dim flinfo() As System.IO.FileInfo
                ' Only top-level file names are listed; the selection handler rebuilds each full
                ' path by joining the name to fpath, so fpath must still be the folder that filled
                ' the list.
                flinfo = dirinfo.GetFiles("*.*", IO.SearchOption.TopDirectoryOnly)
                If flinfo.Length > 0 Then
                    For i As Integer = 0 To flinfo.Length - 1
                        listbackup.Items.Add(flinfo(i).Name)
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox("BackUp_Load :" + ex.Message)
            getfunction.createLogFile("BackUp_Load :" + ex.Message)
        End Try
    End Sub

    Private Sub listbackup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listbackup.SelectedIndexChanged
        Try
            ' After Items.Clear there may be no selection; the path then ends at the separator,
            ' File.Exists is false and the box is simply emptied.
            Dim filepath As String = fpath & filepathspretor & listbackup.SelectedItem

            If IO.File.Exists(filepath) Then
                ' The whole file is read as UTF-8, and the regional font is set again after every
                ' load.
                Dim sr As New IO.StreamReader(filepath, System.Text.Encoding.UTF8)
                RTBbackup.Text = sr.ReadToEnd()
                sr.Close()
                RTBbackup.Font = New Font(regionalfont, regionalfontsize, FontStyle.Regular)

            Else
                RTBbackup.Text = ""

            End If
        Catch ex As Exception
            MsgBox("BackUp_listbackup_SelectedIndexChanged :" + ex.Message)
            getfunction.createLogFile("BackUp_listbackup_SelectedIndexChanged :" + ex.Message)
        End Try
    End Sub


    Private Sub DTPbackup_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTPbackup.ValueChanged
        Try

            ' Slashes are stripped from the picker's display, so a dd/MM/yy display turns into a
            ' ddMMyy folder name; any other display format will not match the folders.
            folderdate = DTPbackup.Text
            folderdate = Trim(folderdate.Replace("/", ""))

            ' fpath changes only after the folder checks. Empcode is added only once the date folder
            ' is known to exist.
            Dim datepath As String = backuppath & filepathspretor & folderdate

            If Not System.IO.Directory.Exists(datepath) Then
                MsgBox(" Sorry,there are no backup available", MsgBoxStyle.Information, "Galvevo")
                ' On this early exit fpath and the list keep their earlier values, so selections
                ' still read from the previous folder.
                Exit Sub
            Else

                datepath = datepath & filepathspretor & Empcode
                If Not System.IO.Directory.Exists(datepath) Then
                    MsgBox(" Sorry,there are no backup available", MsgBoxStyle.Information, "Galvevo")
                    Exit Sub
                End If
                fpath = datepath
                listbackup.Items.Clear()

                Dim dirinfo As New System.IO.DirectoryInfo(fpath)
                Dim flinfo() As System.IO.FileInfo
                flinfo = dirinfo.GetFiles("*.*", IO.SearchOption.TopDirectoryOnly)
                If flinfo.Length > 0 Then

                    For i As Integer = 0 To flinfo.Length - 1
                        listbackup.Items.Add(flinfo(i).Name)
                    Next
                End If

            End If

        Catch ex As Exception
            MsgBox("BackUp_DTPbackup_ValueChanged :" + ex.Message)
            getfunction.createLogFile("BackUp_DTPbackup_ValueChanged :" + ex.Message)
        End Try
    End Sub

    Private Sub savetoolbackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savetoolbackup.Click
        Dim sfd As New SaveFileDialog()
        Try
            Dim r As DialogResult = sfd.ShowDialog()
            If r = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Dim filepath As String = sfd.FileName
            ' The name chosen in the dialog gets ".rtf" added unless it already ends with it, and
            ' the box's plain text is what gets written, as in the editors' backups.
            If Not filepath.EndsWith(".rtf", StringComparison.OrdinalIgnoreCase) Then filepath = filepath & ".rtf"
            ' This StreamWriter overwrites any existing file of that name and writes UTF-8.
            Dim sw As New IO.StreamWriter(filepath)
            sw.Write(RTBbackup.Text)
            sw.Close()
        Catch ex As Exception
            MsgBox("BackUp_savetoolbackup_Click :" + ex.Message)
            getfunction.createLogFile("BackUp_savetoolbackup_Click :" + ex.Message)
        End Try

    End Sub

    Private Sub printtoolbackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printtoolbackup.Click
        Try
            Dim printcontrol As New PrintDialog
            ' A new document is built on every print, so each job starts with its own PrintPage
            ' handler.
            printcontrol.Document = PreparePrintDocument()
            If printcontrol.ShowDialog() = Windows.Forms.DialogResult.OK Then
                printcontrol.Document.Print()
            End If
        Catch ex As Exception
            MsgBox("BackUp_printtoolbackup_Click :" + ex.Message)
            getfunction.createLogFile("BackUp_printtoolbackup_Click :" + ex.Message)
        End Try
    End Sub
    Private Function PreparePrintDocument() As Printing.PrintDocument
        Try
            Dim doc As New Printing.PrintDocument
            AddHandler doc.PrintPage, AddressOf Print_PrintPage
            ' If an exception is caught, the function falls through and returns Nothing.
            Return doc
        Catch ex As Exception
            MsgBox("BackUp_PreparePrintDocument :" + ex.Message)
            getfunction.createLogFile("BackUp_PreparePrintDocument :" + ex.Message)
        End Try
    End Function
    Private Sub Print_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Try
            ' Each page takes the rest of the text from printoffset on, so every call continues
            ' where the previous page stopped.
            Dim myString As String = RTBbackup.Text.Substring(printoffset)
            Dim charsfitted As Integer
            Dim linesfilled As Integer
            Dim area As New RectangleF(50, 50, e.PageBounds.Width - 100, e.PageBounds.Height - 100)

            ' Each page draws from 50,50 as much of the story as fits, and further pages follow
            ' until all of it has been drawn.
            Using fmt As New StringFormat(StringFormatFlags.LineLimit)
                ' LineLimit keeps partly visible lines off the page, so charsfitted counts only
                ' whole lines that were actually drawn.
                e.Graphics.MeasureString(myString, RTBbackup.Font, area.Size, fmt, charsfitted, linesfilled)
                e.Graphics.DrawString(myString, RTBbackup.Font, Brushes.Black, area, fmt)
            End Using
            printoffset += charsfitted
            ' With 5000 characters and pages holding 1800, 1800 and 1400, printoffset goes 1800,
            ' 3600, 5000, and the third page ends the job. The charsfitted > 0 check stops endless
            ' pages if nothing fits.
            e.HasMorePages = charsfitted > 0 AndAlso printoffset < RTBbackup.Text.Length
            ' Preview and print share this field, so without the reset a print after a preview
            ' would start at the end of the text.
            If Not e.HasMorePages Then printoffset = 0
        Catch ex As Exception
            printoffset = 0
            MsgBox("BackUp_Print_PrintPage :" + ex.Message)
            getfunction.createLogFile("BackUp_Print_PrintPage :" + ex.Message)
        End Try
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Try
            Me.Close()
        Catch ex As Exception
            MsgBox("BackUp_btnclose_Click :" + ex.Message)
            getfunction.createLogFile("BackUp_btnclose_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub btncopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncopy.Click
        Try
            If RTBbackup.TextLength > 0 Then
                stybackup = RTBbackup.Text
                ' If the opener put an editortv in Tag, that editor gets the text; otherwise edit
                ' receives it. An empty box does nothing and the form stays open.
                If TypeOf Tag Is editortv Then DirectCast(Tag, editortv).txtstory.Text = stybackup Else edit.txtstory.Text = stybackup
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox("BackUp_btncopy_Click :" + ex.Message)
            getfunction.createLogFile("BackUp_btncopy_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles preview.Click
        ' The dialog is created outside the Try so that the Finally block can always dispose of
        ' it, even if preparing or showing the preview fails.
        Dim previewdia As New PrintPreviewDialog()
        Try
            previewdia.Document = PreparePrintDocument()
            previewdia.WindowState = FormWindowState.Maximized
            previewdia.ShowDialog()
        Catch ex As Exception
            MsgBox("BackUp_preview_Click :" + ex.Message)
            getfunction.createLogFile("BackUp_preview_Click :" + ex.Message)
        Finally
            previewdia.Dispose()
        End Try

    End Sub
End Class
