' Gives index-based access to sixteen slots of controls on frmpagemanager (picture boxes, Picture1
' panels, lblInfo and lblpath labels), each in a plain set and an _Ad_ set, and loads an edition's
' pages when one is picked. Form load picks the default date in dtfrom and runs the setup
' routines. Picking an edition in cmbeditions reads that edition's default page row from the
' database through conn.getqueryresult and fills cmbpageno with page numbers. It then resets the
' form-level values Loopcount, VarCurrentpage and ad_date before passing the edition and page code
' to showpages and show_ad_pages. The accessor functions map slot 0 to 15 onto the named controls,
' and clearpicdate blanks every slot in both sets.
Imports VB = Microsoft.VisualBasic
Partial Public Class frmpagemanager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public WithEvents fields for _Ad_ slots 10, 11, 12, 14 and 15. Picture1d_ad, lbladInfo and
    ''' lblpath_ad return them for those indexes, and clearpicdate blanks their labels.
    ''' </summary>
    Public WithEvents _Ad_lblpath_12 As System.Windows.Forms.Label
    Public WithEvents _Ad_Picture1_11 As System.Windows.Forms.Panel
    Public WithEvents _Ad_lblInfo_11 As System.Windows.Forms.Label
    Public WithEvents _Ad_lblpath_11 As System.Windows.Forms.Label
    Public WithEvents _Ad_Picture1_10 As System.Windows.Forms.Panel
    Public WithEvents _Ad_lblInfo_10 As System.Windows.Forms.Label
    Public WithEvents _Ad_lblpath_10 As System.Windows.Forms.Label
    Public WithEvents _Ad_Picture1_15 As System.Windows.Forms.Panel
    Public WithEvents _Ad_lblInfo_15 As System.Windows.Forms.Label
    Public WithEvents _Ad_lblpath_15 As System.Windows.Forms.Label
    Public WithEvents _Ad_Picture1_14 As System.Windows.Forms.Panel
    Public WithEvents _Ad_lblInfo_14 As System.Windows.Forms.Label
    Public WithEvents _Ad_lblpath_14 As System.Windows.Forms.Label

    ''' <summary>
    ''' Runs once when the form loads. It sets the date first, then loads the lists, then lays out
    ''' the controls.
    ''' </summary>
    Private Sub frmpagemanager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The cut-off is 04:00. At 02:30 the default date is today, and at 09:00 it is tomorrow.
        If Hour(Now) < 4 Then
            dtfrom.Value = Now.Date
        Else
            dtfrom.Value = Now.Date.AddDays(1)
        End If

        ' These three calls run in this fixed order, each one finishing before the next starts.
        CheckOtherCenterPermission()
        fill_center()
        fillnewpic()

        ' The bar starts empty, and its Top is set to GroupBox2's height plus 4 pixels.
        resize_panel()
        ProgressBar1.Value = 0
        ProgressBar1.Top = (GroupBox2.Height + 4)

    End Sub

    ''' <summary>
    ''' Maps a zero-based slot onto the one-based picture box names, so 0 gives PictureBox1 and 15
    ''' gives PictureBox16. Any other index matches no branch, so the function returns Nothing, and
    ''' callers must keep the index within 0 to 15.
    ''' </summary>
    Private Function img(ByVal index As Integer) As PictureBox
        If index = 0 Then
            Return PictureBox1
        ElseIf index = 1 Then
            Return PictureBox2
        ElseIf index = 2 Then
            Return PictureBox3
        ElseIf index = 3 Then
            Return PictureBox4
        ElseIf index = 4 Then
            Return PictureBox5
        ElseIf index = 5 Then
            Return PictureBox6
        ElseIf index = 6 Then
            Return PictureBox7
        ElseIf index = 7 Then
            Return PictureBox8
        ElseIf index = 8 Then
            Return PictureBox9
        ElseIf index = 9 Then
            Return PictureBox10
        ElseIf index = 10 Then
            Return PictureBox11
        ElseIf index = 11 Then
            Return PictureBox12
        ElseIf index = 12 Then
            Return PictureBox13
        ElseIf index = 13 Then
            Return PictureBox14
        ElseIf index = 14 Then
            Return PictureBox15
        ElseIf index = 15 Then
            Return PictureBox16
        End If
    End Function

    ''' <summary>
    ''' Blanks all sixteen slots of both sets. Setting ImageLocation to an empty string clears each
    ''' picture box, and every info and path label is set to empty text.
    ''' </summary>
    Sub clearpicdate()

        PictureBox1.ImageLocation = ""
        PictureBox2.ImageLocation = ""
        PictureBox3.ImageLocation = ""
        PictureBox4.ImageLocation = ""
        PictureBox5.ImageLocation = ""
        PictureBox6.ImageLocation = ""
        PictureBox7.ImageLocation = ""
        PictureBox8.ImageLocation = ""
        PictureBox9.ImageLocation = ""
        PictureBox10.ImageLocation = ""
        PictureBox11.ImageLocation = ""
        PictureBox12.ImageLocation = ""
        PictureBox13.ImageLocation = ""
        PictureBox14.ImageLocation = ""
        PictureBox15.ImageLocation = ""
        PictureBox16.ImageLocation = ""

        ' The PicBox controls are the set that img_ad returns, so the _Ad_ slots are cleared here
        ' as well.
        PicBox1.ImageLocation = ""
        PicBox2.ImageLocation = ""
        PicBox3.ImageLocation = ""
        PicBox4.ImageLocation = ""
        PicBox5.ImageLocation = ""
        PicBox6.ImageLocation = ""
        PicBox7.ImageLocation = ""
        PicBox8.ImageLocation = ""
        PicBox9.ImageLocation = ""
        PicBox10.ImageLocation = ""
        PicBox11.ImageLocation = ""
        PicBox12.ImageLocation = ""
        PicBox13.ImageLocation = ""
        PicBox14.ImageLocation = ""
        PicBox15.ImageLocation = ""
        PicBox16.ImageLocation = ""


        ' The label text is cleared too, so no caption or path from an earlier page stays under an
        ' empty picture.
        _lblInfo_0.Text = ""
        _lblInfo_1.Text = ""
        _lblInfo_2.Text = ""
        _lblInfo_3.Text = ""
        _lblInfo_4.Text = ""
        _lblInfo_5.Text = ""
        _lblInfo_6.Text = ""
        _lblInfo_7.Text = ""
        _lblInfo_8.Text = ""
        _lblInfo_9.Text = ""
        _lblInfo_10.Text = ""
        _lblInfo_11.Text = ""
        _lblInfo_12.Text = ""
        _lblInfo_13.Text = ""
        _lblInfo_14.Text = ""
        _lblInfo_15.Text = ""

        _Ad_lblInfo_0.Text = ""
        _Ad_lblInfo_1.Text = ""
        _Ad_lblInfo_2.Text = ""
        _Ad_lblInfo_3.Text = ""
        _Ad_lblInfo_4.Text = ""
        _Ad_lblInfo_5.Text = ""
        _Ad_lblInfo_6.Text = ""
        _Ad_lblInfo_7.Text = ""
        _Ad_lblInfo_8.Text = ""
        _Ad_lblInfo_9.Text = ""
        _Ad_lblInfo_10.Text = ""
        _Ad_lblInfo_11.Text = ""
        _Ad_lblInfo_12.Text = ""
        _Ad_lblInfo_13.Text = ""
        _Ad_lblInfo_14.Text = ""
        _Ad_lblInfo_15.Text = ""

        _lblpath_0.Text = ""
        _lblpath_1.Text = ""
        _lblpath_2.Text = ""
        _lblpath_3.Text = ""
        _lblpath_4.Text = ""
        _lblpath_5.Text = ""
        _lblpath_6.Text = ""
        _lblpath_7.Text = ""
        _lblpath_8.Text = ""
        _lblpath_9.Text = ""
        _lblpath_10.Text = ""
        _lblpath_11.Text = ""
        _lblpath_12.Text = ""
        _lblpath_13.Text = ""
        _lblpath_14.Text = ""
        _lblpath_15.Text = ""


        _Ad_lblpath_0.Text = ""
        _Ad_lblpath_1.Text = ""
        _Ad_lblpath_2.Text = ""
        _Ad_lblpath_3.Text = ""
        _Ad_lblpath_4.Text = ""
        _Ad_lblpath_5.Text = ""
        _Ad_lblpath_6.Text = ""
        _Ad_lblpath_7.Text = ""
        _Ad_lblpath_8.Text = ""
        _Ad_lblpath_9.Text = ""
        _Ad_lblpath_10.Text = ""
        _Ad_lblpath_11.Text = ""
        _Ad_lblpath_12.Text = ""
        _Ad_lblpath_13.Text = ""
        _Ad_lblpath_14.Text = ""
        _Ad_lblpath_15.Text = ""
    End Sub

    ''' <summary>
    ''' Returns the plain-set info label for slot 0 to 15. An index outside that range returns
    ''' Nothing.
    ''' </summary>
    Private Function lblInfo(ByVal index As Integer) As Label
        If index = 0 Then
            Return _lblInfo_0
        ElseIf index = 1 Then
            Return _lblInfo_1
        ElseIf index = 2 Then
            Return _lblInfo_2
        ElseIf index = 3 Then
            Return _lblInfo_3
        ElseIf index = 4 Then
            Return _lblInfo_4
        ElseIf index = 5 Then
            Return _lblInfo_5
        ElseIf index = 6 Then
            Return _lblInfo_6
        ElseIf index = 7 Then
            Return _lblInfo_7
        ElseIf index = 8 Then
            Return _lblInfo_8
        ElseIf index = 9 Then
            Return _lblInfo_9
        ElseIf index = 10 Then
            Return _lblInfo_10
        ElseIf index = 11 Then
            Return _lblInfo_11
        ElseIf index = 12 Then
            Return _lblInfo_12
        ElseIf index = 13 Then
            Return _lblInfo_13
        ElseIf index = 14 Then
            Return _lblInfo_14
        ElseIf index = 15 Then
            Return _lblInfo_15
        End If
    End Function
    ''' <summary>
    ''' Returns the plain-set Picture1 panel for slot 0 to 15, or Nothing for any other index.
    ''' </summary>
    Private Function Picture1d(ByVal index As Integer) As Panel
        If index = 0 Then
            Return _Picture1_0
        ElseIf index = 1 Then
            Return _Picture1_1
        ElseIf index = 2 Then
            Return _Picture1_2
        ElseIf index = 3 Then
            Return _Picture1_3
        ElseIf index = 4 Then
            Return _Picture1_4
        ElseIf index = 5 Then
            Return _Picture1_5
        ElseIf index = 6 Then
            Return _Picture1_6
        ElseIf index = 7 Then
            Return _Picture1_7
        ElseIf index = 8 Then
            Return _Picture1_8
        ElseIf index = 9 Then
            Return _Picture1_9
        ElseIf index = 10 Then
            Return _Picture1_10
        ElseIf index = 11 Then
            Return _Picture1_11
        ElseIf index = 12 Then
            Return _Picture1_12
        ElseIf index = 13 Then
            Return _Picture1_13
        ElseIf index = 14 Then
            Return _Picture1_14
        ElseIf index = 15 Then
            Return _Picture1_15
        End If
    End Function


    ''' <summary>
    ''' Returns the plain-set path label for slot 0 to 15, or Nothing outside that range.
    ''' </summary>
    Private Function lblpath(ByVal index As Integer) As Label
        If index = 0 Then
            Return _lblpath_0
        ElseIf index = 1 Then
            Return _lblpath_1
        ElseIf index = 2 Then
            Return _lblpath_2
        ElseIf index = 3 Then
            Return _lblpath_3
        ElseIf index = 4 Then
            Return _lblpath_4
        ElseIf index = 5 Then
            Return _lblpath_5
        ElseIf index = 6 Then
            Return _lblpath_6
        ElseIf index = 7 Then
            Return _lblpath_7
        ElseIf index = 8 Then
            Return _lblpath_8
        ElseIf index = 9 Then
            Return _lblpath_9
        ElseIf index = 10 Then
            Return _lblpath_10
        ElseIf index = 11 Then
            Return _lblpath_11
        ElseIf index = 12 Then
            Return _lblpath_12
        ElseIf index = 13 Then
            Return _lblpath_13
        ElseIf index = 14 Then
            Return _lblpath_14
        ElseIf index = 15 Then
            Return _lblpath_15
        End If
    End Function

    ''' <summary>
    ''' Same mapping as lblpath but over the _Ad_lblpath controls, with the same Nothing result
    ''' outside 0 to 15.
    ''' </summary>
    Private Function lblpath_ad(ByVal index As Integer) As Label
        If index = 0 Then
            Return _Ad_lblpath_0
        ElseIf index = 1 Then
            Return _Ad_lblpath_1
        ElseIf index = 2 Then
            Return _Ad_lblpath_2
        ElseIf index = 3 Then
            Return _Ad_lblpath_3
        ElseIf index = 4 Then
            Return _Ad_lblpath_4
        ElseIf index = 5 Then
            Return _Ad_lblpath_5
        ElseIf index = 6 Then
            Return _Ad_lblpath_6
        ElseIf index = 7 Then
            Return _Ad_lblpath_7
        ElseIf index = 8 Then
            Return _Ad_lblpath_8
        ElseIf index = 9 Then
            Return _Ad_lblpath_9
        ElseIf index = 10 Then
            Return _Ad_lblpath_10
        ElseIf index = 11 Then
            Return _Ad_lblpath_11
        ElseIf index = 12 Then
            Return _Ad_lblpath_12
        ElseIf index = 13 Then
            Return _Ad_lblpath_13
        ElseIf index = 14 Then
            Return _Ad_lblpath_14
        ElseIf index = 15 Then
            Return _Ad_lblpath_15
        End If
    End Function


    ''' <summary>
    ''' Returns the _Ad_ info label for slot 0 to 15, or Nothing for any other index.
    ''' </summary>
    Private Function lbladInfo(ByVal index As Integer) As Label
        If index = 0 Then
            Return _Ad_lblInfo_0
        ElseIf index = 1 Then
            Return _Ad_lblInfo_1
        ElseIf index = 2 Then
            Return _Ad_lblInfo_2
        ElseIf index = 3 Then
            Return _Ad_lblInfo_3
        ElseIf index = 4 Then
            Return _Ad_lblInfo_4
        ElseIf index = 5 Then
            Return _Ad_lblInfo_5
        ElseIf index = 6 Then
            Return _Ad_lblInfo_6
        ElseIf index = 7 Then
            Return _Ad_lblInfo_7
        ElseIf index = 8 Then
            Return _Ad_lblInfo_8
        ElseIf index = 9 Then
            Return _Ad_lblInfo_9
        ElseIf index = 10 Then
            Return _Ad_lblInfo_10
        ElseIf index = 11 Then
            Return _Ad_lblInfo_11
        ElseIf index = 12 Then
            Return _Ad_lblInfo_12
        ElseIf index = 13 Then
            Return _Ad_lblInfo_13
        ElseIf index = 14 Then
            Return _Ad_lblInfo_14
        ElseIf index = 15 Then
            Return _Ad_lblInfo_15
        End If
    End Function
    ''' <summary>
    ''' Returns the _Ad_ Picture1 panel for slot 0 to 15, or Nothing outside that range.
    ''' </summary>
    Private Function Picture1d_ad(ByVal index As Integer) As Panel
        If index = 0 Then
            Return _Ad_Picture1_0
        ElseIf index = 1 Then
            Return _Ad_Picture1_1
        ElseIf index = 2 Then
            Return _Ad_Picture1_2
        ElseIf index = 3 Then
            Return _Ad_Picture1_3
        ElseIf index = 4 Then
            Return _Ad_Picture1_4
        ElseIf index = 5 Then
            Return _Ad_Picture1_5
        ElseIf index = 6 Then
            Return _Ad_Picture1_6
        ElseIf index = 7 Then
            Return _Ad_Picture1_7
        ElseIf index = 8 Then
            Return _Ad_Picture1_8
        ElseIf index = 9 Then
            Return _Ad_Picture1_9
        ElseIf index = 10 Then
            Return _Ad_Picture1_10
        ElseIf index = 11 Then
            Return _Ad_Picture1_11
        ElseIf index = 12 Then
            Return _Ad_Picture1_12
        ElseIf index = 13 Then
            Return _Ad_Picture1_13
        ElseIf index = 14 Then
            Return _Ad_Picture1_14
        ElseIf index = 15 Then
            Return _Ad_Picture1_15
        End If
    End Function

    ''' <summary>
    ''' Maps slot 0 to 15 onto PicBox1 to PicBox16 for the _Ad_ set, matching img's one-based
    ''' offset, and returns Nothing for any other index.
    ''' </summary>
    Private Function img_ad(ByVal index As Integer) As PictureBox
        If index = 0 Then
            Return PicBox1
        ElseIf index = 1 Then
            Return PicBox2
        ElseIf index = 2 Then
            Return PicBox3
        ElseIf index = 3 Then
            Return PicBox4
        ElseIf index = 4 Then
            Return PicBox5
        ElseIf index = 5 Then
            Return PicBox6
        ElseIf index = 6 Then
            Return PicBox7
        ElseIf index = 7 Then
            Return PicBox8
        ElseIf index = 8 Then
            Return PicBox9
        ElseIf index = 9 Then
            Return PicBox10
        ElseIf index = 10 Then
            Return PicBox11
        ElseIf index = 11 Then
            Return PicBox12
        ElseIf index = 12 Then
            Return PicBox13
        ElseIf index = 13 Then
            Return PicBox14
        ElseIf index = 14 Then
            Return PicBox15
        ElseIf index = 15 Then
            Return PicBox16
        End If

    End Function

    ''' <summary>
    ''' Handles cmbeditions (despite the ComboBox1 name). It works out how many pages the chosen
    ''' edition has, lists them in cmbpageno, and shows the first set of pages in both panel sets.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbeditions.SelectedIndexChanged
        Dim strquery As String = ""
        Dim strpagecount As String
        Dim dspage As New DataSet
        Dim strpagecode As String
        Dim strmaxpage As String
        Dim stredition As String
        Dim centercode As String
        Dim editionpages As String
        Dim i As Integer

        Dim objecq

        ' The match ignores case, because LCase on the text and lower() in SQL compare the same
        ' way. Each single quote is doubled so a quote in the name stays inside the string
        ' literal.
        Dim Str As String = "select centercode from centers where lower(description)='" & Replace(LCase(Cmb_center.Text), "'", "''") & "'"
        dspage = conn.getqueryresult(Str)
        If dspage.Tables(0).Rows.Count > 0 Then
            centercode = dspage.Tables(0).Rows(0)(0).ToString
        End If
        dspage.Dispose()
        ' The page list is emptied before any early exit, so an edition with no default row leaves
        ' cmbpageno empty rather than showing the previous edition's pages.
        cmbpageno.Items.Clear()

        dspage = New DataSet

        ' Column 0 is the edition's description (aliased as descrition) and column 1 is pagecode.
        ' Only rows with isdefault of y in any case are returned.
        strquery = "select (select description from editions where editioncode=editionpages.editioncode) as descrition,pagecode from editionpages where editioncode=(select editioncode from editions where lower(description)='" & Replace(LCase(cmbeditions.Text), "'", "''") & "') and lower(isdefault)='y' "

        dspage = conn.getqueryresult(strquery)
        cmbpageno.Items.Clear()
        If dspage.Tables(0).Rows.Count = 0 Then
            dspage.Dispose()
            Exit Sub
        End If

        ' Only the first default row is read. With no default page for the edition, the handler
        ' returns and the page list stays empty. A pagecode of 1 or less takes a fixed 12 pages instead
        ' of a pagecodes lookup.
        If dspage.Tables(0).Rows(0)("pagecode") <= 1 Then
            ' The number is stored in a string, and later CInt and the division by 16 turn it back
            ' into a number.
            strmaxpage = 12
            editionpages = dspage.Tables(0).Rows(0)(1)

        Else
            Dim pdspagecount As New DataSet
            ' The pagecode value is joined into the SQL text as it is, with no quotes, so it is
            ' treated as a number.
            objecq = "select noofpages from pagecodes where pagecode=" & dspage.Tables(0).Rows(0)("pagecode") & ""
            pdspagecount = conn.getqueryresult(objecq)
            ' If pagecodes has no row for this pagecode, Rows(0) raises an exception and the
            ' handler stops before cmbpageno is filled.
            strmaxpage = pdspagecount.Tables(0).Rows(0)(0)
            editionpages = dspage.Tables(0).Rows(0)(0)
        End If

        ' Adds the page numbers 1 through strmaxpage as integer items, so 12 pages gives the items
        ' 1 to 12.
        For i = 1 To CInt(strmaxpage)
            cmbpageno.Items.Add(i)
        Next
        ' The division is floating-point, so 12 pages gives 0.75 and 40 pages gives 2.5. The value
        ' kept depends on Loopcount's declared type.
        Loopcount = strmaxpage / 16
        ' Viewing restarts at the first group of pages each time a new edition is chosen.
        VarCurrentpage = 0
        stredition = ""

        stredition = dspage.Tables(0).Rows(0)(0)

        ' ad_date records the date in dtfrom at the moment of selection. Changing the date later
        ' does not update it until an edition is picked again.
        ad_date = dtfrom.Value
        ' An empty edition description leaves both panel sets as they were and calls neither
        ' showpages nor show_ad_pages.
        If dspage.Tables(0).Rows(0)(0).ToString = "" Then

        Else
            ' Both calls get the same description and the pagecode converted with CInt. The plain
            ' set is filled first, then the _Ad_ set.
            showpages(dspage.Tables(0).Rows(0)(0).ToString, CInt(dspage.Tables(0).Rows(0)(1).ToString))
            show_ad_pages(dspage.Tables(0).Rows(0)(0).ToString, CInt(dspage.Tables(0).Rows(0)(1).ToString))

            ProgressBar1.Value = 0
            dspage.Dispose()
        End If



    End Sub

End Class
