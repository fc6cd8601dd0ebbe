' Shows search results as pages of 21 thumbnails and handles the paging, clear, refresh and delete
' actions of the picture search form. Paging reads the page number from txtpage and maps each
' image and label slot to an entry of filenamearr and ObjectName. The first, previous, next and
' last buttons are set from how many entries remain. Thumbnails are found under thumb_path_lib by
' the last folder and file name of each stored path. Deleting works on strfilename, which cmdclear
' empties, and then reruns the search.
Imports System.IO

Partial Public Class frmSearchPic
    Inherits System.Windows.Forms.Form

#Region "display images"
    Private Sub Display_Page()
        Dim picsplitarr As Object
        Dim i As Integer
        Try
            pageno = txtpage.Text 'populating current pageno

            ' Next and last are enabled here on every page; the loop below turns them off once it
            ' runs out of entries.
            If pageno = 1 Then
                cmdmovefirst.Enabled = False
                cmdmoveprev.Enabled = False
                cmdmovenext.Enabled = True
                cmdmovelast.Enabled = True
            Else
                cmdmovefirst.Enabled = True
                cmdmoveprev.Enabled = True
                cmdmovenext.Enabled = True
                cmdmovelast.Enabled = True
            End If

            ' A page holds 21 thumbnails: slot i shows entry i + (pageno - 1) * 21, so page 3,
            ' slot 0 shows entry 42.
            For i = 0 To 20
                ' Only entries up to UBound(filenamearr) - 1 are shown. With UBound 50, page 3
                ' fills slots 0 to 7 (entries 42 to 49), then stops at slot 8.
                If UBound(filenamearr) - 1 < i + (pageno - 1) * 21 Then
                    cmdmovelast.Enabled = False
                    cmdmovenext.Enabled = False
                    cmdmoveprev.Enabled = True
                    cmdmovefirst.Enabled = True
                    Exit For
                End If
                ' Only the last two path parts are used, so "x\folder\pic.tif" is looked up as
                ' folder\pic.tif under thumb_path_lib.
                picsplitarr = Split(filenamearr(i + (pageno - 1) * 21), "\")

                ' If the thumbnail file is missing, the slot is left as it was, so it can still
                ' show the previous page's picture and label.
                If File.Exists(thumb_path_lib & "\" & picsplitarr(UBound(picsplitarr) - 1) & "\" & picsplitarr(UBound(picsplitarr))) Then
                    ' checkpicture gets the lower-cased name with "tif" changed to "jpg". A True
                    ' result labels the slot "Archive" instead of using the ObjectName entry.
                    picresult = checkpicture(picsplitarr(UBound(picsplitarr) - 1) & "\" & Replace(LCase(picsplitarr(UBound(picsplitarr))), "tif", "jpg"))
                    If picresult Then
                        lblfilename(i).Text = "Archive"
                    Else
                        lblfilename(i).Text = ObjectName(i + (pageno - 1) * 21)
                    End If
                    img(i).ImageLocation = thumb_path_lib & "\" & picsplitarr(UBound(picsplitarr) - 1) & "\" & picsplitarr(UBound(picsplitarr))
                End If
            Next

            ' After a full page the loop leaves i at 21, so nothing is cleared.
            If i - 1 < 20 Then
                ' The loop adds one before clearing, so stepping back first clears every slot from
                ' the first unfilled one through slot 20.
                i = i - 1
                While i < 20
                    i = i + 1
                    lblfilename(i).Text = ""
                    img(i).ImageLocation = ""
                End While
            End If


        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try
    End Sub

#End Region

#Region "combo page"

    Private Sub cmbpage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Changes are ignored until mybooll is True.
        If mybooll = False Then Exit Sub
        Dim i As Object
        Cursor.Current = Cursors.WaitCursor
        Try
            pageno = txtpage.Text
            txtpage.Text = pageno
            ' Next and last are turned off once pageno reaches No_Of_Pages, even before the loop
            ' finds the list exhausted.
            If No_Of_Pages <= pageno Then
                cmdmovelast.Enabled = False
                cmdmovenext.Enabled = False
                cmdmoveprev.Enabled = True
                cmdmovefirst.Enabled = True
            Else
                cmdmovefirst.Enabled = True
                cmdmovelast.Enabled = True
                cmdmovenext.Enabled = True
                cmdmoveprev.Enabled = True
            End If

            Dim picsplitarr As Object
            For i = 0 To 20
                recordno = i + (pageno - 1) * 21
                ' This bound lets the entry at UBound(filenamearr) be shown, unlike Display_Page.
                ' With UBound 50, page 3 shows entry 50 in slot 8.
                If recordno < UBound(filenamearr) + 1 Then
                    picsplitarr = Split(filenamearr(i + (pageno - 1) * 21), "\")


                    If File.Exists(thumb_path_lib & "\" & picsplitarr(UBound(picsplitarr) - 1) & "\" & picsplitarr(UBound(picsplitarr))) Then
                        picresult = checkpicture(picsplitarr(UBound(picsplitarr) - 1) & "\" & Replace(LCase(picsplitarr(UBound(picsplitarr))), "tif", "jpg"))
                        If picresult Then
                            lblfilename(i).Text = "Archive"
                        Else
                            lblfilename(i).Text = ObjectName(i + (pageno - 1) * 21)
                        End If
                        img(i).ImageLocation = thumb_path_lib & "\" & picsplitarr(UBound(picsplitarr) - 1) & "\" & picsplitarr(UBound(picsplitarr))
                    End If
                Else
                    cmdmovelast.Enabled = False
                    cmdmovenext.Enabled = False
                    cmdmoveprev.Enabled = True
                    cmdmovefirst.Enabled = True
                    Exit For
                End If
            Next
            ' After Exit For, i is the first unfilled slot. After a full page, i is 21 and nothing
            ' is cleared.
            If i <= 20 Then
                For i = i To 20
                    lblfilename(i).Text = ""
                    img(i).ImageLocation = ""

                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmbpage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub

    Private Sub cmbpage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Key code 13 is Enter, so the page in txtpage is shown only when Enter is pressed.
        If e.KeyCode = 13 Then
            Cursor.Current = Cursors.WaitCursor
            Display_Page()
            Cursor.Current = Cursors.Default
        End If
    End Sub
#End Region


    Private Sub cmdrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor.Current = Cursors.WaitCursor
        ' fillarr runs before pageini, with the wait cursor shown for both.
        fillarr()
        pageini()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        cmbdesk.Text = ""
        txtpersonality.Text = ""
        txtplace.Text = ""
        txtsearchcap.Text = ""
        txtsearchfilename.Text = ""
        cmbcat.Text = ""
        cmbsubcat.Text = ""
        txtkeywords.Text = ""
        ' The date filters reset to the range from today to tomorrow.
        datefrom1.Value = Today
        cmbphotographer.Text = ""
        dateto1.Value = DateAdd(DateInterval.Day, 1, Today)
        ' Emptying strfilename means a later delete matches a filepath built from an empty name.
        strfilename = ""
        StrCaption = ""
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If MsgBox("Are you sure to delete this picture ?" & txtfilename.Text, MsgBoxStyle.YesNo) = vbYes Then
                ' The stored thumbnail path is mapped back to the library path by replacing
                ' "pictures\thumb" with "centerstories". Single quotes are doubled to keep the SQL
                ' literal intact.
                orclcomm_lib.CommandText = "delete from photolibrary where filepath='" & Replace(Replace(strfilename, "pictures\thumb", "centerstories"), "'", "''") & "'"
                orclcomm_lib.Connection = orclconn_lib
                If orclconn_lib.state = ConnectionState.Closed Then orclconn_lib.open()
                orclcomm_lib.executenonquery()
                MsgBox("Delete successfully")
                strfilename = ""
                ' The search reruns while the connection is still open. The connection is closed
                ' and the command disposed only after the search returns.
                cmdsearch_Click(sender, e)
                If orclconn_lib.state = ConnectionState.Open Then orclconn_lib.close()
                orclcomm_lib.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try
    End Sub

End Class
