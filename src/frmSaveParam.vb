' Collects a story's save parameters and hands them to frmtestvb when the user saves: keywords,
' references, slug, priority, categories, subcategories, centers, submission date and page
' choices. The caller fills the public strings and pageass, then calls FormLoad. FormLoad lays out
' the form and fills the edition, page and group list views and the category and center lists.
' Option1, Option2 and Option3 switch between those lists. Double-clicking an edition or a group
' opens a drill-down list, ListView5 or ListView4, whose checks are copied into the page list
' (ListView1). Saving, cancelling and closing all hide the form instead of destroying it, so the
' same instance and its control state are reused.
#Region "Imports Statements"
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports MySql.Data.MySqlClient
Imports system.IO
Imports system.Configuration
#End Region
Friend Class frmSaveParam
    Inherits System.Windows.Forms.Form

#Region "Class-Levels Declaration Section"
    Public F As Form

    ''' <summary>
    ''' Records how the dialog ended: "Cancel" when it is cancelled or closed, and an empty string
    ''' after a save.
    ''' </summary>
    Dim SavedSTYString As String

    ''' <summary>
    ''' Entries shaped "a^b;p1,p2,...", which supfill and Combo1_Click split at the first ';' into a
    ''' '^'-separated head and a comma-separated page list.
    ''' </summary>
    Dim sdarray() As String
    ''' <summary>
    ''' Same entry shape as sdarray, read by edfill and by Combo1_Click when Option1 is on.
    ''' </summary>
    Dim edarray() As String
    ' The list view's Tag property can take any value.

    Private Const lvwTag As Short = 2

    ''' <summary>
    ''' Chooses the layout in FormLoad: False hides Frame1 and uses the short form, True shows
    ''' Frame1 and uses the tall form.
    ''' </summary>
    Public pageass As Boolean

    Public edstrcode As String

    ''' <summary>
    ''' Inputs that FormLoad reads, so they must be set before it is called. edstr, pagestr and
    ''' titlestr list the available editions, pages and groups, separated by ';'. edstrtmp and
    ''' pgstrtmp hold the earlier selections, with H or M priority markers.
    ''' </summary>
    Public pgstrtmp, edstrtmp, edstr, pagestr, titlestr As String
#End Region
#Region "Form Load Event"

    ''' <summary>
    ''' Runs on the Load event only. It resets the two check boxes, sets the submission date, and
    ''' builds the desk list from DeskList entries shaped "x:y;".
    ''' </summary>
    Private Sub frmSaveParam_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim DeskList As String = ""
        Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkLocalSave.CheckState = System.Windows.Forms.CheckState.Unchecked
        Dim sbarray, str3 As Object
        Dim i As Short
        Dim PubError As Boolean = False
        'SECTION 1------------------------------------------------------------------------------------------------
        On Error GoTo dep
        desk1.Items.Clear()

        ' Before 04:00 the submission date defaults to the previous day, because one day is
        ' subtracted from the OLE date. At 02:30 the picker therefore shows yesterday; at 04:00 or
        ' later it shows today.
        If DateAndTime.Hour(TimeOfDay) < 4 Then
            Me.DTPickerSubmit.Value = DateTime.FromOADate(DateAndTime.Today.ToOADate - 1)
        Else
            Me.DTPickerSubmit.Value = DateAndTime.Today
        End If

        ' MinDate is set after Value, so the default date is the earliest one the user can pick.
        Me.DTPickerSubmit.MinDate = Me.DTPickerSubmit.Value

        If Trim(DeskList) <> "" Then
            desk1.Text = "select a desk"
            sbarray = Split(DeskList, ";")
            Err.Clear()
            ' The loop stops at UBound - 1, which drops the final element; a trailing ';' in
            ' DeskList leaves that element empty.
            For i = LBound(sbarray) To UBound(sbarray) - 1
                str3 = Split(sbarray(i), ":")
                ' The part after the colon becomes the visible item text, and the part before it
                ' becomes the item's data.
                desk1.Items.Add(New VB6.ListBoxItem(str3(1), str3(0)))
                desk1.Visible = True
            Next
        Else
            desk1.Visible = False
        End If

        Exit Sub
' Any error in the Load handler jumps here, shows the message, and skips every remaining step of
' the handler.
dep:
        MsgBox("an error occured due to envoirmantal variable")
    End Sub
#End Region
#Region "FormLoad"

    ''' <summary>
    ''' Public and not tied to an event, so it runs only when called, after the public strings and
    ''' pageass are set. It sizes the form, fills the list views, loads categories and centers, and
    ''' enables cmdSave only if those two loads raised no error.
    ''' </summary>
    Public Sub FormLoad()
        Dim Check As Object = NameCodeList("select description, categorycode from category order by description")
        Dim CenterList As Object = NameCodeList("select description, centercode from centers order by description")
        Dim intTempIndex As Short
        Dim resized As Object
        Dim reterror As Boolean
        Dim z As Object
        Dim keywrod As Object
        Dim prp As Object
        Dim savedtmp As Object
        Dim AllCat As Object
        Dim AllCenter As Object
        Dim edlist As Object
        Dim ttltmp As Object
        Dim kk As Object

        Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkLocalSave.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' From here on, a failing statement is skipped and execution continues. The Err.Number
        ' checks after the category and center fills are what surface those failures to the user.
        On Error Resume Next
        SavedSTYString = savedtmp
        Dim topgap As Short
        ' Short layout: Frame1 is hidden, and the buttons, check boxes and desk list share one row
        ' at 4425 twips. With xcam set, topgap is 250, so the row moves to 4175 twips and the form
        ' to 5150.
        If Not pageass Then
            topgap = 0
            If xcam Then
                topgap = 250
                resized = True
                ' Each height is converted to twips, reduced by 250 and converted back to pixels,
                ' so all five controls shrink by the same physical amount.
                Frame1.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame1.Height) - 250)
                ListView1.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ListView1.Height) - 250)
                ListView2.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ListView2.Height) - 250)
                ListView3.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ListView3.Height) - 250)
                ListView4.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ListView4.Height) - 250)
            End If
            Frame1.Visible = False
            ' All controls in the bottom row get the same Top, so they stay aligned.
            cmdCancel.Top = VB6.TwipsToPixelsY(4425 - topgap)
            cmdSave.Top = VB6.TwipsToPixelsY(4425 - topgap)
            chkLocalSave.Top = VB6.TwipsToPixelsY(4425 - topgap)
            desk1.Top = VB6.TwipsToPixelsY(4425 - topgap)
            chkTempSave.Top = VB6.TwipsToPixelsY(4425 - topgap)
            Me.Height = VB6.TwipsToPixelsY(5400 - topgap)
        Else
            ' Tall layout with Frame1 shown. With xcam set, topgap is 900, so cmdCancel sits at
            ' 5670 twips and the form height is 6465, while the list views shrink by only 250.
            topgap = 0
            If xcam Then
                topgap = 900
                If resized = True Then GoTo 61
                resized = True
                Frame1.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame1.Height) - 250)
                ListView1.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ListView1.Height) - 250)
                ListView2.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ListView2.Height) - 250)
                ListView3.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ListView3.Height) - 250)
                ListView4.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ListView4.Height) - 250)
            End If
61:
            chkLocalSave.Left = VB6.TwipsToPixelsX(1515)
            chkLocalSave.Top = VB6.TwipsToPixelsY(6525 - topgap)
            ' desk1 is shifted left by topgap rather than up, and its Top stays at 6525.
            desk1.Left = VB6.TwipsToPixelsX(-15 - topgap)
            desk1.Top = VB6.TwipsToPixelsY(6525)
            chkTempSave.Left = VB6.TwipsToPixelsX(210)
            chkTempSave.Top = VB6.TwipsToPixelsY(6510 - topgap)
            cmdCancel.Left = VB6.TwipsToPixelsX(3915)
            cmdCancel.Top = VB6.TwipsToPixelsY(6570 - topgap)
            cmdSave.Left = VB6.TwipsToPixelsX(2925)
            cmdSave.Top = VB6.TwipsToPixelsY(6585 - topgap)
            Me.Height = VB6.TwipsToPixelsY(7365 - topgap)
            Frame1.Visible = True
        End If

        ListView2.LabelEdit = False
        ListView2.Items.Clear()
        ListView2.View = System.Windows.Forms.View.Details
        ListView1.LabelEdit = False
        ListView1.Items.Clear()
        ListView1.View = System.Windows.Forms.View.Details
        ListView3.LabelEdit = False
        ListView3.Items.Clear()
        ListView3.View = System.Windows.Forms.View.Details
        ListView4.LabelEdit = False
        ListView4.Items.Clear()
        ListView4.View = System.Windows.Forms.View.Details
        ' Column widths are fractions of the list width in twips: editions and groups split 2/3
        ' and 1/3, pages split 1/4, 1/2 and 1/4.
        ListView2.Columns.Add("", "Edition", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView2.Width) / 3 * 2)))
        ListView2.Columns.Add("", "Priorty", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView2.Width) / 3 * 1)))
        ListView1.Columns.Add("", "PageNo", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView1.Width) / 4)))
        ListView1.Columns.Add("", "Title", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView1.Width) / 2)))
        ListView1.Columns.Add("", "Priorty", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView1.Width) / 4)))
        ListView3.Columns.Add("", "Group", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView3.Width) / 3 * 2)))
        ListView3.Columns.Add("", "Priorty", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView3.Width) / 3 * 1)))
        ' ListView4's columns are sized from ListView1's width, so the group drill-down lines up
        ' with the page list.
        ListView4.Columns.Add("", "PageNo", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView1.Width) / 4)))
        ListView4.Columns.Add("", "Title", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView1.Width) / 2)))
        ListView4.Columns.Add("", "Priorty", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView1.Width) / 4)))

        Dim arr() As String
        Dim sbarray1() As String
        Dim d As Object
        Dim rcode As String
        Dim q() As String
        Dim tmp As Object
        Dim pgarr() As String
        Dim counterc2 As Short
        Dim ss1arr() As String

        ' Each ';'-separated edstr entry is split at its first '^'. For "AB^Xyz", InStr gives 3,
        ' so VBLEFT receives 2 for the item text and VBRIGHT receives 6 - 3 = 3 for the item key.
        If edstr <> "" Then
            q = Split(edstr, ";")
            For z = LBound(q) To UBound(q)
                tmp = ListView2.Items.Add(VBRIGHT(q(z), Len(q(z)) - InStr(q(z), "^")), VBLEFT(q(z), InStr(q(z), "^") - 1), "")
                ' An edition counts as previously chosen if edstrtmp contains its text up to and
                ' including the '^'. An H or M right after that prefix sets High or Medium; a
                ' chosen edition with neither marker gets Low, and so does an unchosen one.
                If InStr(" " & edstrtmp, VBLEFT(q(z), InStr(q(z), "^"))) > 0 Then
                    tmp.Checked = True
                    If InStr(" " & edstrtmp, VBLEFT(q(z), InStr(q(z), "^")) & "H") > 0 Then
                        tmp.SubItems.Add("High")
                    Else
                        If InStr(" " & edstrtmp, VBLEFT(q(z), InStr(q(z), "^")) & "M") > 0 Then
                            tmp.SubItems.Add("Medium")
                        Else
                            tmp.SubItems.Add("Low")
                        End If
                    End If
                Else
                    tmp.SubItems.Add("Low")
                End If
            Next
        End If

        ' Page entries are '~'-separated. The whole entry becomes the item key, field 1 the item
        ' text and field 2 the second column, so DONE_Click and the drill-downs can find pages by
        ' key.
        If pagestr <> "" Then
            q = Split(pagestr, ";")
            For z = LBound(q) To UBound(q)
                pgarr = Split(q(z), "~")
                ' Entries with fewer than three fields, such as "a~b", are skipped.
                If Not UBound(pgarr) < 2 Then
                    tmp = ListView1.Items.Add(q(z), pgarr(1), "")
                    tmp.SubItems.Add(pgarr(2))
                    ' A page counts as previously chosen if pgstrtmp contains "field0~field1", and
                    ' the priority comes from a "~H" or "~M" after it.
                    If InStr(" " & pgstrtmp, pgarr(0) & "~" & pgarr(1)) > 0 Then
                        tmp.Checked = True
                        If InStr(" " & pgstrtmp, pgarr(0) & "~" & pgarr(1) & "~H") > 0 Then
                            tmp.SubItems.Add("High")
                        Else
                            If InStr(" " & pgstrtmp, pgarr(0) & "~" & pgarr(1) & "~M") > 0 Then
                                tmp.SubItems.Add("Medium")
                            Else
                                tmp.SubItems.Add("Low")
                            End If
                        End If
                    Else
                        tmp.SubItems.Add("Low")
                    End If
                End If
            Next
        End If

        ' Groups use the same '^' split as editions. The key is the 1-based position, the text is
        ' the part after '^', and the part before it is passed as the image key.
        If titlestr <> "" Then
            q = Split(titlestr, ";")
            For z = LBound(q) To UBound(q)
                tmp = ListView3.Items.Add(CStr(z + 1), VBRIGHT(q(z), Len(q(z)) - InStr(q(z), "^")), VBLEFT(q(z), InStr(q(z), "^") - 1))
                If InStr(" " & ttltmp, VBLEFT(q(z), InStr(q(z), "^"))) > 0 Then
                    tmp.Checked = True
                    If InStr(" " & ttltmp, VBLEFT(q(z), InStr(q(z), "^")) & "H") > 0 Then
                        tmp.SubItems(1) = "High"
                    Else
                        If InStr(" " & ttltmp, VBLEFT(q(z), InStr(q(z), "^")) & "M") > 0 Then
                            tmp.SubItems(1) = "Medium"
                        Else
                            tmp.SubItems(1) = "Low"
                        End If
                    End If
                Else
                    tmp.SubItems(1) = "Low"
                End If
            Next
        End If

        Err.Clear()
        Option2.Checked = True
        d = chkLocalSave

        ' Removes one trailing ';' so Split does not produce an empty last entry: "A,1;B,2;"
        ' becomes "A,1;B,2" and yields two categories.
        If VBRIGHT(Check, 1) = ";" Then Check = Mid(Check, 1, Len(Check) - 1)

        '    Fill category's Listbox control from the CATEGORY array.
        arr = Split(Check, ";")
        lstcategory1.Items.Clear()
        For kk = 0 To UBound(arr)
            lstcategory1.Items.Add(arr(kk))
        Next

        lstCategory.Items.Clear()
        Dim DeskList2 As String
        ' The default category comes from the deval value under [LOGIN] in SETUP.INI, which sits
        ' next to the executable.
        DeskList2 = Application.StartupPath & "\SETUP.INI"
        rcode = sgetini(DeskList2, "LOGIN", "deval", "")
        For kk = 0 To lstcategory1.Items.Count - 1
            ' lstCategory shows the part of each entry before the first comma, and lstcategory1
            ' keeps the full entry at the same index. The two lists must stay index-aligned for
            ' the code lookups below and for lstCategory_SelectedIndexChanged.
            lstCategory.Items.Insert(kk, VBLEFT(VB6.GetItemString(lstcategory1, kk), InStr(1, VB6.GetItemString(lstcategory1, kk), ",") - 1))
            If rcode = VBLEFT(VB6.GetItemString(lstcategory1, kk), InStr(1, VB6.GetItemString(lstcategory1, kk), ",") - 1) Then intTempIndex = kk
        Next kk

        ' Any error raised while filling the categories ends up disabling cmdSave through
        ' reterror.
        If Err.Number > 0 Then
            MsgBox("Could not enter the categories.", MsgBoxStyle.Critical, "Categories")
            reterror = True
            Err.Clear()
        End If

        If Trim(AllCat) <> "" Then
            ss1arr = Split(AllCat, ",")
            For kk = 0 To UBound(ss1arr)
                For z = 0 To lstCategory.Items.Count - 1
                    ' Preselects each category whose text after the first comma equals one of the
                    ' comma-separated values in AllCat.
                    If VBRIGHT(VB6.GetItemString(lstcategory1, z), Len(VB6.GetItemString(lstcategory1, z)) - InStr(1, Trim(VB6.GetItemString(lstcategory1, z)), ",")) = ss1arr(kk) Then
                        lstCategory.SetSelected(z, True)
                    End If
                Next z
            Next kk
        End If

        Err.Clear()

        '    Fill center's drop down control from the center code array.
        If VBRIGHT(CenterList, 1) = ";" Then CenterList = Mid(CenterList, 1, Len(CenterList) - 1)
        sbarray1 = Split(CenterList, ";")
        lstcenters1.Items.Clear()
        lstCenters.Items.Clear()
        For kk = 0 To UBound(sbarray1)
            lstcenters1.Items.Add(Trim(sbarray1(kk)))
        Next
        ' -1 means no center matched. In that case the SetSelected call below raises an error,
        ' which the following check reports before disabling cmdSave.
        counterc2 = -1
        For kk = 0 To lstcenters1.Items.Count - 1
            lstCenters.Items.Insert(kk, VBLEFT(VB6.GetItemString(lstcenters1, kk), InStr(1, VB6.GetItemString(lstcenters1, kk), ",") - 1))
            ' Compares the number after the last comma of each center entry with centerd, both
            ' converted to Short. For "Main, 12", 12 is compared. A value that is not a number
            ' raises an error that the check below catches.
            If CType(Trim(VBRIGHT(VB6.GetItemString(lstcenters1, kk), Len(VB6.GetItemString(lstcenters1, kk)) - InStrRev(VB6.GetItemString(lstcenters1, kk), ",", -1, CompareMethod.Binary))), Short) = CType(Trim(centerd), Short) Then
                counterc2 = kk
            End If
        Next kk
        lstCenters.SetSelected(counterc2, True)

        If Err.Number > 0 Then
            MsgBox("Could not enter the Centers.", MsgBoxStyle.Critical, "Centers")
            reterror = True
            Err.Clear()
        End If

        If Trim(AllCenter) <> "" Then
            ss1arr = Split(AllCenter, ",")
            For kk = 0 To UBound(ss1arr)
                For z = 0 To lstCenters.Items.Count - 1
                    If VBRIGHT(VB6.GetItemString(lstcenters1, z), Len(VB6.GetItemString(lstcenters1, z)) - InStr(1, Trim(VB6.GetItemString(lstcenters1, z)), ",")) = ss1arr(kk) Then
                        lstCenters.SetSelected(z, True)
                    End If
                Next z
            Next kk
        End If

        ' Drops the first and last characters of the trimmed keywords, so a value wrapped in one
        ' delimiter on each side is shown bare.
        txtKeywords.Text = Mid(Trim(keywrod), 2, Len(keywrod) - 2)
        cmbPriority.Items.Clear()
        cmbPriority.Items.Add("Low")
        cmbPriority.Items.Add("Medium")
        cmbPriority.Items.Add("High")
        ' cmbPriority falls back to Low when prp is empty.
        If prp <> "" Then
            cmbPriority.Text = prp
        Else
            cmbPriority.Text = "Low"
        End If

        If reterror Then
            cmdSave.Enabled = False
        Else
            cmdSave.Enabled = True
        End If
        Option1.Checked = True
        ' Index 0 doubles as "no match", so a default category found at index 0 is not selected by
        ' this step.
        If intTempIndex <> 0 Then
            lstCategory.SetSelected(intTempIndex, True)
            lstcategory1.SetSelected(intTempIndex, True)
        End If
    End Sub
#End Region
#Region "Form closing event"
    '-------------------------------------------------------------------------------------------------------------
    Private Sub frmSaveParam_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is always turned into hiding. The instance and its control state survive, and
        ' SavedSTYString marks the result as cancelled.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        On Error Resume Next
        SavedSTYString = "Cancel"
        ' Cancel is a copy of eventArgs.Cancel, so it takes effect only when written back at the
        ' end.
        Cancel = True
        Me.Hide()
        Dim z As Object
        z = True
        eventArgs.Cancel = Cancel
    End Sub
#End Region
#Region "Save fucntion"

    Public Sub CmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        ' The parameters go back to the Writer (its ReturnProperties reads them); saveset(True) makes its
        ' next SaveSTYFormat write the story without asking again.
        frmtestvb.KeywordsVal = txtKeywords.Text
        frmtestvb.RefrencesVal = txtReferences.Text
        frmtestvb.SlugVal = txtSlug.Text
        frmtestvb.PriorityVal = cmbPriority.Text
        ' Each multi-select list sends the display text of its selected items joined by commas,
        ' for example "Sports,News"; an empty selection gives an empty string.
        frmtestvb.CategoryVal = Join(lstCategory.SelectedItems.Cast(Of Object).Select(Function(o) o.ToString).ToArray(), ",")
        frmtestvb.SubcatVal = Join(lstSubCategory.SelectedItems.Cast(Of Object).Select(Function(o) o.ToString).ToArray(), ",")
        frmtestvb.CentersVal = Join(lstCenters.SelectedItems.Cast(Of Object).Select(Function(o) o.ToString).ToArray(), ",")
        ' The date is sent as month/day/year with leading zeros, whatever the machine's regional
        ' settings.
        frmtestvb.SubmitionDate2 = Format(DTPickerSubmit.Value, "MM/dd/yyyy")
        frmtestvb.PagesVal = CheckedPages()
        frmtestvb.saveset(True)
        ' An empty SavedSTYString marks a completed save, as opposed to "Cancel".
        SavedSTYString = ""
        Me.Hide()
    End Sub
#End Region
#Region "Cancel event"

    ''' <summary>
    ''' Close passes through frmSaveParam_FormClosing, which cancels it and hides the form, so
    ''' Cancel also keeps the instance.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        SavedSTYString = "Cancel"
        Dim Unload As Object
        Unload = True : Me.Close()
    End Sub
#End Region

#Region "Key Events Declarations(slug, reference, priority, category, centers , subcategory , comboclick)"

    ''' <summary>
    ''' KeyAscii is written back unchanged, so every keystroke reaches the slug box. The Handled
    ''' path applies only when KeyAscii is 0.
    ''' </summary>
    Private Sub txtSlug_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSlug.KeyPress
        Dim cmbFont, unicodemode, valid As Object
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error Resume Next
        Dim blocked As Object
        If blocked = True Then
        Else
            If unicodemode = True And cmbFont.Text <> "Roman" Then
            End If
            ' Backspace (8), Enter (13) and Space (32) bypass the character-set test.
            If Not (KeyAscii = 8 Or KeyAscii = 13 Or KeyAscii = 32) Then
                If InStr(1, "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQURSTVWXYZ1234567890^-=\~!@#$%&*()_+|~[];',./{}:<>?", ChrW(KeyAscii)) > 0 Or ChrW(KeyAscii) = """"c Or ChrW(KeyAscii) = "`"c Then
                    valid = False
                End If
            Else
            End If
        End If
        eventArgs.KeyChar = ChrW(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Any character found in skipchars is removed from it once and passes through without the
    ''' other checks.
    ''' </summary>
    Private Sub txtReferences_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtReferences.KeyPress
        Dim cmbFont, skipchars, unicodemode, blocked As Object
        Dim valid As Object
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error Resume Next
        If InStr(1, skipchars, ChrW(KeyAscii)) <> 0 Then
            skipchars = Replace(skipchars, ChrW(KeyAscii), "")
        Else
            If blocked = True Then
            Else
                If unicodemode = True And cmbFont.Text <> "Roman" Then
                End If
                If Not (KeyAscii = 8 Or KeyAscii = 13 Or KeyAscii = 32) Then
                    If InStr(1, "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQURSTVWXYZ1234567890^-=\~!@#$%&*()_+|~[];',./{}:<>?", ChrW(KeyAscii)) > 0 Or ChrW(KeyAscii) = """"c Or ChrW(KeyAscii) = "`"c Then
                        valid = False
                    Else
                    End If
                End If
            End If
        End If
        eventArgs.KeyChar = ChrW(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control by sending a Tab keystroke; the same pattern is used
    ''' in the other KeyUp handlers.
    ''' </summary>
    Private Sub txtReferences_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtReferences.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub cmbPriority_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbPriority.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub lstCategory_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lstCategory.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the subcategory lists for the selected category. Both lists are cleared first, so
    ''' entries from the previous category never remain.
    ''' </summary>
    Private Sub lstCategory_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCategory.SelectedIndexChanged
        lstSubCategory.Items.Clear()
        lstsubcategory1.Items.Clear()
        On Error Resume Next
        Dim z, AllSubCat As Object
        Dim catsub(), subarr() As String
        Dim subcats As Object = SubCategoryGroups()
        ' SubCategoryGroups returns one '^'-separated group per category, in the same order as
        ' lstCategory, so the selected index picks the group. Each group holds ';'-separated
        ' "name,code" entries.
        subarr = Split(subcats, "^")
        catsub = Split(subarr(lstCategory.SelectedIndex), ";")
        Dim selarr() As String
        Dim kk As Object
        ' A group of four characters or fewer counts as having no subcategories, and both
        ' subcategory lists are hidden and disabled.
        If Len(subarr(lstCategory.SelectedIndex)) > 4 Then
            lstSubCategory.Enabled = True
            lstSubCategory.Visible = True
            lstsubcategory1.Enabled = True
            lstsubcategory1.Visible = True
            For kk = 0 To UBound(catsub)
                lstsubcategory1.Items.Add(Trim(catsub(kk)))
            Next
            For kk = 0 To lstsubcategory1.Items.Count - 1
                lstSubCategory.Items.Add(VBLEFT(VB6.GetItemString(lstsubcategory1, kk), InStr(1, VB6.GetItemString(lstsubcategory1, kk), ",") - 1))
            Next
            If Trim(AllSubCat) <> "" Then
                selarr = Split(AllSubCat, ",")
                For kk = 0 To UBound(selarr)
                    For z = 0 To lstSubCategory.Items.Count - 1
                        If VBRIGHT(VB6.GetItemString(lstsubcategory1, z), Len(VB6.GetItemString(lstsubcategory1, z)) - InStr(1, Trim(VB6.GetItemString(lstsubcategory1, z)), ",")) = selarr(kk) Then
                            lstSubCategory.SetSelected(z, True)
                        End If
                    Next z
                Next kk
            End If
        Else
            lstSubCategory.Enabled = False
            lstSubCategory.Visible = False
            lstsubcategory1.Enabled = False
            lstsubcategory1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Enter in the centers list saves immediately instead of moving to the next control.
    ''' </summary>
    Private Sub lstCenters_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lstCenters.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error Resume Next
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            CmdSave_Click(cmdSave, New System.EventArgs())
        End If

    End Sub

    Private Sub lstSubCategory_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lstSubCategory.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Keys are ignored while the subcategory list is disabled, which happens when the category
        ' has no subcategories.
        If lstSubCategory.Enabled = False Then Exit Sub
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
#End Region
#Region "chkTempsave,chklocalsave checkchanged event,check1checkchanged,check2checkchanged event, listview1itemcheck events checkkeyup1,check keyup2,edfill,supfill functions"


    ''' <summary>
    ''' Local save and temp save exclude each other. Checking one clears the other, and unchecking
    ''' one does not check the other.
    ''' </summary>
    Private Sub chkLocalSave_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLocalSave.CheckStateChanged


        If chkLocalSave.CheckState = System.Windows.Forms.CheckState.Checked Then chkTempSave.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Sub

    Private Sub chkTempSave_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTempSave.CheckStateChanged


        If chkTempSave.CheckState = System.Windows.Forms.CheckState.Checked Then chkLocalSave.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Checking selects every center. Unchecking deselects only the center whose trailing number
    ''' equals centerd and leaves the other selections in place.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
        Dim i As Object
        Dim si As String

        If Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
            For i = 0 To lstCenters.Items.Count - 1
                lstCenters.SetSelected(CInt(i), True)
            Next i
        Else
            For i = 0 To lstCenters.Items.Count - 1
                si = VB6.GetItemString(lstcenters1, i)
                If CType(Trim(VBRIGHT(si, Len(VB6.GetItemString(lstcenters1, i)) - InStrRev(VB6.GetItemString(lstcenters1, i), ",", -1, CompareMethod.Binary))), Short) = CType(Trim(centerd), Short) Then
                    lstCenters.SetSelected(CInt(i), False)
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Checks or unchecks every page in ListView1 and every row in the ListView5 drill-down. Each
    ''' ListView5 change also goes through ListView5_ItemCheck.
    ''' </summary>
    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
        Dim i As Object


        If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
            For i = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Checked = True
            Next i
            For i = 0 To ListView5.Items.Count - 1
                ListView5.Items(i).Checked = True
            Next i
        Else
            For i = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Checked = False
            Next i
            For i = 0 To ListView5.Items.Count - 1
                ListView5.Items(i).Checked = False
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Mirrors a drill-down check onto the first ListView1 item with the same Name; the keys match
    ''' because ListView2_DoubleClick copies them.
    ''' </summary>
    Private Sub ListView5_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles ListView5.ItemCheck
        Dim i As Object
        Dim Item As System.Windows.Forms.ListViewItem = ListView5.Items.Item(eventArgs.Index)

        Item.Selected = True

        Dim item2 As Object
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items.Item(i).Name = Item.Name Then
                item2 = ListView1.Items.Item(i)
                Exit For
            End If
        Next

        ' NewValue is used because ItemCheck fires before the item's Checked property changes.
        If eventArgs.NewValue = CheckState.Checked Then
            If (item2 Is Nothing) Then
            Else
                item2.Checked = True
            End If
        Else
            If (item2 Is Nothing) Then
            Else
                item2.Checked = False
            End If
        End If

    End Sub
#End Region
#Region "Checkkeyup1, checkkeyup2 Functions"
    ''' <summary>
    ''' Enter (13) is turned into 0 here, so it is marked Handled and never reaches the keywords
    ''' box. The KeyUp handler then moves focus on.
    ''' </summary>
    Private Sub txtkeywords_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtKeywords.KeyPress
        Dim cmbFont, skipchars, unicodemode, valid As Object
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error Resume Next
        If InStr(1, skipchars, ChrW(KeyAscii)) <> 0 Then
            skipchars = Replace(skipchars, ChrW(KeyAscii), "")
        Else
            If unicodemode = True And cmbFont.Text <> "Roman" Then
                If InStr(1, "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQURSTVWXYZ1234567890^-=\~!@#$%&*()_+|~[];',./{}:<>?", ChrW(KeyAscii)) > 0 Or ChrW(KeyAscii) = """"c Or ChrW(KeyAscii) = "`"c Then
                    valid = False
                End If
                ' KeyAscii values 208, 200, 98, 99, 97, 90 and 212 force a repaint of the keywords
                ' box when unicodemode is on and the font is not Roman.
                If KeyAscii = "208" Or KeyAscii = "200" Or KeyAscii = "98" Or KeyAscii = "99" Or KeyAscii = "98" Or KeyAscii = "97" Or KeyAscii = "90" Or KeyAscii = "212" Then
                    txtKeywords.Refresh()
                End If
            End If
            If Not (KeyAscii = 8 Or KeyAscii = 13 Or KeyAscii = 32) Then
                If InStr(1, "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQURSTVWXYZ1234567890^-=\~!@#$%&*()_+|~[];',./{}:<>?", ChrW(KeyAscii)) > 0 Or ChrW(KeyAscii) = """"c Or ChrW(KeyAscii) = "`"c Then
                    valid = False
                Else
                End If
            End If
            If KeyAscii = 13 Then
                KeyAscii = 0
            Else
            End If
        End If
        eventArgs.KeyChar = ChrW(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtKeywords_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtKeywords.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
#End Region
#Region "Edfill Function"

    ''' <summary>
    ''' Rebuilds ListView1 with one row per page of each edarray entry "a^b;p1,p2". Pages are
    ''' restored as checked, with their priority, from edstrtmp markers of the form "b~p~" followed
    ''' by H or M.
    ''' </summary>
    Function edfill()
        ' Filling list view1
        On Error Resume Next

        ListView1.Items.Clear()
        ListView1.View = System.Windows.Forms.View.Details

        Dim z As Object
        Dim tmp As Object
        Dim ssd As Object
        Dim dd() As String
        Dim kk As Short

        For z = LBound(edarray) To UBound(edarray)
            ' The part before the first ';' is split on '^' into dd, and the part after it is
            ' split on ',' into the page list ssd.
            dd = Split(VBLEFT(edarray(z), InStr(edarray(z), ";") - 1), "^")
            ssd = Split(VBRIGHT(edarray(z), Len(edarray(z)) - InStr(edarray(z), ";")), ",")
            For kk = LBound(ssd) To UBound(ssd)
                ' The key is the 1-based entry number, so rows from the same entry share a key.
                ' The text "a~b~p" is what the drill-down matches on.
                tmp = ListView1.Items.Add(CStr(z + 1), dd(0) & "~" & dd(1) & "~" & ssd(kk), dd(0))

                tmp.SubItems(CType(1, Integer)) = ssd(kk)

                If InStr(" " & edstrtmp, dd(1) & "~" & ssd(kk) & "~") > 0 Then
                    tmp.Checked = True
                    If InStr(" " & edstrtmp, dd(1) & "~" & ssd(kk) & "~H") > 0 Then
                        tmp.SubItems(CType(2, Integer)) = "High"
                    Else
                        If InStr(" " & edstrtmp, dd(1) & "~" & ssd(kk) & "~M") > 0 Then
                            tmp.SubItems(CType(2, Integer)) = "Medium"
                        Else
                            tmp.SubItems(CType(2, Integer)) = "Low"
                        End If
                    End If
                Else
                    tmp.SubItems(CType(2, Integer)) = "Low"
                End If

                ' Exit For leaves only the inner page loop. Entries after index 100 each add just
                ' their first page, while the outer loop continues.
                If z > 100 Then
                    Exit For
                End If

            Next
        Next z
    End Function
#End Region
#Region "supfill Function"
    ''' <summary>
    ''' Like edfill but built from sdarray. Row text is "a~page", and every row starts unchecked at
    ''' Low priority.
    ''' </summary>
    Function supfill()
        ' Filling list view1
        On Error Resume Next
        On Error Resume Next

        ListView1.Items.Clear()
        ListView1.View = System.Windows.Forms.View.Details

        Dim i As Object
        Dim tmp As Object
        Dim ssd As Object
        Dim dd() As String
        Dim j As Short

        For i = LBound(sdarray) To UBound(sdarray)
            dd = Split(VBLEFT(sdarray(i), InStr(sdarray(i), ";") - 1), "^")
            ssd = Split(VBRIGHT(sdarray(i), Len(sdarray(i)) - InStr(sdarray(i), ";")), ",")
            For j = LBound(ssd) To UBound(ssd)
                tmp = ListView1.Items.Add(CStr(i + 1), dd(0) & "~" & ssd(j), dd(0))
                tmp.SubItems(CType(1, Integer)) = ssd(j)
                tmp.SubItems(CType(2, Integer)) = "Low"

                ' As in edfill, entries after index 100 contribute only their first page.
                If i > 100 Then
                    Exit For
                End If

            Next
        Next i
        Exit Function
    End Function
#End Region
#Region "ListView1_ItemClick"
    ''' <summary>
    ''' In ItemCheck, item.Checked still holds the old state. True therefore means the page is being
    ''' unchecked, and the first ListView2 edition whose text begins with the page's second column
    ''' is unchecked as well.
    ''' </summary>
    Private Sub ListView1_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles ListView1.ItemCheck
        Dim item As System.Windows.Forms.ListViewItem = ListView1.Items.Item(eventArgs.Index)
        Dim item3 As Object
        If item.Checked Then
            item3 = ListView2.FindItemWithText(item.SubItems(CType(1, Integer)).Text)
            If (item3 Is Nothing) Then
            Else
                item3.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only where called. For a checked row it shows frmPage
    ''' modally and writes frmPage.Priority into the third column, inserting that column if the row
    ''' has only two.
    ''' </summary>
    Private Sub ListView1_ItemClick(ByVal Item As System.Windows.Forms.ListViewItem)
        Dim frmPage As Object = New frmPage
        Dim frm As Object
        If Item.Checked = True Then

            frm = ""
            frmPage.Show(VB6.FormShowConstants.Modal) : frm = frmPage.Priority
            If Item.SubItems.Count > 2 Then
                Item.SubItems(CType(2, Integer)).Text = CStr(frm)
            Else
                Item.SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, CStr(frm)))
            End If

            frm = ""
        End If
    End Sub
#End Region
#Region "ListView2_Doubleclick"
    ''' <summary>
    ''' Opens the drill-down for the focused edition. ListView1 pages whose key contains the edition
    ''' text are copied into ListView5 with their checks and priority.
    ''' </summary>
    Private Sub ListView2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListView2.DoubleClick
        Dim s As String
        Dim k As Short
        Dim z As Object
        On Error Resume Next

        ListView5.Items.Clear()
        ListView5.CheckBoxes = True
        ListView5.LabelEdit = False
        ListView5.Columns.Add("", "", CInt(VB6.TwipsToPixelsX(330)))
        ListView5.Columns.Add("", "PageNo", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView5.Width) / 4)))
        ListView5.Columns.Add("", "Edition", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView5.Width) / 4)))
        ListView5.Columns.Add("", "Title", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView5.Width) / 4)))
        ListView5.Columns.Add("", "Priorty", CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ListView5.Width) / 4)))

        Dim Item As Object = ListView2.FocusedItem

        If (Item Is Nothing) Then
            Exit Sub

        End If
        If InStr(Item.Key, ",") > 0 Then
            Dim itm As Object = Item
            s = VBLEFT(itm.Key, InStr(Item.Key, ",") - 1)
        End If
        s = Item.Text
        ' Option2 is set before the visibility changes below. Its handler shows ListView1, so the
        ' later lines must run after it for ListView5 to be what stays on screen.
        Option2.Checked = True

        For k = 0 To ListView1.Items.Count - 1
            ' A plain substring test on the key, so an edition text that also appears inside
            ' another edition's keys pulls in those pages too.
            If InStr(ListView1.Items(k).Name, s) Then
                z = ListView5.Items.Add(ListView1.Items(k).Name, ListView1.Items(k).Text, "")
                ' A second column shaped "A\B\C" is spread as C, A, B across the PageNo, Edition
                ' and Title columns. Without a backslash, the whole value fills PageNo and Edition
                ' is left empty.
                If InStr(ListView1.Items(k).SubItems(1).Text, "\") > 0 Then

                    z.SubItems.Add(Split(ListView1.Items(k).SubItems(1).Text, "\")(2))
                    z.SubItems.Add(Split(ListView1.Items(k).SubItems(1).Text, "\")(0))
                    z.SubItems.Add(Split(ListView1.Items(k).SubItems(1).Text, "\")(1))
                Else
                    z.SubItems.Add(ListView1.Items(k).SubItems(1).Text)
                    z.SubItems.Add("")

                End If

                z.SubItems.Add(ListView1.Items(k).SubItems(2).Text)
                If ListView1.Items(k).Checked Then
                    z.Checked = True
                End If

            End If

        Next k
        ListView5.Visible = True
        ListView1.Visible = False
    End Sub

    Private Sub ListView2_ItemClick(ByVal Item As System.Windows.Forms.ListViewItem)
    End Sub
#End Region
#Region "ListView3_Dubleclick"
    ''' <summary>
    ''' Opens the drill-down for the focused group. s is the group text, a comma-separated list of
    ''' page prefixes.
    ''' </summary>
    Private Sub ListView3_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListView3.DoubleClick
        Dim s As String
        Dim k As Short
        Dim z As Object
        ListView4.Items.Clear()

        Dim Item As Object = ListView3.FocusedItem

        If (Item Is Nothing) Then
            Exit Sub
        End If
        s = Item.Text

        'IF PAGE-GROUP IS A SINGLE ONE THEN PUT THE RECORD IN PAGE-GROUP
        'LIST(LISTVIEW 3) FROM PAGE-DETAIL LIST
        For k = 0 To ListView1.Items.Count - 1
            ' A page matches if its key up to the last '~' appears in s followed by a comma, or
            ' ends exactly at the end of s. For s = "P1,P2", "P1~x" matches through "P1,", and
            ' "P2~y" matches because 4 + 2 - 1 = 5 = Len(s).
            If InStr(s, VBLEFT(ListView1.Items(k).Name, InStrRev(ListView1.Items(k).Name, "~") - 1) & ",") > 0 Or _
            InStr(s, VBLEFT(ListView1.Items(k).Name, InStrRev(ListView1.Items(k).Name, "~") - 1)) + _
            Len(VBLEFT(ListView1.Items(k).Name, InStrRev(ListView1.Items(k).Name, "~") - 1)) - 1 = Len(s) _
            Then
                ' The "v" & k key records the ListView1 index, which DONE_Click uses to write the
                ' checks back.
                z = ListView4.Items.Add("v" & CStr(k), ListView1.Items(k).Text, "")

                If ListView1.Items(k).Checked Then z.Checked = True
                z.SubItems(1) = ListView1.Items(k).SubItems(1).Text
                z.SubItems(2) = ListView1.Items(k).SubItems(2).Text
            End If

        Next k

        ListView3.Visible = False
        ListView4.Visible = True
        Option1.Visible = False
        Option2.Visible = False
        Option3.Visible = False
        DONE.Visible = True
    End Sub

    Private Sub ListView3_ItemClick(ByVal Item As System.Windows.Forms.ListViewItem)
        Dim frmPage As Object
        Dim frm As Object
        If Item.Checked = True Then
            frm = ""
            frmPage.Show(VB6.FormShowConstants.Modal)
            If Item.SubItems.Count > 1 Then
                Item.SubItems(1).Text = CStr(frm)
            Else
                Item.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, CStr(frm)))
            End If
            frm = ""
        End If
    End Sub
#End Region
#Region "listview4_itemclick"
    Private Sub ListView4_ItemClick(ByVal Item As System.Windows.Forms.ListViewItem)
    End Sub
#End Region
#Region "Option1,Option2,Option3_checkchange functions"

    ''' <summary>
    ''' Shows the edition list (ListView2) and hides the others and DONE.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        ' CheckedChanged also fires when a button turns off, including when the other handlers
        ' clear it. The Checked test makes only the button being turned on change the layout.
        If eventSender.Checked Then
            If Option1.Checked Then
                Option2.Checked = False
                Option3.Checked = False
                ListView1.Visible = False
                ListView2.Visible = True
                ListView3.Visible = False
                ListView4.Visible = False
                ListView5.Visible = False
                DONE.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the page list (ListView1). Unlike the other two handlers it leaves ListView5 as it is,
    ''' and ListView2_DoubleClick then hides ListView1 again.
    ''' </summary>
    Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        If eventSender.Checked Then
            If Option2.Checked Then
                Option1.Checked = False
                Option3.Checked = False
                ListView1.Visible = True
                ListView2.Visible = False
                ListView3.Visible = False
                ListView4.Visible = False
                DONE.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the group list (ListView3) and hides the edition and page lists and both drill-downs.
    ''' </summary>
    Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
        If eventSender.Checked Then
            If Option3.Checked Then
                Option1.Checked = False
                Option2.Checked = False
                ListView1.Visible = False
                ListView2.Visible = False
                ListView3.Visible = True
                ListView4.Visible = False
                DONE.Visible = False
                ListView5.Visible = False
            End If
        End If
    End Sub
#End Region
#Region "Combo1_click"

    ''' <summary>
    ''' Fills a page combo from the chosen entry of edarray (Option1 on) or sdarray (otherwise),
    ''' using the pages after the entry's first ';'. A negative ListIndex shows a prompt and stops.
    ''' </summary>
    Private Sub Combo1_Click()
        On Error Resume Next
        Dim Combo1, Combo2 As Object
        Dim s As Short
        Dim strtmpi(), sdtmp() As String
        Dim k As Object

        If Option1.Checked = True Then
            sdtmp = VB6.CopyArray(edarray)
            k = Combo1.ListIndex
            If k < 0 Then
                MsgBox("Plese select a Edition")
                Exit Sub
            End If

        Else
            sdtmp = VB6.CopyArray(sdarray)
            k = Combo1.ListIndex
            If k < 0 Then
                MsgBox("Plese select a Suppliment")
                Exit Sub
            End If
        End If

        strtmpi = Split(VBRIGHT(sdtmp(k), Len(sdtmp(k)) - InStr(sdtmp(k), ";")), ",")
        Combo2.Clear()
        For s = LBound(strtmpi) To UBound(strtmpi)
            Combo2.AddItem(strtmpi(s))
            ' The test comes after AddItem, so at most 102 pages (indices 0 to 101) are added.
            If s > 100 Then Exit For
        Next
        Combo2.Text = "Pageno"

    End Sub
#End Region

#Region "DONE In Load"

    ''' <summary>
    ''' Ends the group drill-down. Each checked ListView4 row marks its ListView1 page as checked
    ''' and copies its priority column back. Rows left unchecked do not change ListView1.
    ''' </summary>
    Private Sub DONE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DONE.Click
        DONE.Visible = False
        Option1.Visible = True
        Option2.Visible = True
        Option3.Visible = True

        Dim i As Object
        Dim s1, s2 As Object
        For i = 0 To ListView4.Items.Count - 1
            If ListView4.Items.Item(i).Checked = True Then
                ' Removing the "v" from the key leaves the ListView1 index, for example "v7" gives
                ' 7.
                s2 = Replace(ListView4.Items.Item(i).Name, "v", "")
                s1 = ListView1.Items.Item(CType(s2, Short))
                s1.Checked = True
                s1.SubItems(2) = ListView4.Items.Item(i).SubItems(2).Text
            End If
        Next i
        ListView4.Visible = False
        ListView3.Visible = True
    End Sub

#End Region
End Class
