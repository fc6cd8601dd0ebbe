' This partial form class counts words and characters in the story box, fills the keyboard and
' style lists, keeps the three column boxes consistent with each other, inserts text and fonts
' into the story and heading boxes, and saves a story. The two timers share form-level state: the
' counting timer writes NoOfWords, and the load timer fills cmbKeyBoard and Combo1 once and then
' turns itself off. The column boxes form a chain: a change in txtCols rewrites txtColEnd and
' txtColStart, and each of those TextChanged handlers clamps its own value. Saving checks the
' heading boxes and the story first. It then either saves directly when tpsave is set, or shows
' frmSaveParam as a modal dialog and returns SavedSTYString, "Cancel" or "Error".
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.Compatibility
Imports INIFile
Imports System.IO
Imports System.Threading
Imports vb = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal
Imports System.Web.Services.Protocols
Imports MySql.Data.MySqlClient
Partial Class frmtestvb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Trims the story box in place and counts words: a non-empty story starts at 1, and each space
    ''' or line feed adds one unless the next character is a space or carriage return (a space
    ''' followed by a line feed still counts). For example, "a b  c" counts 1, then the space before
    ''' b gives 2, the first of the double spaces is skipped, and the space before c gives 3.
    ''' </summary>
    Private Sub TimerCountWords_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerCountWords.Tick

        ' On any error only the partial count reaches txtWords, and txtChars and NoOfWords keep
        ' their previous values.
        On Error GoTo Ovrflow
        Dim slen As Integer
        Dim sl1 As Integer
        Dim stxt As String
        Dim i As Integer
        Dim scount As Object
        Dim otherhead As Integer

        scount = 0
        text1.Text = Trim(text1.Text)
        stxt = Trim(text1.Text)
        slen = Len(Trim(stxt))

        If slen > 0 Then
            scount = 1
        Else
            txtWords.Text = 0
            Exit Sub
        End If

        For i = 1 To slen - 1
            If Mid(stxt, i, 1) = " " Then
                If Mid(stxt, i + 1, 1) = " " Or Mid(stxt, i + 1, 1) = Chr(13) Then
                Else
                    scount = scount + 1
                End If
            End If
            If Mid(stxt, i, 1) = Chr(10) Then
                If Mid(stxt, i + 1, 1) = Chr(13) Or Mid(stxt, i + 1, 1) = " " Then
                Else
                    scount = scount + 1
                End If
            End If
        Next i

        sl1 = InStrRev(stxt, vbNewLine)

        txtWords.Text = scount
        ' Heading boxes 1 to NoOfHeadlineBoxes add their untrimmed lengths to the trimmed story
        ' length; box 0 is not counted.
        For i = 1 To NoOfHeadlineBoxes
            otherhead = otherhead + Len(RichHeading.Item(i).Text)
        Next
        txtChars.Text = Len(Trim(text1.Text)) + otherhead
        NoOfWords = CInt(scount)
        Exit Sub

Ovrflow:
        If Err.Number = 91 Then
        End If
        txtWords.Text = scount
    End Sub

    ''' <summary>
    ''' One-shot start-up: the four-colour keyboard layouts are offered only when dkey1d is set,
    ''' Roman is always added, and the default comes from defkey or falls back to "Roman".
    ''' </summary>
    Private Sub TimerLoad_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerLoad.Tick
        On Error Resume Next
        'Set defaults values

        If (dkey1d = True) Then
            cmbKeyBoard.Items.Add("4CRemington")
            cmbKeyBoard.Items.Add("4CPhonetic")
            cmbKeyBoard.Items.Add("4CLinotype")
            cmbKeyBoard.Items.Add("4CLinguist")
            cmbKeyBoard.Items.Add("4CAlternate")
        End If
        cmbKeyBoard.Items.Add("Roman")

        If Trim(defkey) = "" Then
            cmbKeyBoard.Text = "Roman"
        Else
            cmbKeyBoard.Text = Trim(defkey)
        End If

        Dim i As Short

        Dim datastr() As String

        Dim datastr2() As String

        Dim strcombobold As String
        Dim strcombonumber As String

        Dim font0 As Object : font0 = 30
        ' Style names come from SETUP.INI, section Quark, under keys built from the column count,
        ' for example "col3" and "coln3"; "NA" is the value returned when the key is absent.
        strcombobold = sgetini(inipath & "SETUP.INI", "Quark", "col" & txtCols.Text, "NA")
        strcombonumber = sgetini(inipath & "SETUP.INI", "Quark", "coln" & txtCols.Text, "NA")

        If strcombobold <> "" And strcombobold <> "NA" Then
            Combo1.Items.Clear()

            datastr = Split(strcombobold, ",")
            datastr2 = Split(strcombonumber, ",")
            ' ".bodylaser" always comes first, carrying 10 as item data.
            Combo1.Items.Add(New VB6.ListBoxItem(".bodylaser", 10))

            ' First entry becomes Heading, last Shoulder, second-to-last SubHead, and others take
            ' the name at the same index in the "coln" list while the index is below its upper
            ' bound, else "bold" plus the value; empty entries are skipped. For example, col
            ' "12,14,16,18" with coln "A,B,C" gives Heading, B, SubHead, Shoulder.
            For i = LBound(datastr) To UBound(datastr)
                If datastr(i) <> "" Then
                    If i = LBound(datastr) Then
                        Combo1.Items.Add("Heading")
                    ElseIf i = UBound(datastr) - 1 Then
                        Combo1.Items.Add("SubHead")
                    ElseIf i = UBound(datastr) Then
                        Combo1.Items.Add("Shoulder")
                    Else
                        If i < UBound(datastr2) Then
                            Combo1.Items.Add(datastr2(i))
                        Else
                            Combo1.Items.Add("bold" & datastr(i))
                        End If

                    End If
                End If
            Next i
        Else
            ' With no usable INI entry, a fixed list is used, each item carrying the number in its
            ' name as item data.
            Combo1.Items.Clear()
            Combo1.Items.Add(New VB6.ListBoxItem(".bodylaser", 10))
            Combo1.Items.Add(New VB6.ListBoxItem("12bold", 12))
            Combo1.Items.Add(New VB6.ListBoxItem("14bold", 14))
            Combo1.Items.Add(New VB6.ListBoxItem("16bold", 16))
            Combo1.Items.Add(New VB6.ListBoxItem("18bold", 18))
            Combo1.Items.Add(New VB6.ListBoxItem("20bold", 20))
            Combo1.Items.Add(New VB6.ListBoxItem("24bold", 24))
            Combo1.Items.Add(New VB6.ListBoxItem("28bold", 28))
            Combo1.Items.Add(New VB6.ListBoxItem("30bold", 30))
            Combo1.Items.Add(New VB6.ListBoxItem("34bold", 34))
            Combo1.Items.Add(New VB6.ListBoxItem("35bold", 35))
            Combo1.Items.Add(New VB6.ListBoxItem("36bold", 36))
            Combo1.Items.Add(New VB6.ListBoxItem("40bold", 40))
            Combo1.Items.Add(New VB6.ListBoxItem("41bold", 41))
            Combo1.Items.Add(New VB6.ListBoxItem("42bold", 42))
            Combo1.Items.Add(New VB6.ListBoxItem("45bold", 45))
            Combo1.Items.Add(New VB6.ListBoxItem("50bold", 50))

        End If
        ' Because of Resume Next, "Introbox" is appended after either branch even if a step above
        ' failed.
        Err.Clear()
        Combo1.Items.Add("Introbox")

        ' Disabling the timer keeps the lists from being appended to again on later ticks.
        TimerLoad.Enabled = False
    End Sub
    ''' <summary>
    ''' Keeps the end column no greater than the column count; empty or non-numeric text makes
    ''' CShort fail, and the jump to err1 leaves the box as typed.
    ''' </summary>
    Private Sub txtColEnd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtColEnd.TextChanged

        On Error GoTo err1
        If 1 = 1 Then
            If CShort(txtCols.Text) < CShort(txtColEnd.Text) Then
                txtColEnd.Text = txtCols.Text
            End If
            Exit Sub
        End If


err1:
5:
        Exit Sub

    End Sub

    Private Sub txtColEnd_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtColEnd.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo err1

        ' Only digits 48 to 57 and backspace 8 pass; every other key, Enter included, is zeroed
        ' here.
        If (KeyAscii < 48 Or KeyAscii > 57) And KeyAscii <> 8 Then
            KeyAscii = 0
        Else
            If KeyAscii <> 8 Then
                If InStr(1, "1234567890", Chr(KeyAscii)) = 0 Then
                    If KeyAscii = 13 Then SelectSize()
                    KeyAscii = 0
                End If
            End If
            If KeyAscii = 13 Then
                text1.Focus()
            End If
        End If
        ' A zeroed character marked Handled is dropped instead of being inserted.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

        Exit Sub
err1:

    End Sub

    ''' <summary>
    ''' This runs before the error handler is set, so the end column is always reset to the column
    ''' count; that assignment fires txtColEnd_TextChanged, which then finds the values equal.
    ''' </summary>
    Private Sub txtCols_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCols.TextChanged
        txtColEnd.Text = txtCols.Text
        On Error GoTo err1
        ' Setting txtColStart here fires its own handler, which can reset it again: with 3 columns
        ' and start 5, start becomes 3, then 3 >= end 3 resets it to 1.
        If CShort(txtCols.Text) < CShort(txtColStart.Text) Then
            txtColStart.Text = txtCols.Text
        End If
        If CShort(txtCols.Text) < CShort(txtColEnd.Text) Then
            txtColEnd.Text = txtCols.Text
        End If
        Exit Sub
err1:
5:

    End Sub

    ''' <summary>
    ''' Same digit-and-backspace filter as the other column boxes.
    ''' </summary>
    Private Sub txtCols_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCols.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If (KeyAscii < 48 Or KeyAscii > 57) And KeyAscii <> 8 Then
            KeyAscii = 0
        Else

        End If

        eventArgs.KeyChar = ChrW(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Start is capped at the column count and reset to 1 whenever it is not below the end column,
    ''' for example start 4 with end 4 becomes 1.
    ''' </summary>
    Private Sub txtColStart_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtColStart.TextChanged
        On Error GoTo err1
        If CShort(txtCols.Text) < CShort(txtColStart.Text) Then
            txtColStart.Text = txtCols.Text
        End If
        If CShort(txtColStart.Text) >= CShort(txtColEnd.Text) Then
            txtColStart.Text = 1
        End If
        Exit Sub

err1:
5:

    End Sub


    ''' <summary>
    ''' Same digit-and-backspace filter as the other column boxes.
    ''' </summary>
    Private Sub txtColStart_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtColStart.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If (KeyAscii < 48 Or KeyAscii > 57) And KeyAscii <> 8 Then
            KeyAscii = 0
        Else

        End If

        eventArgs.KeyChar = ChrW(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        Exit Sub


    End Sub
    ''' <summary>
    ''' Always appends at the end of the story, padded with two spaces before and one after.
    ''' </summary>
    Public Sub AppendToWriterText1(ByRef Text_Renamed As String)
        text1.Text = text1.Text & "  " & Text_Renamed & " "

    End Sub

    ''' <summary>
    ''' With the caret at position 0 the text goes on a new line at the end and the caret returns to
    ''' 0; otherwise it replaces the selection at the caret, and the caret is set back to the
    ''' insertion point, before the new text.
    ''' </summary>
    Public Sub AppendToWriterText(ByRef Text_Renamed As String)
        Dim txtstart As Object
        If text1.SelectionStart = 0 Then
            text1.SelectionStart = Len(text1.Text)
            text1.SelectedText = vbNewLine & Text_Renamed
            text1.SelectionStart = 0
        Else
            txtstart = text1.SelectionStart
            text1.SelectedText = Text_Renamed
            text1.SelectionStart = txtstart
        End If
    End Sub

    ''' <summary>
    ''' A size of 0, or none given, becomes 14; since fsize is ByRef, a caller's variable holding 0
    ''' is changed to 14. The font goes to the story box and to every heading box from index 0.
    ''' </summary>
    Public Sub setfonts(ByRef fontname As String, Optional ByRef fsize As Short = 0)


        If (fsize = 0) Then
            fsize = 14
        End If
        text1.Font = New Font(fontname, fsize)
        text1.SelectionFont = New Font(fontname, fsize)

        Dim Riheading As Short

        For Riheading = 0 To RichHeading.Count - 1 Step 1
            RichHeading.Item(Riheading).Font = New Font(fontname, fsize)
            RichHeading.Item(Riheading).SelectionFont = New Font(fontname, fsize)
        Next

    End Sub

    ''' <summary>
    ''' Mode 1 replaces the side panel's text, and any other mode appends it under two underscore
    ''' rules; a hidden panel is first laid out and shown by textset.
    ''' </summary>
    Public Function copypaste(ByRef mode As Short, ByRef strText As String)
        If txtRomanNews.Visible = True Then
            If mode = 1 Then
                txtRomanNews.Text = strText
            Else
                txtRomanNews.Text = txtRomanNews.Text & vbCrLf & "______________________" & vbCrLf & "______________________" & vbCrLf & strText
            End If
        Else
            If mode = 1 Then
                Call textset()
                txtRomanNews.Text = strText
            Else
                Call textset()
                txtRomanNews.Text = txtRomanNews.Text & vbCrLf & "______________________" & vbCrLf & "______________________" & vbCrLf & strText
            End If
        End If
    End Function

    ''' <summary>
    ''' Story width is 2.8/5, or 3.3/5 with xcam, of the form width less picLines; the panel fills
    ''' the rest less 25 or 50. For example, form 1000 and picLines 100 give story 504 and panel
    ''' 471, or 594 and 356 with xcam.
    ''' </summary>
    Public Function textset()
        text1.Width = (Me.Width - picLines.Width) / 5 * 2.8
        If xcam = True Then
            text1.Width = (Me.Width - picLines.Width) / 5 * 3.3
            txtRomanNews.Left = text1.Left + text1.Width
            txtRomanNews.Width = Me.Width - text1.Width - 50
        Else
            txtRomanNews.Left = text1.Left + text1.Width
            txtRomanNews.Width = Me.Width - text1.Width - 25
            txtRomanNews.Left = text1.Left + text1.Width
        End If
        txtRomanNews.Left = text1.Left + text1.Width
        txtRomanNews.Visible = True

        ChkHideText.Visible = True

        cmdEPrint.Visible = True
        ' Places Combo2 7 pixels to the right of the now-visible hide-text check box.
        Combo2.Left = ChkHideText.Left + ChkHideText.Width + 7

    End Function

    ''' <summary>
    ''' fillword runs before the error handler is installed, so its errors are not caught here.
    ''' </summary>
    Public Function SaveSTYFormat() As String

        Call fillword()
        On Error GoTo ErrHandler


        Dim iHdlCtr As Short

        Dim bHdlFound As Boolean

        ' Box 0 is not checked; a box counts as deleted when its index appears between commas in
        ' DeletedRichHeadings, for example ",3,". A heading is found when the box's label contains
        ' "Head".
        For iHdlCtr = 1 To RichHeading.Count - 1
            ' Every heading box still in use must be filled, and at least one must be a heading
            If InStr(1, DeletedRichHeadings, "," & iHdlCtr & ",", CompareMethod.Text) = 0 Then
                If Len(Replace(RichHeading.Item(iHdlCtr).Text, vbNewLine, "")) = 0 Then
                    MsgBox("You cont leve hading blank")
                    ' These early exits return Nothing, not "Cancel", so callers must treat an
                    ' empty result as a cancel too.
                    Exit Function
                End If

                If InStr(lblHeading.Item(iHdlCtr).Text, "Head") > 0 Then   ' Checking for heading box
                    bHdlFound = True
                End If
            End If
        Next

        Dim iss As Object : iss = text1.SelectionStart      ' Used to store the current position of cursor placed in story box

        FinalFileSaved = True

        ' SelectionFont is Nothing when the selection mixes fonts; rtfarial is only ever set to
        ' True here, never cleared.
        If text1.SelectionFont Is Nothing Then
            rtfarial = True
        ElseIf text1.SelectionFont.Name = "Times New Roman" Or text1.SelectionFont.Name = "MS Sans Serif" Then   ' Checking for Default Fonts
            rtfarial = True

        End If
        text1.SelectionStart = iss

        ' Do not allow saving when no story is typed
        If Trim(text1.Text) = "" Then
            MsgBox("You have to make a story")
            Exit Function
        End If

        ' A story without any space cannot be saved
        If InStr(text1.Text, " ") = 0 Then
            MsgBox("Invalid File Format")
            Exit Function
        End If

        ' Do not allow saving a story without any heading
        If Not bHdlFound Then
            MsgBox("You have to make a heading")
            Exit Function
        End If

        ' Direct save path: BoldSave then SaveFile, and the caret is restored before returning
        ' whatever SavedSTYString then holds.
        If tpsave = True Then
            Dim pos As Integer
            pos = text1.SelectionStart

            Call BoldSave()
            Call SaveFile()
            text1.Enabled = True
            text1.SelectionStart = pos

            Return SavedSTYString

        End If

        text1.Focus()
        chkShowHideHeadings.CheckState = CheckState.Unchecked
        If Len(Trim(text1.Text)) = 0 Then
            MsgBox("Please make a story to save it!", MsgBoxStyle.Exclamation, "No Story")
            Return "Cancel"
        End If
        Dim Counter, flag As Short
        ' Second check over visible boxes from index 0; flag counts visible boxes, and a blank one
        ' returns "Cancel".
        For Counter = 0 To RichHeading.Count - 1
            If RichHeading.Item(Counter).Visible Then
                flag = flag + 1
                If Len(Trim(RichHeading(Counter).Text)) = 0 Then
                    MsgBox("Heading No " & CShort(Counter) & " is blank. Please make a heading.", MsgBoxStyle.Information)
                    Return "Cancel"
                End If
            End If
        Next
        If flag < 1 Then
            MsgBox("Please make a heading to proceed.", MsgBoxStyle.Information, "Heading?")
            Return "Cancel"
        End If


        Dim loaded, strtitle, suno, sfcheck, SavedSTY, SelectedDate As Object
        loaded = False
        strtitle = ""
        suno = False
        sfcheck = SavedSTYString
        SavedSTY = False
        ' Empty the values
        KeywordsVal = ""
        RefrencesVal = ""
        PriorityVal = ""
        CategoryVal = ""
        SubmitionDate2 = Today
        SelectedDate = Today
        SubcatVal = ""
        CentersVal = ""
        SlugVal = ""

        Dim dumy As Object
        ' The new dialog receives the page and edition strings, uses the story font at size 12,
        ' and gets FormLoad called explicitly before it is shown.
        Dim frmstydis As New frmSaveParam        ' A new instance of the story details form
        frmstydis.pageass = pageass
        frmstydis.edstrcode = edstrcode
        frmstydis.pgstrtmp = pgstrtmp
        frmstydis.edstrtmp = edstrtmp
        frmstydis.edstr = edstr
        frmstydis.pagestr = pagestr
        frmstydis.titlestr = titlestr
        frmstydis.txtKeywords.Font() = New Font(text1.Font.Name, 12)
        frmstydis.txtReferences.Font() = New Font(text1.Font.Name, 12)
        frmstydis.txtSlug.Font() = New Font(text1.Font.Name, 12)

        If dumy = True Then
            frmstydis.chkTempSave.Visible = False
        Else
            frmstydis.chkTempSave.Visible = True
        End If

        frmstydis.FormLoad()

        ' Puts the dialog against the right edge of the primary screen, 2 pixels from the top.
        frmstydis.SetBounds(Screen.PrimaryScreen.Bounds.Width - frmstydis.Width, 2, frmstydis.Width, frmstydis.Height)
        ' Prefill the slug
        If gslug <> "" Then
            frmstydis.txtSlug.Text = gslug
            If suno = False Then
                frmstydis.txtSlug.Enabled = False
            End If
        Else
            If (RichHeading.Count > 1) Then
                frmstydis.txtSlug.Text = RichHeading.Item(1).Text
            Else
                frmstydis.txtSlug.Text = ""
            End If
            frmstydis.txtSlug.Enabled = True

        End If


        frmstydis.ShowDialog()             ' Show Story details form as modal dialog

        SavedSTYString = sfcheck
        frmstydis.Dispose()

        ' The story box stays disabled only on the successful return; the cancel, empty and error
        ' paths enable it again.
        text1.Enabled = False


        If loaded = True Then
            loaded = False
            SaveSTYFormat = "Cancel"
            text1.Enabled = True
            Exit Function
        End If

        If SavedSTYString = "Cancel" Or SavedSTYString = "" Then
            text1.Enabled = True
            Exit Function

        ElseIf SavedSTYString = "Error" Then
            text1.Enabled = True
            Return "Error"
        Else
            Return SavedSTYString
        End If
        Exit Function

' Any runtime error after the handler is set shows its description and returns "Cancel".
ErrHandler:
5:
        MsgBox(Err.Description)
        SaveSTYFormat = "Cancel"
    End Function

    ''' <summary>
    ''' Only the second argument is used, copied into ex.
    ''' </summary>
    Public Function setseting(ByRef fsize As Short, ByRef sx As Boolean)
        ex = sx


    End Function
End Class
