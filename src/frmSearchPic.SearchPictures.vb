' Searches the photo library and lets the user edit, copy or view the chosen picture. searchpic
' clears the edit boxes and the 14 thumbnail slots, then passes a fixed set of filter strings to
' conn.fillGridserch. It turns each returned row into a path on the library server, stored in the
' shared filenamearr array. cmdsearch_Click runs searchpic and then pageini, so paging always sees
' the new array. The update, save and view handlers work on the shared strfilename, rewriting its
' "pictures\thumb" part to "centerstories" before touching the database or copying the file
' through changepath.pathchnage.
Imports System.IO

Partial Public Class frmSearchPic
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills filenamearr with one library-share path per result row and shows the count in
    ''' lblphotos. With no rows it leaves a single empty entry and returns early. Any exception is
    ''' shown in a message box and written to the console rather than rethrown, so the caller
    ''' carries on with whatever filenamearr held at that point.
    ''' </summary>
    Public Function searchpic()
        Dim sqlstr As String
        Dim strlen As Long
        Dim words As Object
        Dim i As Long
        Dim strcate As String

        Dim dtset As New DataSet
        Try

            Dim query, condition As String
            Dim version, software, keywords, pub_license, agency, photodate, to_date1, caption, or_logic, _
                previous_cap, regionname, contact1, contact2, copyright, credit, source, place, eventname, _
                rgnCopy, licence, personality, mood, photographer, desk, category, sub_category As String

            Dim captionLogic As String = "and"
            Dim keywordLogic As String = "and"
            sqlstr = Me.txtsearchcap.Text
            strcate = txtkeywords.Text


            ' Blanks the update boxes, including the caption and keywords that cmdupdate_Click
            ' writes back, so they no longer show values from the previous selection.
            Me.txtupdateevents.Text = ""
            Me.txtupdatepersonality.Text = ""
            Me.txtupdateplace.Text = ""

            Me.txtcaption.Text = ""
            Me.txtupdatekeywords.Text = ""
            If db_name = "oracle" Then
                query = "select filepath from photolibrary where length(nvl(filename,' '))>3 "

            Else
                query = "select filepath from photolibrary where filename <>''"
            End If

            If Not IsDBNull(Me.datefrom1.Value) And Not IsDBNull(Me.dateto1.Value) And Me.chkingnore.Checked = False Then
                If db_name = "oracle" Then
                    query = query & " and PHOTODATE between to_date('" & datefrom1.Value & "'" & _
                     ",'mm/dd/yyyy') and to_date('" & DateAdd(DateInterval.Day, 1, dateto1.Value) & "','mm/dd/yyyy')"
                Else
                    query = query & " and archivedate between '" & Convert.ToDateTime(datefrom1.Value).ToString(dformat1) & _
                        "' and '" & Convert.ToDateTime(dateto1.Value).AddDays(1).ToString(dformat1) & "'"
                End If

            End If


            condition = ""
            condition = ""
            If txtpersonality.Text = "" Then

                condition = ""
            ElseIf db_name = "oracle" Then
                condition = " and lower(personality) like '%" & Replace(LCase(txtpersonality.Text), " ", "%") & "%'"
            Else
                condition = " and personality like '%" & txtpersonality.Text & "%'"
            End If
            query = query & condition

            condition = ""

            If txtplace.Text = "" Then


                condition = ""
            ElseIf db_name = "oracle" Then
                condition = " and lower(mood) like '%" & LCase(txtplace.Text) & "%'"
            Else
                condition = " and mood like '%" & txtplace.Text & "%'"
            End If

            query = query & condition

            condition = ""

            If Trim(cmbdesk.Text) = "" Or LCase(Trim(cmbdesk.Text)) = "all" Then

                condition = ""
            Else
                condition = " and desk= '" & Trim(Me.cmbdesk.Text) & "'"
            End If
            query = query & condition
            condition = ""
            If txtsearchcap.Text = "" Then

                condition = ""
            Else
                If Len(Trim(sqlstr)) > 0 Then
                    words = Split(sqlstr)
                    strlen = UBound(words)
                    condition = " and ("
                    For i = 0 To UBound(words)
                        If i = 0 Then
                            If db_name = "oracle" Then
                                condition = condition & " lower(caption) like '%" & LCase(Trim(words(i))) & "%' or " & _
                                   " lower(description) like '%" & LCase(Trim(words(i))) & "%' "
                            Else
                                condition = condition & " caption like '%" & Trim(words(i)) & "%' "
                            End If
                        Else

                            If db_name = "oracle" Then
                                condition = condition & captionLogic & " lower(caption) like '%" & LCase(Trim(words(i))) & "%'  " & _
                                                    captionLogic & " lower(description) like '%" & LCase(Trim(words(i))) & "%' "
                            Else
                                condition = condition & captionLogic & " caption like '%" & Trim(words(i)) & "%'  "

                            End If


                        End If
                    Next
                End If
                query = query & " " & condition & ") "
            End If
            condition = ""
            If txtsearchfilename.Text <> "" Then
                If db_name = "oracle" Then
                    condition = " and lower(filepath)  like '%\" & LCase(Me.txtsearchfilename.Text) & "%'"
                Else
                    condition = " and filepath  like '%\" & Me.txtsearchfilename.Text & "%'"
                End If
            Else
                condition = ""
            End If

            query = query & condition

            condition = ""
            If cmbcat.Text = "" Then

                condition = ""
            Else
                If db_name = "oracle" Then
                    condition = " and category like '%" & Me.cmbcat.Text & "%'"
                Else
                    condition = " and lower(category) like '%" & LCase(Me.cmbcat.Text) & "%'"
                End If
            End If
            query = query & condition

            condition = ""
            If txtkeywords.Text = "" Then

                condition = ""
            Else
                If Len(Trim(strcate)) > 0 Then
                    words = Split(strcate)
                    strlen = UBound(words)
                    condition = " and ("
                    For i = 0 To UBound(words)
                        If i = 0 Then
                            If db_name = "oracle" Then
                                condition = condition & " lower(keywords) like '%" & LCase(Trim(words(i))) & "%' "
                            Else
                                condition = condition & " keywords like '%" & Trim(words(i)) & "%' "
                            End If

                        Else
                            If db_name = "oracle" Then

                                condition = condition & keywordLogic & " lower(keywords) like '%" & LCase(Trim(words(i))) & "%' "
                            Else
                                condition = condition & keywordLogic & " keywords like '%" & Trim(words(i)) & "%' "
                            End If

                        End If
                    Next
                End If
                query = query & " " & condition & ")"
            End If

            condition = ""

            If cmbsubcat.Text = "" Then


                condition = ""
            ElseIf db_name = "oracle" Then
                condition = " and lower(subcategory) like '%" & LCase(Me.cmbsubcat.Text) & "%'"
            Else
                condition = " and subcategory like '%" & Me.cmbsubcat.Text & "%'"
            End If

            query = query & condition

            condition = ""
            If Not cmbphotographer.Text = "" Then
                If db_name = "oracle" Then
                    condition = " and lower(photographer) like '%" & LCase(Me.cmbphotographer.Text) & "%' "
                Else
                    condition = " and photographer like '%" & Me.cmbphotographer.Text & "%' "
                End If

            End If
            query = query & condition

            condition = " order by Photodate Desc"
            query = query & condition
            ' Empties labels and picture boxes 0 to 13 before new results arrive, so a shorter
            ' result set leaves no pictures from the last search on screen.
            For i = 0 To 13
                lblfilename(i).Text = ""
                img(i).ImageLocation = ""
            Next


            '---new added for new search structure--
            version = ""
            software = ""
            keywords = ""
            pub_license = ""
            agency = ""
            photodate = ""
            to_date1 = ""
            caption = ""
            or_logic = "and"
            previous_cap = ""
            regionname = ""
            contact1 = ""
            contact2 = ""
            copyright = ""
            credit = ""
            source = ""
            place = ""
            eventname = ""
            rgnCopy = ""
            licence = ""
            personality = ""
            mood = ""
            photographer = ""
            desk = ""
            category = ""
            sub_category = ""
            ' Apart from or_logic "and", the strings reset above stay empty. Only the version, the
            ' date range, the caption text and the rgnCopy/licence flags carry a value into
            ' fillGridserch.
            version = "2"
            If chkingnore.Checked = False Then
                ' Dates go as four-digit year, two-digit month and two-digit day joined by
                ' slashes. With chkingnore checked, both go as empty strings instead.
                photodate = Me.datefrom1.Value.ToString("yyyy/MM/dd")
                to_date1 = Me.dateto1.Value.ToString("yyyy/MM/dd")
            Else
                photodate = ""
                to_date1 = ""
            End If

            ' The caption filter comes from txtSearchText, not from txtsearchcap.
            caption = Me.txtSearchText.Text
            rgnCopy = "Y"
            licence = "exact"

            ' All 26 strings are passed by position, so their order here must match
            ' fillGridserch's parameter order exactly.
            dtset = conn.fillGridserch(version, software, keywords, pub_license, agency, photodate, to_date1, caption, or_logic, previous_cap, regionname, contact1, contact2, copyright, credit, source, place, eventname, rgnCopy, licence, personality, mood, photographer, desk, category, sub_category)
            ' VB ReDim takes an upper bound, so both arrays get Rows.Count + 1 slots. For 3 rows
            ' that is indices 0 to 3. The loop below trims filenamearr back to 3 entries, while
            ' ObjectName keeps 4.
            ReDim ObjectName(dtset.Tables(0).Rows.Count)
            ReDim filenamearr(dtset.Tables(0).Rows.Count)

            If dtset.Tables(0).Rows.Count = 0 Then
                ' Keeps one empty element so code that reads filenamearr(0) after a search with no
                ' results finds an empty path rather than a missing one.
                ReDim Preserve filenamearr(0)
                filenamearr(0) = ""
                Me.lblphotos.Text = " Total photos found  :  " & 0
                Exit Function
            Else

                lblphotos.Text = " Total photos found  :  " & dtset.Tables(0).Rows.Count
            End If

            For i = 0 To dtset.Tables(0).Rows.Count - 1
                ' ReDim Preserve grows the array by one per row and keeps earlier entries. After
                ' the last row, its upper bound is Rows.Count - 1.
                ReDim Preserve filenamearr(i)
                ' Column index 4 of each row is taken as the path below the library share. For
                ' LibraryServer "srv" and a value "photos\a.jpg", the entry becomes
                ' "\\srv\photos\a.jpg".
                filenamearr(i) = "\\" & LibraryServer & "\" & dtset.Tables(0).Rows(i).ItemArray(4).ToString
            Next
            dtset.Dispose()
            dtset = Nothing
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)

        End Try
    End Function
    ''' <summary>
    ''' Shows a wait cursor for the duration of the search. pageini is called after searchpic so it
    ''' pages through the freshly built filenamearr, and it runs even when no photos were found.
    ''' </summary>
    Public Sub cmdsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsearch.Click
        Cursor.Current = Cursors.WaitCursor

        Call searchpic()
        Call pageini()

        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Choosing a search category refills the subcategory list through fillSubcat.
    ''' </summary>
    Private Sub cmbcat_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcat.SelectedValueChanged
        Call fillSubcat()
    End Sub


    ''' <summary>
    ''' The update category has its own subcategory list, refilled by fillUpdateSubcat.
    ''' </summary>
    Private Sub cmbupdatecat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbupdatecat.SelectedIndexChanged
        Call fillUpdateSubcat()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so typed text can sit inside a quoted SQL literal. For example,
    ''' O'Brien becomes O''Brien.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub cmdupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdupdate.Click

        Try


            ' The update runs only when the user answers Yes.
            If MsgBox("Are you sure to update this information", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Writes seven columns (caption, keywords, events, personality, category,
                ' subcategory, place) from the update controls. The row is chosen by filepath,
                ' built from strfilename with a case-sensitive swap of "pictures\thumb" for
                ' "centerstories". For example, "x\pictures\thumb\a.jpg" matches the row whose
                ' filepath is "x\centerstories\a.jpg".
                orclcomm_lib.CommandText = "update photolibrary set caption='" & EscapeSqlText(Me.txtcaption.Text) & "',keywords='" & EscapeSqlText(Me.txtupdatekeywords.Text) & _
                    "', events='" & EscapeSqlText(Me.txtupdateevents.Text) & "', personality='" & EscapeSqlText(Me.txtupdatepersonality.Text) & "',category='" & EscapeSqlText(Me.cmbupdatecat.Text) & _
                    "',subcategory='" & EscapeSqlText(Me.cmbupdatesubcat.Text) & "',place='" & EscapeSqlText(Me.txtupdateplace.Text) & "' where filepath='" & _
                    EscapeSqlText(Replace(strfilename, "pictures\thumb", "centerstories")) & "'"

                ' State 0 is ConnectionState.Closed and 1 is Open. The shared library connection
                ' is opened only if closed, and closed again after the single statement.
                orclcomm_lib.connection = orclconn_lib
                If orclconn_lib.state = 0 Then
                    orclconn_lib.open()
                End If
                orclcomm_lib.executenonquery()
                orclcomm_lib.Dispose()
                If orclconn_lib.state = 1 Then
                    orclconn_lib.close()
                End If
                MsgBox("Updated successfully")
            End If

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)

        End Try
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click


        MsgBox("lo")
    End Sub
    ''' <summary>
    ''' Copies the full-size version of the selected picture to a path the user picks. It tries the
    ''' JPG first and falls back to a TIF of the same name. Any exception during the copy is
    ''' reported as "Format is not valid".
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim pathParts, nameParts, shortName, filename1, ext2 As Object

        pathParts = Split(localpath, "\")
        shortName = pathParts(UBound(pathParts))
        nameParts = Split(CStr(shortName), ".")
        filename1 = nameParts(0)

        ' Offers all file types and starts the dialog with an empty name. Cancelling leaves
        ' without copying.
        SaveFileDialog1.Filter = "(*.*)|*.*"

        SaveFileDialog1.FileName = ""


        If SaveFileDialog1.ShowDialog = DialogResult.Cancel Then

            Exit Sub

        End If


        pathParts = Split(SaveFileDialog1.FileName, ".")


        ext2 = pathParts(UBound(pathParts))


        filename1 = filename1 & "." & ext2


        Try


            ' Assigns the rewritten path back to the shared strfilename, so later handlers see the
            ' "centerstories" form.
            strfilename = Replace(strfilename, "pictures\thumb", "centerstories")


            ' The share path is mapped through changepath.pathchnage both for the existence check
            ' and for the copy. The chosen name gets ".jpg" appended, so "C:\out\pic" is written
            ' as "C:\out\pic.jpg".
            If File.Exists(changepath.pathchnage(strfilename)) Then

                File.Copy(changepath.pathchnage(strfilename), SaveFileDialog1.FileName + ".jpg")

            Else

                ' Uppercases the whole path before swapping the extension, so "...\a.jpg" is
                ' looked up as "...\A.TIF". The copy is then saved with ".tif" appended to the
                ' chosen name.
                If File.Exists(changepath.pathchnage(Replace(UCase(strfilename), ".JPG", ".TIF"))) Then

                    File.Copy(changepath.pathchnage(Replace(UCase(strfilename), ".JPG", ".TIF")), SaveFileDialog1.FileName + ".tif")

                Else

                    MsgBox("File is not exist on the server.")

                    Exit Sub

                End If


            End If


            MsgBox("Save Successfully")

        Catch ex As Exception

            MsgBox("Format is not valid")


        End Try

    End Sub
    ''' <summary>
    ''' Builds a new context menu on each call holding "Local save" and "Import Picture", wired to
    ''' menuItem1_Click and MenuItem3_Click.
    ''' </summary>
    Public Function CreateMyMenu() As ContextMenu

        ' Create an empty ContextMenu.
        Dim contextMenu1 As New ContextMenu()

        ' Create a couple MenuItems.
        Dim saveItem As New MenuItem()
        Dim importItem As New MenuItem()

        ' Set the Text property of the MenuItems.
        saveItem.Text = "Local save"
        MenuItem2.Text = "Delete Picture"
        importItem.Text = "Import Picture"
        Dim pullItem As New MenuItem()

        pullItem.Text = "Pull Original Picture"

        ' Add the MenuItems to the ContextMenu.
        contextMenu1.MenuItems.Add(saveItem)
        contextMenu1.MenuItems.Add(importItem)

        pullItem.Visible = False

        ' Connect Event to MenuItems.
        AddHandler saveItem.Click, AddressOf menuItem1_Click

        AddHandler importItem.Click, AddressOf MenuItem3_Click


        AddHandler pullItem.Click, AddressOf MenuItem4_Click

        Return contextMenu1
    End Function
    ''' <summary>
    ''' Works like "Local save" but uppercases strfilename first, so "\PICTURES\THUMB" is replaced
    ''' whatever its original case. It does nothing when no picture is selected.
    ''' </summary>
    Private Sub cmdcopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcopy.Click

        If Not strfilename.Trim = "" Then
            strfilename = strfilename.ToUpper().Replace("\PICTURES\THUMB", "\CENTERSTORIES")

            SaveFileDialog1.Filter = "(*.*)|*.*"

            SaveFileDialog1.FileName = ""


            If SaveFileDialog1.ShowDialog = DialogResult.Cancel Then

                Exit Sub

            End If
            If System.IO.File.Exists(changepath.pathchnage(strfilename)) Then

                System.IO.File.Copy(changepath.pathchnage(strfilename), SaveFileDialog1.FileName + ".jpg")

            Else

                If System.IO.File.Exists(changepath.pathchnage(Replace(UCase(strfilename), ".JPG", ".TIF"))) Then

                    System.IO.File.Copy(changepath.pathchnage(Replace(UCase(strfilename), ".JPG", ".TIF")), SaveFileDialog1.FileName + ".tif")

                Else

                    MsgBox("File is not exist on the server.")

                    Exit Sub

                End If


            End If


            MsgBox("Save Successfully")
        End If
    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the full-size picture full screen in the Windows picture viewer through rundll32. It
    ''' works on a copy in filestr, so strfilename itself is left unchanged.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim filestr As String

        If strfilename = "" Then
        Else
            filestr = strfilename
            filestr = filestr.ToUpper().Replace("\PICTURES\THUMB", "\CENTERSTORIES")

            Dim f As ProcessStartInfo
            f = New ProcessStartInfo()
            f.FileName = "rundll32.exe"
            f.Arguments = "C:\WINDOWS\System32\shimgvw.dll,ImageView_Fullscreen " & filestr
            System.Diagnostics.Process.Start(f)

        End If

    End Sub

    Private Sub txtpage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mybooll = True
    End Sub

    Private Sub cmblanguage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmblanguage.Click

    End Sub

    Private Sub cmblanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmblanguage.SelectedIndexChanged



    End Sub
End Class
