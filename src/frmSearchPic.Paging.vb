' Pages a list of photo file paths through a fixed grid of 21 thumbnail slots, img and lblfilename
' at indexes 0 to 20, so each page holds 21 entries of filenamearr. fillarr queries the photo
' table and sizes filenamearr and ObjectName to match. pageini then works out the page count,
' fills the page list and shows page 1, and the four move buttons change pageno and reload the
' slots. The routines share pageno, No_Of_Pages, recordno and picresult, so pageini has to run
' after filenamearr is filled and before any move button is used. checkpicture looks a thumbnail
' path up in the library table, and its answer picks each slot's label.
Imports System.Data.OleDb
Imports System.Drawing.Imaging.Encoder
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.IO
Partial Public Class frmSearchPic
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the grid, sets No_Of_Pages and the page list from filenamearr, loads the first page
    ''' and sets the buttons for that page; pageno ends at 1.
    ''' </summary>
    Function pageini()
        Dim i
        Try
            ' Every slot is emptied first, so slots past the end of a short list stay blank.
            For i = 0 To 20
                lblfilename(i).Text = ""
                img(i).ImageLocation = ""
                ' A picture opened through pathchnage (LibraryThumb_LoadCompleted) is not cleared by ImageLocation.
                img(i).Image = Nothing
            Next
            If UBound(filenamearr) = 0 Then
                txtpage.Items.Clear()
                txtpageno.Text = "0"
            End If
            ' Every branch yields at least one page; for example, with UBound 30 the page count is
            ' Int(30 / 21) + 1 = 1 + 1 = 2, and with UBound 42 it is Int(2) + 1 = 3.
            If UBound(filenamearr) = 0 And filenamearr(0) <> "" Then
                No_Of_Pages = 1
            ElseIf Int(UBound(filenamearr)) Mod 21 = 0 Then
                No_Of_Pages = Int(UBound(filenamearr) / 21) + 1
            Else
                No_Of_Pages = Int(UBound(filenamearr) / 21) + 1
            End If
            txtpageno.Text = " Of  " & No_Of_Pages
            ' One list entry per page, numbered from 1, for choosing a page directly.
            For i = 1 To No_Of_Pages
                txtpage.Items.Add(i)
            Next
            If No_Of_Pages > 0 Then
                txtpage.Text = 1
            End If

            ' Index 21 or higher exists, so the list runs past the first page: only slots 0 to 20
            ' are loaded, and Next and Last start enabled.
            If UBound(filenamearr) > 20 Then
                For i = LBound(filenamearr) To UBound(filenamearr)
                    ' Stops at index 21, the first entry of page 2.
                    If i > 20 Then
                        Exit For
                    End If
                    Dim a, strfilename
                    ' The path keeps its case (file names are case-sensitive on Linux), as on the single-page branch below.
                    strfilename = Replace(filenamearr(i), "centerstories", "pictures\thumb")
                    img(i).ImageLocation = Replace(strfilename.ToString, ".tif", ".jpg")
                    lblfilename(i).Text = "Archive"
                    ' After the loop, recordno holds the last index shown, and cmdmoveprev and
                    ' cmdmovefirst use it as a countdown.
                    recordno = i
                Next
                cmdmovefirst.Enabled = False
                cmdmovelast.Enabled = True
                cmdmovenext.Enabled = True
                cmdmoveprev.Enabled = False
            Else
                ' Everything fits on one page, so all four move buttons end up disabled.
                For i = LBound(filenamearr) To UBound(filenamearr)

                    If i > 20 Then
                        Exit For
                    End If
                    Dim a
                    a = Replace(filenamearr(i), "centerstories", "pictures\thumb")

                    ' Loading stops at the first empty entry, which leaves the remaining slots
                    ' blank from the reset above.
                    If a = "" Then
                        Exit For
                    End If
                    img(i).ImageLocation = a
                    ' This replaces "tif" with "jpg" anywhere in the path, not just in the
                    ' extension, before the library lookup.
                    picresult = checkpicture(Replace(a, "tif", "jpg"))
                    If picresult Then ' checking for image is in db or not
                        lblfilename(i).Text = "Archive"
                    Else
                        lblfilename(i).Text = "Archive"
                    End If
                    recordno = i
                Next
                cmdmovefirst.Enabled = False
                cmdmovelast.Enabled = False
                cmdmovenext.Enabled = False
                cmdmoveprev.Enabled = False
            End If
            pageno = 1
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try
        ' This runs even after a caught error, so the page box shows whatever pageno held then.
        txtpage.Text = pageno
    End Function

    ''' <summary>
    ''' Moves forward one page and loads slots from index i + (pageno - 1) * 21; for example, slot 4
    ''' on page 3 is entry 46.
    ''' </summary>
    Private Sub cmdmovenext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdmovenext.Click
        mybooll = False
        picresult = False
        Cursor.Current = Cursors.WaitCursor
        Dim i
        Try
            pageno += 1
            txtpage.Text = pageno
            ' Reaching the last page turns off Next and Last, and First and Prev become available.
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

            For i = 0 To 20
                recordno = i + (pageno - 1) * 21
                ' Indexes up to and including UBound are shown; for example, with UBound 30 on
                ' page 2, slots 0 to 9 map to 21 to 30, and slot 10 (index 31) ends the loop.
                If recordno < UBound(filenamearr) + 1 Then
                    Dim a, strfilename
                    a = Split(filenamearr(i + (pageno - 1) * 21), "\")
                    ' A thumbnail is shown only when the .jpg form of the path, mapped through
                    ' changepath.pathchnage, exists on disk; otherwise the slot keeps its previous
                    ' content.
                    If File.Exists(changepath.pathchnage(filenamearr(i + (pageno - 1) * 21).ToString.Replace(".tif", ".jpg"))) Then
                        If picresult Then ' checking for image is in db or not
                            lblfilename(i).Text = "Archive"
                        Else
                            lblfilename(i).Text = "Archive"
                        End If
                        img(i).ImageLocation = filenamearr(i + (pageno - 1) * 21).ToString.Replace(".tif", ".jpg")
                    End If
                Else
                    cmdmovelast.Enabled = False
                    cmdmovenext.Enabled = False
                    cmdmoveprev.Enabled = True
                    cmdmovefirst.Enabled = True
                    Exit For
                End If
            Next
            ' After Exit For, i is the first unused slot, so that slot and every one after it is
            ' blanked; if the loop ran to the end, i is 21 and nothing is cleared.
            If i <= 20 Then
                For i = i To 20
                    lblfilename(i).Text = ""
                    img(i).ImageLocation = ""
                    img(i).Image = Nothing
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Moves back one page, using recordno as a countdown instead of checking against the list
    ''' bounds.
    ''' </summary>
    Private Sub cmdmoveprev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdmoveprev.Click
        mybooll = False
        picresult = False
        Cursor.Current = Cursors.WaitCursor
        Dim i As Integer
        Try
            pageno -= 1
            txtpage.Text = pageno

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
            For i = 0 To 20
                ' recordno drops by one for each thumbnail loaded, and once it reaches 0 the
                ' buttons switch to the first-page state and loading stops.
                If recordno > 0 Then
                    Dim a, strfilename
                    a = Split(filenamearr(i + (pageno - 1) * 21), "\")
                    If File.Exists(changepath.pathchnage(filenamearr(i + (pageno - 1) * 21).ToString.Replace(".tif", ".jpg"))) Then
                        If picresult Then ' checking for image is in db or not
                            lblfilename(i).Text = "Archive"
                        Else
                            lblfilename(i).Text = "Archive"
                        End If
                        img(i).ImageLocation = filenamearr(i + (pageno - 1) * 21).ToString.Replace(".tif", ".jpg")
                        recordno -= 1
                    End If
                Else
                    cmdmovelast.Enabled = True
                    cmdmovenext.Enabled = True
                    cmdmoveprev.Enabled = False
                    cmdmovefirst.Enabled = False
                    Exit For
                End If
            Next
            ' Adds back one after the countdown, so recordno is left one above where the loop
            ' stopped.
            recordno += 1
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Returns True when at least one row in tbl_asset_general_details has this exact path; if an
    ''' error is caught, it returns False, the Boolean default.
    ''' </summary>
    Private Function checkpicture(ByVal libpicturepath As String) As Boolean
        Dim mydata As DataSet = New DataSet
        Dim sqlquery As String
        ' The server prefix comes off, leaving the path as the library stores it.
        libpicturepath = Replace(libpicturepath, "\\" & LibraryServer & "\", "")
        ' Not doubled: the server runs with NO_BACKSLASH_ESCAPES (db/my.cnf), where a backslash in a literal stands for itself.
        ' Single quotes are doubled so the path stays inside the quoted literal.
        sqlquery = "Select Asset_Physical_Location_Path from tbl_asset_general_details where  Asset_Physical_Location_Path = '" & Replace(libpicturepath, "'", "''") & "' "
        Try
            ' Only the row count of the first table in the returned DataSet is checked.
            mydata = CType(conn.getqueryresult_lib(sqlquery), DataSet)

            If mydata.Tables(0).Rows.Count > 0 Then
                checkpicture = True
            Else
                checkpicture = False
            End If
            mydata.Dispose()
            mydata = Nothing
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Jumps to page No_Of_Pages, loading slots the same way as cmdmovenext.
    ''' </summary>
    Private Sub cmdmovelast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdmovelast.Click
        mybooll = False
        Cursor.Current = Cursors.WaitCursor
        Dim i As Integer
        Try
            pageno = No_Of_Pages
            txtpage.Text = No_Of_Pages

            If No_Of_Pages <= pageno Then
                cmdmovenext.Enabled = False
                cmdmovelast.Enabled = False
                cmdmoveprev.Enabled = True
                cmdmovefirst.Enabled = True
            Else
                cmdmovenext.Enabled = True
                cmdmoveprev.Enabled = True
                cmdmovefirst.Enabled = True
                cmdmovelast.Enabled = True
            End If

            For i = 0 To 20
                recordno = i + (pageno - 1) * 21
                If recordno < UBound(filenamearr) + 1 Then
                    Dim a, strfilename
                    a = Split(filenamearr(i + (pageno - 1) * 21), "\")
                    ' Unlike the other buttons, this checks the path with its original extension,
                    ' while checkpicture and ImageLocation get the .jpg form.
                    If File.Exists(changepath.pathchnage(filenamearr(i + (pageno - 1) * 21))) Then
                        picresult = checkpicture(filenamearr(i + (pageno - 1) * 21).ToString.Replace(".tif", ".jpg"))
                        If picresult Then ' checking for image is in db or not
                            lblfilename(i).Text = "Archive"
                        Else
                            ' Entries that the library does not know show their ObjectName, which
                            ' is indexed like filenamearr because fillarr sizes both arrays to the
                            ' same length.
                            lblfilename(i).Text = ObjectName(i + (pageno - 1) * 21)
                        End If
                        img(i).ImageLocation = filenamearr(i + (pageno - 1) * 21).ToString.Replace(".tif", ".jpg")
                    End If
                Else
                    cmdmovelast.Enabled = False
                    cmdmovenext.Enabled = False
                    cmdmoveprev.Enabled = True
                    cmdmovefirst.Enabled = True
                    Exit For
                End If
            Next
            If i <= 20 Then
                For i = i To 20
                    lblfilename(i).Text = ""
                    img(i).ImageLocation = ""
                    img(i).Image = Nothing
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Returns to page 1, using the same recordno countdown as cmdmoveprev, and labels entries the
    ''' library does not know by ObjectName.
    ''' </summary>
    Private Sub cmdmovefirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdmovefirst.Click
        mybooll = False
        picresult = False
        Cursor.Current = Cursors.WaitCursor
        Dim i As Integer
        Try
            pageno = 1
            txtpage.Text = pageno
            If pageno = 1 Then
                cmdmoveprev.Enabled = False
                cmdmovefirst.Enabled = False
                cmdmovenext.Enabled = True
                cmdmovelast.Enabled = True
            Else
                cmdmoveprev.Enabled = True
                cmdmovefirst.Enabled = True
                cmdmovelast.Enabled = True
                cmdmovenext.Enabled = True
            End If

            For i = 0 To 20
                If recordno > 0 Then
                    Dim a, strfilename
                    a = Split(filenamearr(i + (pageno - 1) * 21), "\")
                    If File.Exists(changepath.pathchnage(filenamearr(i + (pageno - 1) * 21).ToString.Replace(".tif", ".jpg"))) Then
                        ' Here checkpicture runs for each entry, so picresult reflects that entry.
                        picresult = checkpicture(filenamearr(i + (pageno - 1) * 21).Replace(".tif", ".jpg"))
                        If picresult Then ' checking for image is in db or not
                            lblfilename(i).Text = "Archive"
                        Else
                            lblfilename(i).Text = ObjectName(i + (pageno - 1) * 21)
                        End If

                        img(i).ImageLocation = filenamearr(i + (pageno - 1) * 21).ToString.Replace(".tif", ".jpg")
                        recordno -= 1
                    End If
                Else
                    cmdmovelast.Enabled = True
                    cmdmovenext.Enabled = True
                    cmdmoveprev.Enabled = False
                    cmdmovefirst.Enabled = False
                    Exit For
                End If
            Next
            recordno += 1
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Builds a query for photos whose photodate falls between the two date pickers, filtered by
    ''' desk unless "all" is chosen, and sizes filenamearr and ObjectName from the row count.
    ''' </summary>
    Function fillarr()
        Dim mydata As DataSet = New DataSet
        Dim i
        Try
            If LCase(cmbdesk.Text) = "all" Then
                sql = "select filepath,filesize,deskcode from photoinfo where photodate between  '" & datefrom1.Value & "' and '" & dateto1.Value & "'"
            Else
                ' The desk description is lower-cased with quotes doubled, then matched through
                ' the desks table to get its deskcode.
                sql = "select filepath,filesize,deskcode from photoinfo where deskcode=(select deskcode from desks where description='" & Replace(LCase(cmbdesk.Text), "'", "''") & "') and  photodate between  '" & datefrom1.Value & "' and '" & dateto1.Value & "'"
            End If
            mydata = CType(conn.getqueryresult_lib(sql), DataSet)

            objSqlDataAdapter_lib.fill(mydata)
            ' ReDim with the row count as the upper bound gives Count + 1 elements, so
            ' UBound(filenamearr) equals the row count; for example, 30 rows give indexes 0 to 30.
            ReDim filenamearr(mydata.Tables(0).Rows.Count)
            ReDim ObjectName(mydata.Tables(0).Rows.Count)
            If mydata.Tables(0).Rows.Count > 0 Then
                For i = 0 To mydata.Tables(0).Rows.Count - 1
                Next
            End If
            ' After the For loop, i equals the row count; for example, with 5 rows i ends at 5,
            ' and with none it ends at 0.
            lblphotos.Text = "Total Photos found  :  " & i
            orclcomm_lib.Dispose()
            objSqlDataAdapter_lib.Dispose()
            mydata.Dispose()
            mydata = Nothing
            ' The library connection is closed only if it is open, so calling this with the
            ' connection already closed does not fail.
            If orclconn_lib.state = ConnectionState.Open Then orclconn_lib.close()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try
    End Function

End Class
