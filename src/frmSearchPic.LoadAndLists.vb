' Sets up a photo search form. On load it reads two app settings, binds 21 thumbnail controls and
' 21 filename labels into the img and lblfilename arrays, and sets the date range to run from
' today through tomorrow. The fill routines load the photographer, category and subcategory lists
' from the library database through conn.getqueryresult_lib, and load the desk list from the
' comma-separated "sect" setting. A left click on a thumbnail stores its ImageLocation in
' strfilename and looks up that file's asset row to fill the update fields. A right click stores
' the same path and shows a menu built by CreateMyMenu.
Partial Public Class frmSearchPic
    Inherits System.Windows.Forms.Form

    Private Sub frmsearchpic_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        thumb_path_lib = System.Configuration.ConfigurationSettings.AppSettings("Library_Thumb_path")
        ' LibraryServer is kept in a form-wide field because SelectedPictureInformation strips the
        ' "\\server\" prefix from clicked paths, so it must be read before any thumbnail can be
        ' clicked.
        LibraryServer = System.Configuration.ConfigurationSettings.AppSettings("LibraryServerIP")
        Call setlblarr()
        setimgarr()
        ' dateto1 is set to tomorrow and datefrom1 to today, so the default range spans the whole
        ' of the current day rather than ending at its midnight.
        Me.dateto1.Value = DateAdd(DateInterval.Day, 1, Today)
        Me.datefrom1.Value = Today
        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Rebuilds cmbphotographer from the distinct employee names in the photographer table, sorted
    ''' by the database. The query runs before the list is cleared, so if it throws, the combo keeps
    ''' its previous items and the error is shown in a message box.
    ''' </summary>
    Function fillPhotographer()
        Dim strquery As String
        Dim i As Integer
        Dim dtsnewland As New DataSet
        Try
            strquery = "select distinct employeename as photographer from photographer order by photographer"

            dtsnewland = conn.getqueryresult_lib(strquery)

            Me.cmbphotographer.Items.Clear()
            If dtsnewland.Tables(0).Rows.Count > 0 Then
                For i = 0 To dtsnewland.Tables(0).Rows.Count - 1

                    ' The query selects one column, so ItemArray(0) is the photographer name.
                    Me.cmbphotographer.Items.Add(dtsnewland.Tables(0).Rows(i).ItemArray(0).ToString)

                Next
            End If
            ' The DataSet is disposed once its rows have been copied, since the combo holds only
            ' the copied strings.
            dtsnewland.Dispose()
            dtsnewland = Nothing
        Catch ex As Exception

            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Binds 21 labels into lblfilename slots 0 to 20. The designer numbers are not consecutive
    ''' (Label19 and Label20 follow Label10, then Label34 onward), so a label's position on the form
    ''' comes from its slot index, not its name, and lblfilename must have at least 21 elements.
    ''' </summary>
    Function setlblarr()
        lblfilename(0) = Label1
        lblfilename(1) = Label2
        lblfilename(2) = Label3
        lblfilename(3) = Label4
        lblfilename(4) = Label5
        lblfilename(5) = Label6
        lblfilename(6) = Label7
        lblfilename(7) = Label8

        lblfilename(8) = Label9
        lblfilename(9) = Label10
        lblfilename(10) = Label19
        lblfilename(11) = Label20

        lblfilename(12) = Label34
        lblfilename(13) = Label35
        lblfilename(14) = Label38
        lblfilename(15) = Label39
        lblfilename(16) = Label40
        lblfilename(17) = Label41

        lblfilename(18) = Label42
        lblfilename(19) = Label43
        lblfilename(20) = Label44

        Dim i
        ' The upper bound 20 must match the last slot assigned above. Adding a label means raising
        ' both.
        For i = 0 To 20
            lblfilename(i).Text = ""
        Next

    End Function
    ''' <summary>
    ''' Click handler that setimgarr attaches to every thumbnail. The sender is cast to PictureBox,
    ''' and an empty ImageLocation marks an unfilled slot, which is ignored. Otherwise the path
    ''' becomes the shared strfilename and the asset details are loaded for it.
    ''' </summary>
    Sub ButtonClickEventProc(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MyPicBox As PictureBox

        MyPicBox = sender
        If MyPicBox.ImageLocation = "" Then Exit Sub
        strfilename = MyPicBox.ImageLocation
        SelectedPictureInformation(MyPicBox.ImageLocation)

    End Sub
    ''' <summary>
    ''' Right-button handler for thumbnails. It selects the thumbnail as a left click would, but
    ''' does not load its details. It then attaches a newly built menu and shows it at the pointer.
    ''' </summary>
    Sub MouseDownEventProc(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim MyPicBox As PictureBox
            Dim cms As Windows.Forms.ContextMenu
            MyPicBox = sender
            If MyPicBox.ImageLocation = "" Then Exit Sub
            ' Mono raises no Click for the right click that opens this menu: its thumbnail is taken here.
            strfilename = MyPicBox.ImageLocation

            cms = CreateMyMenu()
            ' The menu being replaced is disposed unless it is the one just built or the form's
            ' ContextMenu1, so repeated right clicks release old menus while ContextMenu1 stays
            ' usable.
            If MyPicBox.ContextMenu IsNot Nothing AndAlso MyPicBox.ContextMenu IsNot cms AndAlso MyPicBox.ContextMenu IsNot ContextMenu1 Then
                MyPicBox.ContextMenu.Dispose()
            End If
            MyPicBox.ContextMenu = cms
            ContextMenu1_Popup(MyPicBox, Nothing)
            ' e.X and e.Y are relative to the thumbnail, and Show takes a position relative to the
            ' control it is given, so the menu opens at the cursor.
            MyPicBox.ContextMenu.Show(MyPicBox, New Drawing.Point(e.X, e.Y))
        End If

    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup

    End Sub


    Sub ButtonClickEventProcdoubleclick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Fills cmbdesk from the "sect" setting split on commas. For example, "News,Sport" gives two
    ''' items, "News" and "Sport". Spaces around the commas are kept inside the items.
    ''' </summary>
    Function fillsection()
        Dim strquery As String
        Dim i, sections
        Dim strarr
        sections = System.Configuration.ConfigurationSettings.AppSettings("sect")

        strarr = Split(sections, ",")
        Me.cmbdesk.Items.Clear()
        For i = 0 To UBound(strarr)
            Me.cmbdesk.Items.Add(strarr(i))

        Next
        ' Sorted is set after the items are added, so the desks display alphabetically whatever
        ' their order in the setting.
        Me.cmbdesk.Sorted = True
    End Function

    ''' <summary>
    ''' Loads every category description into both the search list cmbcat and the update list
    ''' cmbupdatecat, so the two hold the same items in the same order. The subcategory lists are
    ''' filled later from whichever category is chosen.
    ''' </summary>
    Function fillcat()
        Dim strquery As String
        Dim i As Integer
        Dim dtsnewland As New DataSet
        Try
            strquery = "Select description from category order by description"

            dtsnewland = conn.getqueryresult_lib(strquery)

            Me.cmbcat.Items.Clear()
            Me.cmbupdatecat.Items.Clear()

            If dtsnewland.Tables(0).Rows.Count > 0 Then
                For i = 0 To dtsnewland.Tables(0).Rows.Count - 1

                    Me.cmbcat.Items.Add(dtsnewland.Tables(0).Rows(i).ItemArray(0).ToString)
                    Me.cmbupdatecat.Items.Add(dtsnewland.Tables(0).Rows(i).ItemArray(0).ToString)
                Next
            End If
            dtsnewland.Dispose()
            dtsnewland = Nothing
        Catch ex As Exception

            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try

    End Function
    ''' <summary>
    ''' Fills cmbsubcat with the subcategories of the category selected in cmbcat, matched by
    ''' description through a subquery on category, so it is only meaningful after fillcat has run
    ''' and a category is selected. The list is cleared before the query, so on error it is left
    ''' empty.
    ''' </summary>
    Function fillSubcat()
        Dim strquery As String
        Dim i As Integer
        Dim dtsnewland As New DataSet
        Try
            Me.cmbsubcat.Items.Clear()
            ' Single quotes in the description are doubled, so "Men's Wear" is sent as 'Men''s
            ' Wear' and stays one SQL literal.
            strquery = "Select description from subcategory where categorycode=(select categorycode from category where description='" & Replace(CStr(Me.cmbcat.SelectedItem), "'", "''") & "') order by description"

            dtsnewland = conn.getqueryresult_lib(strquery)

            If dtsnewland.Tables(0).Rows.Count > 0 Then
                For i = 0 To dtsnewland.Tables(0).Rows.Count - 1
                    Me.cmbsubcat.Items.Add(dtsnewland.Tables(0).Rows(i).ItemArray(0).ToString)
                Next
            End If
            dtsnewland.Dispose()
        Catch ex As Exception

            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try

    End Function
    ''' <summary>
    ''' Runs the same lookup as fillSubcat, but reads cmbupdatecat and fills cmbupdatesubcat. Its
    ''' query has no ORDER BY, so items come in the database's row order rather than alphabetically.
    ''' </summary>
    Function fillUpdateSubcat()

        Dim strquery As String
        Dim i As Integer
        Dim dtsnewland As New DataSet
        Try
            Me.cmbupdatesubcat.Items.Clear()
            strquery = "Select description from subcategory where categorycode=(select categorycode from category where description='" & Replace(CStr(Me.cmbupdatecat.SelectedItem), "'", "''") & "')"

            dtsnewland = conn.getqueryresult_lib(strquery)

            If dtsnewland.Tables(0).Rows.Count > 0 Then
                For i = 0 To dtsnewland.Tables(0).Rows.Count - 1
                    Me.cmbupdatesubcat.Items.Add(dtsnewland.Tables(0).Rows(i).ItemArray(0).ToString)
                Next
            End If
            dtsnewland.Dispose()
            dtsnewland = Nothing
        Catch ex As Exception

            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Looks up the asset row whose stored path equals the clicked file, limited to
    ''' Asset_Type_Unique_ID '2', and copies caption, category, place, events and keywords into the
    ''' update fields. The fields are cleared only when a row is found. A path with no row leaves
    ''' the previous picture's values on screen, while txtfilename still changes.
    ''' </summary>
    Private Sub SelectedPictureInformation(ByVal path As String)
        Dim i
        Dim dt1 As New DataSet
        ' Converts the clicked UNC path into the form held in Asset_Physical_Location_Path. The
        ' "\\server\" prefix is removed and the result is upper-cased
        ' below. For example, "\\SRV\Photos\Desk\a.jpg" becomes "PHOTOS\DESK\A.JPG". A path that
        ' does not start with the configured LibraryServer keeps its prefix, so it matches no row.
        Dim strpath As String = Replace(path, "\\" & LibraryServer & "\", "")
        ' Not doubled: the server runs with NO_BACKSLASH_ESCAPES (db/my.cnf), where a backslash in a literal stands for itself.
        Dim words
        Try
            Dim sqlstr As String = "Select Asset_filename, Asset_Headline as  caption,Asset_category_name,'' subcategory,Asset_place as place,Asset_Event as events,Asset_Keywords as keywords from tbl_asset_general_details where Asset_Type_Unique_ID = '2' and  Asset_Physical_Location_Path = '" & Replace(UCase(strpath), "'", "''") & "'"
            dt1 = conn.getqueryresult_lib(sqlstr)
            ' If several rows share the path, only the first is used.
            If dt1.Tables(0).Rows.Count > 0 Then
                txtupdateevents.Text = ""
                cmbupdatesubcat.Text = ""
                cmbupdatecat.Text = ""
                txtupdatepersonality.Text = ""
                txtupdateplace.Text = ""
                txtcaption.Text = ""
                txtupdatekeywords.Text = ""
                ' Column indexes follow the select list: 0 filename, 1 caption, 2 category, 3
                ' subcategory, 4 place, 5 events, 6 keywords. Reordering the query means
                ' renumbering every index below.
                If Not IsDBNull(dt1.Tables(0).Rows(0).ItemArray(1).ToString) Then
                    txtcaption.Text = dt1.Tables(0).Rows(0).ItemArray(1).ToString
                End If
                If Not IsDBNull(dt1.Tables(0).Rows(0).ItemArray(2).ToString) Then
                    ' SelectedText replaces the current selection in the combo's edit box. Because
                    ' Text was cleared just above, the box ends up holding only the trimmed
                    ' category.
                    cmbupdatecat.SelectedText = Trim(dt1.Tables(0).Rows(0).ItemArray(2).ToString)
                End If

                If Not IsDBNull(dt1.Tables(0).Rows(0).ItemArray(3).ToString) Then
                    ' The query selects a literal '' as subcategory, so this line leaves
                    ' cmbupdatesubcat blank.
                    cmbupdatesubcat.Text = dt1.Tables(0).Rows(0).ItemArray(3).ToString
                End If
                If Not IsDBNull(dt1.Tables(0).Rows(0).ItemArray(4).ToString) Then
                    txtupdateplace.Text = dt1.Tables(0).Rows(0).ItemArray(4).ToString
                End If
                If Not IsDBNull(dt1.Tables(0).Rows(0).ItemArray(5).ToString) Then
                    txtupdateevents.Text = dt1.Tables(0).Rows(0).ItemArray(5).ToString
                End If
                If Not IsDBNull(dt1.Tables(0).Rows(0).ItemArray(6).ToString) Then
                    txtupdatekeywords.Text = dt1.Tables(0).Rows(0).ItemArray(6).ToString
                End If
                ' The first branch gives all five text fields 10-point Times New Roman. The other
                ' gives 14-point regionalfont to caption, keywords and personality only, leaving
                ' place and events in their current font.
                If i = "1" Or i = "2" Then
                    Dim englishfont As New Font("Times New Roman", 10, FontStyle.Regular)
                    txtcaption.Font = englishfont
                    txtupdatekeywords.Font = englishfont
                    txtupdateevents.Font = englishfont
                    txtupdateplace.Font = englishfont
                    txtupdatepersonality.Font = englishfont
                Else
                    Dim newbar1 As New Font(regionalfont, 14, FontStyle.Regular)
                    txtcaption.Font = newbar1
                    txtupdatekeywords.Font = newbar1
                    txtupdatepersonality.Font = newbar1
                End If
            End If
            ' The displayed name is the last backslash-separated segment of the full path, so
            ' "\\SRV\Photos\Desk\a.jpg" shows "a.jpg". It is set whether or not a row was found.
            words = Split(path, "\")
            Me.txtfilename.Text = words(UBound(words))

            dt1.Dispose()
            dt1 = Nothing
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Puts 21 thumbnail controls into img slots 0 to 20 and wires the same three handlers to each,
    ''' so a handler can tell thumbnails apart only by the sender. Each control is then moved and
    ''' sized onto its placeholder, pic1 for slot 0 through pic21 for slot 20. Load calls this once,
    ''' and a second call would attach every handler again, so each event would fire twice.
    ''' </summary>
    Function setimgarr()
        Try

            img(0) = AxImagN
            AddHandler img(0).Click, AddressOf ButtonClickEventProc
            AddHandler img(0).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(0).MouseDown, AddressOf MouseDownEventProc

            img(1) = AxImagN1
            AddHandler img(1).Click, AddressOf ButtonClickEventProc
            AddHandler img(1).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(1).MouseDown, AddressOf MouseDownEventProc

            img(2) = AxImagN2
            AddHandler img(2).Click, AddressOf ButtonClickEventProc
            AddHandler img(2).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(2).MouseDown, AddressOf MouseDownEventProc

            img(3) = AxImagN3
            AddHandler img(3).Click, AddressOf ButtonClickEventProc
            AddHandler img(3).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(3).MouseDown, AddressOf MouseDownEventProc

            img(4) = AxImagN4
            AddHandler img(4).Click, AddressOf ButtonClickEventProc
            AddHandler img(4).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(4).MouseDown, AddressOf MouseDownEventProc

            img(5) = AxImagN5
            AddHandler img(5).Click, AddressOf ButtonClickEventProc
            AddHandler img(5).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(5).MouseDown, AddressOf MouseDownEventProc

            img(6) = AxImagN6
            AddHandler img(6).Click, AddressOf ButtonClickEventProc
            AddHandler img(6).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(6).MouseDown, AddressOf MouseDownEventProc

            img(7) = AxImagN7
            AddHandler img(7).Click, AddressOf ButtonClickEventProc
            AddHandler img(7).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(7).MouseDown, AddressOf MouseDownEventProc
            img(8) = AxImagN8
            AddHandler img(8).Click, AddressOf ButtonClickEventProc
            AddHandler img(8).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(8).MouseDown, AddressOf MouseDownEventProc

            img(9) = AxImagN9
            AddHandler img(9).Click, AddressOf ButtonClickEventProc
            AddHandler img(9).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(9).MouseDown, AddressOf MouseDownEventProc

            img(10) = AxImagN10
            AddHandler img(10).Click, AddressOf ButtonClickEventProc
            AddHandler img(10).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(10).MouseDown, AddressOf MouseDownEventProc
            img(11) = AxImagN11
            AddHandler img(11).Click, AddressOf ButtonClickEventProc
            AddHandler img(11).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(11).MouseDown, AddressOf MouseDownEventProc
            img(12) = AxImagN12
            AddHandler img(12).Click, AddressOf ButtonClickEventProc
            AddHandler img(12).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(12).MouseDown, AddressOf MouseDownEventProc
            img(13) = AxImagN13
            AddHandler img(13).Click, AddressOf ButtonClickEventProc
            AddHandler img(13).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(13).MouseDown, AddressOf MouseDownEventProc
            img(14) = AxImagN14
            AddHandler img(14).Click, AddressOf ButtonClickEventProc
            AddHandler img(14).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(14).MouseDown, AddressOf MouseDownEventProc
            img(15) = AxImagN15
            AddHandler img(15).Click, AddressOf ButtonClickEventProc
            AddHandler img(15).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(15).MouseDown, AddressOf MouseDownEventProc
            img(16) = AxImagN16
            AddHandler img(16).Click, AddressOf ButtonClickEventProc
            AddHandler img(16).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(16).MouseDown, AddressOf MouseDownEventProc
            img(17) = AxImagN17
            AddHandler img(17).Click, AddressOf ButtonClickEventProc
            AddHandler img(17).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(17).MouseDown, AddressOf MouseDownEventProc
            img(18) = AxImagN18
            AddHandler img(18).Click, AddressOf ButtonClickEventProc
            AddHandler img(18).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(18).MouseDown, AddressOf MouseDownEventProc
            img(19) = AxImagN19
            AddHandler img(19).Click, AddressOf ButtonClickEventProc
            AddHandler img(19).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(19).MouseDown, AddressOf MouseDownEventProc
            img(20) = AxImagN20
            AddHandler img(20).Click, AddressOf ButtonClickEventProc
            AddHandler img(20).MouseDoubleClick, AddressOf ButtonClickEventProcdoubleclick
            AddHandler img(20).MouseDown, AddressOf MouseDownEventProc


            ' Layout is copied from the placeholder controls, so moving a thumbnail means moving
            ' its picN in the designer. The placeholders must already be positioned when Load
            ' runs.
            img(0).Location = pic1.Location
            img(0).Size = pic1.Size
            img(1).Location = pic2.Location
            img(1).Size = pic2.Size
            img(2).Location = pic3.Location
            img(2).Size = pic3.Size
            img(3).Location = pic4.Location
            img(3).Size = pic4.Size
            img(4).Location = pic5.Location
            img(4).Size = pic5.Size
            img(5).Location = pic6.Location
            img(5).Size = pic6.Size
            img(6).Location = pic7.Location
            img(6).Size = pic7.Size
            img(7).Location = pic8.Location
            img(7).Size = pic8.Size
            img(8).Location = pic9.Location
            img(8).Size = pic9.Size
            img(9).Location = pic10.Location
            img(9).Size = pic10.Size
            img(10).Location = pic11.Location
            img(10).Size = pic11.Size
            img(11).Location = pic12.Location
            img(11).Size = pic12.Size
            img(12).Location = pic13.Location
            img(12).Size = pic13.Size
            img(13).Location = pic14.Location
            img(13).Size = pic14.Size
            img(14).Location = pic15.Location
            img(14).Size = pic15.Size
            img(15).Location = pic16.Location
            img(15).Size = pic16.Size
            img(16).Location = pic17.Location
            img(16).Size = pic17.Size
            img(17).Location = pic18.Location
            img(17).Size = pic18.Size
            img(18).Location = pic19.Location
            img(18).Size = pic19.Size
            img(19).Location = pic20.Location
            img(19).Size = pic20.Size
            img(20).Location = pic21.Location
            img(20).Size = pic21.Size

        Catch ex As Exception

            ' An exception here skips every binding and placement after the failing slot, so later
            ' thumbnails stay unwired and unplaced.
            MsgBox(ex.Message.ToString)
            Console.WriteLine(ex.Message.ToString)
        End Try

    End Function


    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub


End Class
