' Spell-checking dialog that walks the words of a RichTextBox and stops at each word it cannot
' find in a word list, so the user can ignore it, change it, add it or set it up for automatic
' replacement. SpellCheck records the caret and calls cmdignore_Click, which calls SpellCheckFrom
' to scan forward. The first pass of a check loads dicthindi.txt into adhindi, stra2 and the
' stripped copy stra1, and later passes reuse them. When the scan reaches the end of the text,
' cmdignore_Click wraps to the start, checks up to the original caret, then calls Complete. The
' button handlers change the selection, ignorearr or the Replacearr/Replacewitharr pair and then
' resume through cmdignore_Click, while each change to txtWord rebuilds the suggestion list from
' stra1 and stra2.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmCheck
	Inherits System.Windows.Forms.Form
	'Declare working objects for Spell check
	Dim StrMessage As String
	''' <summary>
	''' stra2 holds the lines of dicthindi.txt. stra1 holds the same lines after SpellCheckFrom
	''' strips a fixed set of characters. None of the stripped characters is CR or LF, so both
	''' splits give the same line count, and stra1(j) and stra2(j) always refer to the same
	''' dictionary line.
	''' </summary>
	Dim stra1() As String
	Dim stra2() As String
	''' <summary>
	''' Full text of dicthindi.txt, used for the whole-line known-word test. cmdadd_Click appends to
	''' it, so an added word counts as known for the rest of the current check.
	''' </summary>
	Dim adhindi As String
	''' <summary>
	''' Holds the text of dictionary.txt once SpellCheck has run. AddItem also uses it as the
	''' duplicate list for words starting with a to c and appends to it.
	''' </summary>
	Dim ad As String
    ''' <summary>
    ''' In this file, adt1 to adt8 grow only through AddItem. Each one is the duplicate list for one
    ''' first-letter range, so it covers only words added while this form exists.
    ''' </summary>
    Dim adt1 As String
    Dim adt2 As String
    Dim adt3 As String
    Dim adt4 As String
    Dim adt5 As String
    Dim adt6 As String
    Dim adt7 As String
    Dim adt8 As String
    Dim ldan As Integer
    Dim sword1 As Boolean
    'Declare working objects for Spell check
    Dim fso As New Scripting.FileSystemObject
	Public RichTextEditPointer As System.Windows.Forms.RichTextBox

    Const LB_FINDSTRING As Integer = 399
    Dim locip As String
    Dim locip1 As String

    Private Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByRef Y As Object, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    Private Const HWND_NOTOPMOST As Short = -2
    Private Const HWND_TOPMOST As Short = -1
    Private Const SWP_NOMOVE = 2
    Private Const SWP_NOSIZE = 1
    Private Const TOPMOST_FLAGS As Boolean = CBool(SWP_NOMOVE Or SWP_NOSIZE)

    Dim bNoClickEvent As Boolean 'Flag to indicate that a click event is from the Suggestions list
    Public bDictChanged As Boolean

    ''' <summary>
    ''' nStart is the caret where the check began, or -1 once the scan has wrapped to the start of
    ''' the text. nEnd is the last position to scan. A value of -1 makes the next SpellCheckFrom
    ''' call reload the dictionary and scan to the end of the text.
    ''' </summary>
    Dim nStart As Integer
    Dim nEnd As Integer

    ''' <summary>
    ''' The argument is ByRef, so a handler can set bCancel to True to stop cmdchange_Click from
    ''' replacing the selection.
    ''' </summary>
    Public Event BeforeChange(ByRef bCancel As Boolean)
    Public Event BeforeAdd(ByRef bCancel As Boolean)
    Public Event BeforeSave()
    Public Event CompleteSpellCheck()

    ''' <summary>
    ''' Set by getNextWordDivider. It becomes True on the call that follows a call which stopped at
    ''' a period.
    ''' </summary>
    Dim bStartSentance As Boolean

    ''' <summary>
    ''' Scans strText from the 1-based position lStartPos and returns the 0-based index of the first
    ''' character that ends a word. It returns Len(strText) + 1 when no such character is found or
    ''' when an exception is caught. SpellCheckFrom relies on this offset to turn 1-based positions
    ''' into selection indexes.
    ''' </summary>
    Public Function getNextWordDivider(ByVal strText As String, ByVal lStartPos As Integer) As Integer
        ' Both are Static, so they keep their values across every call, on any string and from any
        ' caller. h is the 1-based position of the last divider returned, and k records that this
        ' divider was a period.
        Static h As Integer
        Static k As Boolean
        Try
            Dim intS1 As Integer
            Dim lLimit As String
            Dim myChar As String
            lLimit = Len(strText)
            ' Position 0 is treated as 1, so the scan starts at the first character.
            If lStartPos = 0 Then
                lStartPos = 1
            End If
            ' intS1 is an Integer like lStartPos, so a start position above 32767 is copied
            ' without overflow.
            intS1 = lStartPos
            For lStartPos = intS1 To lLimit
                myChar = Mid(strText, lStartPos, 1)
                Select Case myChar
                    ' Letters, these accented letters and this range are word characters. Any
                    ' character that is neither here nor in the divider set below is also kept as
                    ' part of the word.
                    Case "A" To "Z", "a" To "z", 0 To 9, "é", "ù", "ê", "ô", "à", "è", "â"
                        'Do nothing
                    Case Else
                        ' Only the characters in this set, plus the double quote, CR, LF and tab,
                        ' can end a word.
                        If InStr(1, " ,'!(){}:;.=/\?@…[]· -" & Chr(34) & vbCr & vbLf & vbTab & "", myChar) <> 0 Then

                            ' An apostrophe between two letters stays inside the word. In "don't
                            ' x" the apostrophe is at position 4, and Mid(3, 3) = "n't" matches,
                            ' so the scan goes on. The space at position 6 is returned as index 5.
                            ' The lStartPos < 2 guard keeps Mid from being given position 0.
                            If lStartPos < 2 OrElse Not Mid(strText, lStartPos - 1, 3) Like "[A-z]'[A-z]" Then
                                ' A dotted abbreviation is skipped whole. In "e.g. x" the period
                                ' at position 2 sees "e.g." and jumps to 4. Next moves to 5, and
                                ' the space there is returned as index 4.
                                If lStartPos > 1 AndAlso Mid(strText, lStartPos - 1, 4) Like "[A-z].[A-z]." Then
                                    lStartPos = lStartPos + 2
                                Else

                                    ' Sentence tracking: bStartSentance is cleared unless the
                                    ' previous divider ended a ". " pair. It is then set when the
                                    ' previous stop was a period, using k before k is updated for
                                    ' this stop.
                                    If h < 2 OrElse Mid(strText, h - 1, 2) <> ". " Then
                                        bStartSentance = False
                                    End If
                                    If k = True Then
                                        bStartSentance = True
                                        k = False
                                    End If

                                    If myChar = "." Then
                                        k = True
                                    End If

                                    h = lStartPos

                                    ' Converts the 1-based loop position to a 0-based index. It is
                                    ' also the length of a word that starts at index 0.
                                    getNextWordDivider = lStartPos - 1
                                    Exit Function
                                End If
                            End If
                        End If
                End Select
            Next
        Catch ex As Exception
            MsgBox("getNextWordDivider" & ex.Message)
            getfunction.createLogFile("frmCheck_getNextWordDivider :" & ex.Message)
        End Try
        ' Reached when the loop finds no divider or after an error. The result is one past the
        ' last index, so the caller's word length runs to the end of the text.
        getNextWordDivider = Len(strText) + 1
    End Function

    ''' <summary>
    ''' sWord is ByRef and is trimmed in place, so the caller's variable changes. Empty input
    ''' returns False, and anything IsNumeric accepts returns True.
    ''' </summary>
    Public Function IsCorrectWord(ByRef sWord As String) As Boolean
        On Error GoTo IsCorrectWordError
        Dim lLen As Integer
        Dim bSuccess As Object
        sWord = Trim(sWord)
        lLen = Len(sWord)
        If lLen = 0 Then Exit Function
        If IsNumeric(sWord) Then
            IsCorrectWord = True ' not going to store integers
            Exit Function
        End If
        Dim sSQL As String

        sSQL = sWord

        If Len(sSQL) > 0 Then
            If bSuccess = False Then
                IsCorrectWord = False
            Else
                IsCorrectWord = True
            End If
        End If
        Exit Function
        '¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯
IsCorrectWordError:

        MsgBox("Err " & Err.Number & vbCrLf & _
              Err.Description, MsgBoxStyle.Exclamation)

    End Function

    ''' <summary>
    ''' For a non-empty word, clears StrMessage, the suggestion list and the change-to box, then
    ''' returns False.
    ''' </summary>
    Public Function ListAlternates(ByRef sWord As String) As Boolean
        On Error GoTo ListAlternatesError
        Dim lLen As Integer
        lLen = Len(sWord)
        If lLen = 0 Then Exit Function
        Dim sSQL As String
        StrMessage = ""
        lstSuggestions.Items.Clear()
        txtChangeTo.Text = ""
        Exit Function
        '¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯
ListAlternatesError:
        MsgBox("Err " & Err.Number & vbCrLf & _
              Err.Description, MsgBoxStyle.Exclamation)
    End Function

    ''' <summary>
    ''' Stores the word in its letter-range file, marks it as known for this check and moves on to
    ''' the next unknown word.
    ''' </summary>
    Private Sub cmdadd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        Try
            Call AddItem(txtWord.Text, False)
            ' SpellCheckFrom matches whole CrLf-terminated lines in adhindi, so the word must be
            ' appended together with the line break.
            adhindi = adhindi & txtWord.Text & vbCrLf
            Call cmdignore_Click(cmdIgnore, New System.EventArgs())
        Catch ex As Exception
            MsgBox("cmdadd_Click" & ex.Message)
            getfunction.createLogFile("frmCheck_cmdadd_Click :" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Routes the word by its lower-case first letter to one of eight in-memory lists and their
    ''' files; a word starting outside a to z is not stored. The word is added at the end of its
    ''' file, so the words already there stay; the list is only the duplicate check.
    ''' </summary>
    Public Function AddItem(ByRef strWord As String, ByRef bShowMessage As Boolean) As Boolean
        ' Errors, including a failed file open or write, are passed over without a message.
        On Error Resume Next
        '*****************************************************
        '*  Adds an item to the dictionary
        '*****************************************************
        Dim srrWord As String
        srrWord = LCase(strWord)
        ' The lower-case first letter picks one of nine ranges: a-c, d-f, g-i, j-l, m-o, p-r, s-u,
        ' v-w and x-z. Each range has its own list and file, and a word that starts with any other
        ' character is not stored.
        If VBLEFT(srrWord, 1) Like "[a-c]" Then
            ' The duplicate test searches the range's list for the lower-cased word followed by
            ' CrLf. Each stored entry is written in that form.
            If InStr(LCase(ad), LCase(strWord) & vbCrLf, CompareMethod.Binary) > 0 Then
                MsgBox("That item already exists", MsgBoxStyle.Critical)
                Exit Function
            End If
            ' The list is updated before the file is written, so the word counts as present even
            ' if the write then fails.
            ad = ad & LCase(strWord) & vbCrLf

            ' Append mode creates the file if it is missing. PrintLine ends each entry with a line
            ' break.
            Microsoft.VisualBasic.FileOpen(1, inipath & "\dictatoc.txt", OpenMode.Append)
            PrintLine(1, LCase(strWord))
            FileClose(1)

        ElseIf VBLEFT(LCase(strWord), 1) Like "[d-f]" Then

            If InStr(LCase(adt1), LCase(strWord) & vbCrLf, CompareMethod.Binary) > 0 Then
                MsgBox("That item already exists", MsgBoxStyle.Critical)
                Exit Function
            End If
            adt1 = adt1 & LCase(strWord) & vbCrLf
            Microsoft.VisualBasic.FileOpen(1, inipath & "\dictdtof.txt", OpenMode.Append)
            PrintLine(1, LCase(strWord))
            FileClose(1)
        ElseIf VBLEFT(LCase(strWord), 1) Like "[g-i]" Then

            If InStr(LCase(adt2), LCase(strWord) & vbCrLf, CompareMethod.Binary) > 0 Then
                MsgBox("That item already exists", MsgBoxStyle.Critical)
                Exit Function
            End If
            adt2 = adt2 & LCase(strWord) & vbCrLf
            Microsoft.VisualBasic.FileOpen(1, inipath & "\dictgtoi.txt", OpenMode.Append)
            PrintLine(1, LCase(strWord))
            FileClose(1)


        ElseIf VBLEFT(LCase(strWord), 1) Like "[j-l]" Then

            If InStr(LCase(adt3), LCase(strWord) & vbCrLf, CompareMethod.Binary) > 0 Then
                MsgBox("That item already exists", MsgBoxStyle.Critical)
                Exit Function
            End If
            adt3 = adt3 & LCase(strWord) & vbCrLf
            Microsoft.VisualBasic.FileOpen(1, inipath & "\dictjtol.txt", OpenMode.Append)
            PrintLine(1, LCase(strWord))
            FileClose(1)

        ElseIf VBLEFT(LCase(strWord), 1) Like "[m-o]" Then

            If InStr(LCase(adt4), LCase(strWord) & vbCrLf, CompareMethod.Binary) > 0 Then
                MsgBox("That item already exists", MsgBoxStyle.Critical)
                Exit Function
            End If
            adt4 = adt4 & LCase(strWord) & vbCrLf
            Microsoft.VisualBasic.FileOpen(1, inipath & "\dictmtoo.txt", OpenMode.Append)
            PrintLine(1, LCase(strWord))
            FileClose(1)

        ElseIf VBLEFT(LCase(strWord), 1) Like "[p-r]" Then

            If InStr(LCase(adt5), LCase(strWord) & vbCrLf, CompareMethod.Binary) > 0 Then
                MsgBox("That item already exists", MsgBoxStyle.Critical)
                Exit Function
            End If
            adt5 = adt5 & LCase(strWord) & vbCrLf
            Microsoft.VisualBasic.FileOpen(1, inipath & "\dictptor.txt", OpenMode.Append)
            PrintLine(1, LCase(strWord))
            FileClose(1)

        ElseIf VBLEFT(LCase(strWord), 1) Like "[s-u]" Then

            If InStr(LCase(adt6), LCase(strWord) & vbCrLf, CompareMethod.Binary) > 0 Then
                MsgBox("That item already exists", MsgBoxStyle.Critical)
                Exit Function
            End If
            adt6 = adt6 & LCase(strWord) & vbCrLf
            Microsoft.VisualBasic.FileOpen(1, inipath & "\dictstou.txt", OpenMode.Append)
            PrintLine(1, LCase(strWord))
            FileClose(1)


        ElseIf VBLEFT(LCase(strWord), 1) Like "[v-w]" Then

            If InStr(LCase(adt7), LCase(strWord) & vbCrLf, CompareMethod.Binary) > 0 Then
                MsgBox("That item already exists", MsgBoxStyle.Critical)
                Exit Function
            End If
            adt7 = adt7 & LCase(strWord) & vbCrLf
            Microsoft.VisualBasic.FileOpen(1, inipath & "\dictvtow.txt", OpenMode.Append)
            PrintLine(1, LCase(strWord))
            FileClose(1)
        ElseIf VBLEFT(LCase(strWord), 1) Like "[x-z]" Then

            If InStr(LCase(adt8), LCase(strWord) & vbCrLf, CompareMethod.Binary) > 0 Then
                MsgBox("That item already exists", MsgBoxStyle.Critical)
                Exit Function
            End If
            adt8 = adt8 & LCase(strWord) & vbCrLf
            Microsoft.VisualBasic.FileOpen(1, inipath & "\dictxtoz.txt", OpenMode.Append)
            PrintLine(1, LCase(strWord))
            FileClose(1)
        End If

    End Function

    ''' <summary>
    ''' Writes the change-to text over the current selection only, without raising BeforeChange,
    ''' then resumes the scan.
    ''' </summary>
    Private Sub cmdchangeall_Click()
        Dim bCancel As Boolean
        Dim sCurrentSelected As Object
        Dim sReplace As Object

        '*****************************************************
        '*  Replaces all occurances of a misspelt word with
        '*  another word.
        '*****************************************************
        Try
            If bCancel Then Exit Sub
            sCurrentSelected = RichTextEditPointer.SelectedText
            sReplace = txtChangeTo.Text
            RichTextEditPointer.SelectedText = txtChangeTo.Text
            ' See the matching step in cmdchange_Click.
            RichTextEditPointer.SelectionStart = RichTextEditPointer.SelectionStart + 1 'Remove insertion point
            Call cmdignore_Click(cmdIgnore, New System.EventArgs())
            Exit Sub
        Catch ex As Exception
            MsgBox("cmdchangeall_Click" & ex.Message)
            getfunction.createLogFile("frmCheck_cmdchangeall_Click :" & ex.Message)

        End Try
    End Sub

	Private Sub cmdclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub

    ''' <summary>
    ''' Adds the lower-cased, trimmed word to ignorearr, which SpellCheckFrom checks
    ''' case-insensitively for the rest of the session. A word already in the list, compared the
    ''' same way, is reported and not added again.
    ''' </summary>
    Private Sub cmdIgnoreAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIgnoreAll.Click
        Try
            Dim i As Integer

            For i = 0 To UBound(ignorearr)
                If Trim(LCase(txtWord.Text)) = Trim(LCase(ignorearr(i))) Then
                    MsgBox("Word already in ignore list", MsgBoxStyle.Information, "Spell Check")
                    Exit Sub
                End If
            Next i
            ' Grows the array by one with ReDim Preserve, keeping its existing entries.
            ReDim Preserve ignorearr(UBound(ignorearr) + 1)
            ignorearr(UBound(ignorearr)) = Trim(LCase(txtWord.Text))
            Call cmdignore_Click(cmdIgnore, New System.EventArgs())
        Catch ex As Exception
            MsgBox("cmdIgnoreAll_Click" & ex.Message)
            getfunction.createLogFile("frmCheck_cmdIgnoreAll_Click :" & ex.Message)
        End Try

    End Sub
    Private Sub cmdchange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChange.Click
        Dim bCancel As Boolean

        '*****************************************************
        '*  Replaces the current selected word in the suggestions
        '   list with the selected word in the Not in dictionary
        '*****************************************************
        Try
            ' A handler can cancel the change here before anything in the text is touched.
            RaiseEvent BeforeChange(bCancel)
            If bCancel Then Exit Sub

            ' The placeholder text is never written into the document.
            If txtChangeTo.Text = "No suggestions" Then Exit Sub

            RichTextEditPointer.SelectedText = txtChangeTo.Text
            ' After SelectedText is set, the caret sits right after the new text. Adding 1 puts it
            ' past the divider that follows. For a replacement ending at index 6 with a space at
            ' 7, the caret moves to 8. cmdignore_Click then passes 8, getNextWordDivider(text, 8)
            ' starts at index 7 and returns 7, and the scan resumes at 8.
            RichTextEditPointer.SelectionStart = RichTextEditPointer.SelectionStart + 1 'Remove insertion point
            Call cmdignore_Click(cmdIgnore, New System.EventArgs())
            Exit Sub
        Catch ex As Exception
            MsgBox("cmdchange_Click" & ex.Message)
            getfunction.createLogFile("frmCheck_cmdchange_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Entry point for a check. txtBox is late-bound and must be a RichTextBox, or the assignment
    ''' below throws and the check stops with a logged error.
    ''' </summary>
    Public Sub SpellCheck(ByRef txtBox As Object)
        Dim i As Integer
        Dim j As Integer
        Dim str1 As String

        Try
            RichTextEditPointer = txtBox

            nStart = RichTextEditPointer.SelectionStart
            ' Setting nEnd to -1 makes the first SpellCheckFrom pass reload dicthindi.txt and scan
            ' to the end of the text.
            nEnd = -1

            ad = fso.OpenTextFile(inipath & "\dictionary.txt", Scripting.IOMode.ForReading).ReadAll

            ' Starts the scan from the caret as though an Ignore had been clicked.
            Call cmdignore_Click(cmdIgnore, New System.EventArgs())
        Catch ex As Exception
            MsgBox("SpellCheck" & ex.Message)
            getfunction.createLogFile("frmCheck_SpellCheck :" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Resumes the scan at the end of the current selection. If no unknown word is left before
    ''' nEnd, it wraps once to the start and checks up to the caret position where the check began.
    ''' When nothing more is found, it finishes with Complete.
    ''' </summary>
    Private Sub cmdignore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIgnore.Click
        Try
            ' For a selected word at indexes 4 to 6 with a divider at 7, SelectionStart +
            ' SelectionLength is 7. Read as 1-based position 7, this starts the divider search at
            ' the word's last character, finds index 7, and scanning resumes at 8.
            If SpellCheckFrom(RichTextEditPointer.SelectionStart + RichTextEditPointer.SelectionLength, nEnd) = False Then

                ' Runs only on the first pass. It moves to index 0, limits the second pass to the
                ' original caret, and sets nStart to -1 so that a second failure completes the
                ' check instead of wrapping again.
                If Not (nStart = -1) Then
                    RichTextEditPointer.SelectionStart = 0
                    nEnd = nStart
                    nStart = -1

                    ' The parentheses pass a copy, so SpellCheckFrom's writes to its ByRef
                    ' startpos are not copied back into SelectionStart.
                    If SpellCheckFrom((RichTextEditPointer.SelectionStart), nEnd) = False Then
                        Call Complete()
                    End If
                Else
                    Call Complete()
                End If

            Else
                ' Setting txtWord fires txtWord_TextChanged, which rebuilds the suggestion list.
                txtWord.Text = RichTextEditPointer.SelectedText
            End If
        Catch ex As Exception
            MsgBox("cmdignore_Click" & ex.Message)
            getfunction.createLogFile("frmCheck_cmdignore_Click :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Hides the form before the completion message, then closes it through the Close button
    ''' handler.
    ''' </summary>
    Private Sub Complete()
        Try
            Me.Hide() 'For some reason it clicks the close button rather than cancel!
            MsgBox("Spell check complete", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, Me.Text)
            Call cmdclose_Click(cmdClose, New System.EventArgs())
        Catch ex As Exception
            MsgBox("Complete" & ex.Message)
            getfunction.createLogFile("frmCheck_Complete :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Records the word and its change-to text as a replace pair, so later occurrences are replaced
    ''' automatically by SpellCheckFrom, then changes the current occurrence. A word already in
    ''' Replacearr, compared case-insensitively after trimming, is reported and not added again.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Try

            Dim i As Integer

            For i = 0 To UBound(Replacearr)
                If Trim(LCase(txtWord.Text)) = Trim(LCase(Replacearr(i))) Then
                    MsgBox("Word already in replace list", MsgBoxStyle.Information, "Spell Check")
                    Exit Sub
                End If
            Next i
            ' Both arrays grow together so that Replacearr(i) and Replacewitharr(i) stay paired by
            ' index.
            ReDim Preserve Replacearr(UBound(Replacearr) + 1)
            ReDim Preserve Replacewitharr(UBound(Replacewitharr) + 1)
            Replacearr(UBound(Replacearr)) = Trim(txtWord.Text)
            Replacewitharr(UBound(Replacewitharr)) = Trim(txtChangeTo.Text)
            ' The pair is stored before cmdchange_Click runs, so it stays in the list even if
            ' BeforeChange cancels the change or the text is "No suggestions".
            Call cmdchange_Click(cmdChange, New System.EventArgs())
        Catch ex As Exception
            MsgBox("Command1_Click" & ex.Message)
            getfunction.createLogFile("frmCheck_Command1_Click :" & ex.Message)
        End Try
    End Sub
    Private Sub Command2_Click()

    End Sub

    Private Sub frmCheck_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            Call RestoreWindowPos()
            SetPosition()

            Dim blnInitialising As Object
            blnInitialising = False

        Catch ex As Exception
            MsgBox("frmCheck_Load" & ex.Message)
            getfunction.createLogFile("frmCheck_Load :" & ex.Message)
        End Try
    End Sub

    Private Sub frmCheck_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Try
            Dim myDB As Object
            RichTextEditPointer.SelectionLength = 0
            Call SaveWindowPos()
            Me.Hide() 'cancel causes problem the second time

            ' Writes back the value read on entry, so closing proceeds as requested. The form is
            ' hidden and its position saved first.
            eventArgs.Cancel = Cancel 'Don't let the menu toolbar hide, set to true for testing
        Catch ex As Exception

            MsgBox("frmCheck_FormClosing" & ex.Message)
            getfunction.createLogFile("frmCheck_FormClosing :" & ex.Message)
        End Try
    End Sub


    Private Sub RestoreWindowPos()
        On Error Resume Next


        ' Positions are stored in twips and converted to pixels. The default of 1000 twips is
        ' about 67 pixels at 96 DPI, where 15 twips make one pixel. If a setting cannot be read or
        ' converted, the position is left as it is.
        Top = VB6.TwipsToPixelsY(CSng(GetSetting(My.Application.Info.Title, "WindowSettings", "SpellTop", CStr(1000))))
        Left = VB6.TwipsToPixelsX(CSng(GetSetting(My.Application.Info.Title, "WindowSettings", "SpellLeft", CStr(1000))))

    End Sub

    Private Sub SaveWindowPos()
        On Error Resume Next

        ' Saves the pixel position back as twips under the same keys that RestoreWindowPos reads.
        SaveSetting(My.Application.Info.Title, "WindowSettings", "SpellLeft", CStr(VB6.PixelsToTwipsX(Left)))
        SaveSetting(My.Application.Info.Title, "WindowSettings", "SpellTop", CStr(VB6.PixelsToTwipsY(Top)))


    End Sub

    Private Sub lstSuggestions_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSuggestions.SelectedIndexChanged
        Try
            ' Skipped while txtChangeTo_TextChanged moves the selection itself, so the selection
            ' change does not overwrite text the user is typing.
            If Not bNoClickEvent Then
                txtChangeTo.Text = lstSuggestions.Text
            End If
        Catch ex As Exception
            MsgBox("lstSuggestions_SelectedIndexChanged" & ex.Message)
            getfunction.createLogFile("frmCheck_lstSuggestions_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub

    Private Sub txtChangeTo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtChangeTo.TextChanged
        Try
            ' FindString selects the first item that starts with the typed text, ignoring case,
            ' and returns -1 to clear the selection when nothing matches. The flag pair marks that
            ' change as coming from here.
            bNoClickEvent = True
            lstSuggestions.SelectedIndex = lstSuggestions.FindString(txtChangeTo.Text)
            bNoClickEvent = False
        Catch ex As Exception
            MsgBox("txtChangeTo_TextChanged" & ex.Message)
            getfunction.createLogFile("frmCheck_txtChangeTo_TextChanged :" & ex.Message)
        End Try
    End Sub

    Private Sub txtWord_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWord.TextChanged
        Try
            ' The extra parentheses pass a copy, so the characters stripped inside suggestions are
            ' not written back into txtWord.
            suggestions((txtWord.Text))
        Catch ex As Exception
            MsgBox("txtWord_TextChanged" & ex.Message)
            getfunction.createLogFile("frmCheck_txtWord_TextChanged :" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds up to 41 suggestions by comparing the stripped form of the word against stra1 and
    ''' listing the matching lines of stra2. It depends on stra1 and stra2 having been filled by the
    ''' first SpellCheckFrom pass; before that, UBound throws and the error is shown and logged.
    ''' </summary>
    Public Sub suggestions(ByRef word As Object)
        Try
            Dim ssa1, ssa2, ssa3 As String
            Dim s1, s2, s3, s4 As String
            Dim sWord As String
            Dim t As Object
            Dim nCount As Short

            t = 1

            ' Strips the same characters that SpellCheckFrom strips to build stra1, so both sides
            ' of the comparison use the same form.
            word = Replace(word, "`", "")
            word = Replace(word, "b", "")
            word = Replace(word, "d", "")
            word = Replace(word, "h", "")
            word = Replace(word, "j", "")
            word = Replace(word, "l", "")
            word = Replace(word, "|", "")
            word = Replace(word, "Æ", "")
            word = Replace(word, "Ç", "")
            word = Replace(word, "É", "")
            word = Replace(word, "G", "")
            word = Replace(word, "Ê", "")
            word = Replace(word, "Ì", "")
            word = Replace(word, "Î", "")
            word = Replace(word, "Ñ", "")
            word = Replace(word, "Ô", "")
            word = Replace(word, "Ù", "")
            word = Replace(word, "ü", "")
            word = Replace(word, "a", "")
            word = Replace(word, "c", "")
            word = Replace(word, "e", "")
            word = Replace(word, "i", "")
            word = Replace(word, "k", "")
            word = Replace(word, "m", "")
            word = Replace(word, "j", "")
            word = Replace(word, "È", "")
            word = Replace(word, "Ë", "")
            word = Replace(word, "Í", "")
            word = Replace(word, "Ð", "")
            word = Replace(word, "Ò", "")
            word = Replace(word, "×", "")
            word = Replace(word, "û", "")
            word = Replace(word, "Y", "")
            word = Replace(word, "X", "")
            word = Replace(word, ",", "")
            word = Replace(word, "Ü", "")

            sWord = word
            ' Shorter prefixes widen the search. A stripped word "rsto" of length 4 gives ssa1 =
            ' "rst" and ssa2 = "rs", and ssa3 stays unset because it needs a length above 4.
            If Len(word) > 2 Then
                ssa1 = VBLEFT(word, Len(word) - 1)
            End If
            If Len(word) > 3 Then
                ssa2 = VBLEFT(word, Len(word) - 2)
            End If
            If Len(word) > 4 Then
                ssa3 = VBLEFT(word, Len(word) - 3)
            End If


            Dim j As Integer
            Dim blnAns As Boolean

            ' Each dictionary line goes into only the first tier it matches, tested in order: full
            ' word, then one, two and three characters dropped. The test is a substring search, so
            ' the key may appear anywhere in the stripped line.
            For j = 0 To UBound(stra1)
                If InStr(stra1(j), sWord, CompareMethod.Binary) > 0 And sWord <> "" Then
                    s1 = s1 & stra2(j) & ","
                ElseIf InStr(stra1(j), ssa1, CompareMethod.Binary) > 0 And ssa1 <> "" Then
                    s2 = s2 & stra2(j) & ","
                ElseIf InStr(stra1(j), ssa2, CompareMethod.Binary) > 0 And ssa2 <> "" Then
                    s3 = s3 & stra2(j) & ","
                ElseIf InStr(stra1(j), ssa3, CompareMethod.Binary) > 0 And ssa3 <> "" Then
                    s4 = s4 & stra2(j) & ","
                End If
            Next j

            Dim s5 As String
            Dim strs() As String

            ' Concatenating the tiers in order lists closer matches first. Splitting on commas
            ' means a dictionary line that contains a comma appears as several items.
            s5 = s1 & s2 & s3 & s4
            strs = Split(s5, ",")
            lstSuggestions.Items.Clear()
            Dim k As Integer
            For k = 0 To UBound(strs)
                If Trim(strs(k)) <> "" Then
                    Call lstSuggestions.Items.Add(strs(k)) 'Show a list if there are any

                    nCount = nCount + 1
                End If
                ' Blank pieces are not counted. The check runs after each addition, so at most 41
                ' items are listed.
                If nCount > 40 Then Exit For
            Next k
        Catch ex As Exception
            MsgBox("suggestions" & ex.Message)
            getfunction.createLogFile("frmCheck_suggestions :" & ex.Message)
        End Try

    End Sub
	Private Sub txtWord_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWord.DoubleClick
		Try
            txtChangeTo.Text = txtWord.Text

        Catch ex As Exception
            MsgBox("txtWord_DoubleClick" & ex.Message)
            getfunction.createLogFile("frmCheck_txtWord_DoubleClick :" & ex.Message)
        End Try
	End Sub
    Public Sub SetPosition()
        Dim blnOnTop As Object
        Try
            If blnOnTop Then
                Me.TopMost = True
            Else
                Me.TopMost = False
            End If
        Catch ex As Exception
            MsgBox("SetPosition" & ex.Message)
            getfunction.createLogFile("frmCheck_SetPosition :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Adds each comma-separated part of StrMessage other than "Word is Ok" to the suggestions and
    ''' selects the first item. With On Error Resume Next, SetSelected on an empty list fails
    ''' without a message.
    ''' </summary>
    Private Sub Winsock1_DataArrival(ByVal eventSender As System.Object, ByVal eventArgs As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent)
        On Error Resume Next

        Dim strnew() As String

        If StrMessage <> "" Then
            strnew = Split(StrMessage, ",")
            For s As Short = 0 To UBound(strnew)
                If strnew(s) <> "Word is Ok" Then
                    lstSuggestions.Items.Add((strnew(s)))
                End If
            Next s
        End If

        lstSuggestions.SetSelected(0, True)

    End Sub
    Private Sub Winsock2_DataArrival(ByVal eventSender As System.Object, ByVal eventArgs As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent)


    End Sub
    Private Sub myfunction()
        Dim blnSuccess As Boolean
        Dim strDefinition As Object
        Try

            If blnSuccess Then Exit Sub


            RichTextEditPointer.SelectedText = strDefinition
            Call cmdignore_Click(cmdIgnore, New System.EventArgs())

        Catch ex As Exception
            MsgBox("myfunction" & ex.Message)
            getfunction.createLogFile("frmCheck_myfunction :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a key from an INI file through GetPrivateProfileString, passing a 256-character buffer
    ''' with a size of 255, and returns the leading part of that buffer.
    ''' </summary>
    Function sgetini(ByRef sinifile As String, ByRef ssection As String, ByRef skey As String, ByRef sDeafult As String) As String

        Try
            Const buffersize As Short = 256
            Dim nullpos As Short
            Dim rtnstr As New VB6.FixedLengthString(buffersize)

            rtnstr.Value = Space(buffersize)

            rtnstr.Value = sDeafult

            nullpos = GetPrivateProfileString(ssection, skey, sDeafult, rtnstr.Value, buffersize - 1, sinifile)


            ' The API's return value is the number of characters it copied. That count of leading
            ' characters is kept and the padding is dropped.
            sgetini = VBLEFT(rtnstr.Value, nullpos)

        Catch ex As Exception
            MsgBox("sgetini" & ex.Message)
            getfunction.createLogFile("frmCheck_sgetini :" & ex.Message)
        End Try
    End Function

    'Pass in any character position and alter the SelectionStart and SelectionLength properties if nessessary.
    'The endpos argument allows the spell checking to begin at a particular point (used to continue spellcheck 
    'after correcting a word. If blank use the end of the text)
    Public Function SpellCheckFrom(ByRef startpos As Integer, Optional ByRef endpos As Integer = -1) As Boolean

        Dim word As String
        Dim ansTFAL As Object
        Dim blnChanged As Object

        System.Windows.Forms.Application.DoEvents() 'Hopefully prevent crash at host end when store is clicked

        On Error GoTo VBErrorHandler
        ' First pass of a check, which SpellCheck signals with nEnd = -1. The scan limit becomes
        ' the text length, stored through both the ByRef endpos and nEnd, and the dictionary text
        ' and tables are rebuilt.
        If endpos = -1 Then
            endpos = Len(RichTextEditPointer.Text)
            nEnd = endpos

            adhindi = fso.OpenTextFile(changepath.pathchnage(inipath & "\dicthindi.txt"), Scripting.IOMode.ForReading).ReadAll

            stra2 = Split(adhindi, vbCrLf)
            Dim s3 As String
            s3 = adhindi
            s3 = Replace(s3, "`", "")
            s3 = Replace(s3, "b", "")
            s3 = Replace(s3, "d", "")
            s3 = Replace(s3, "h", "")
            s3 = Replace(s3, "j", "")
            s3 = Replace(s3, "l", "")
            s3 = Replace(s3, "|", "")
            s3 = Replace(s3, "Æ", "")
            s3 = Replace(s3, "Ç", "")
            s3 = Replace(s3, "É", "")
            s3 = Replace(s3, "G", "")
            s3 = Replace(s3, "Ê", "")
            s3 = Replace(s3, "Ì", "")
            s3 = Replace(s3, "Î", "")
            s3 = Replace(s3, "Ñ", "")
            s3 = Replace(s3, "Ô", "")
            s3 = Replace(s3, "Ù", "")
            s3 = Replace(s3, "ü", "")
            s3 = Replace(s3, "a", "")
            s3 = Replace(s3, "c", "")
            s3 = Replace(s3, "e", "")
            s3 = Replace(s3, "i", "")
            s3 = Replace(s3, "k", "")
            s3 = Replace(s3, "m", "")
            s3 = Replace(s3, "j", "")
            s3 = Replace(s3, "È", "")
            s3 = Replace(s3, "Ë", "")
            s3 = Replace(s3, "Í", "")
            s3 = Replace(s3, "Ð", "")
            s3 = Replace(s3, "Ò", "")
            s3 = Replace(s3, "×", "")
            s3 = Replace(s3, "û", "")
            s3 = Replace(s3, "Y", "")
            s3 = Replace(s3, "X", "")
            s3 = Replace(s3, ",", "")
            s3 = Replace(s3, "Ü", "")

            ' Splitting the stripped copy on the same CrLf breaks keeps stra1 aligned line for
            ' line with stra2.
            stra1 = Split(s3, vbCrLf)
        End If

        ' The text is read once per call. Automatic replacements made below change the box but not
        ' this copy.
        Dim WholeText As String = RichTextEditPointer.Text

        ' startpos arrives as a selection end. The divider found from there becomes
        ' SelectionStart, and startpos becomes the 0-based index just after it, where the next
        ' word begins.
        If startpos <> 0 Then
            RichTextEditPointer.SelectionStart = getNextWordDivider(WholeText, startpos)
            startpos = RichTextEditPointer.SelectionStart + 1 'Move past the end of the misspelt word
            sword1 = False
        Else
            ' When starting from 0, startpos moves to 1 only if the first divider found is at
            ' index 1.
            If getNextWordDivider(WholeText, startpos) = 1 Then
                startpos = 1
            End If
        End If

        ' Inside this loop startpos is the 0-based index of a word's first character. Mid needs
        ' startpos + 1 because it counts from 1.
        While startpos <= endpos
            Dim lgth As Object
            ' getNextWordDivider is given the 1-based position of index startpos and returns the
            ' 0-based index of the next divider. The difference is the word's length. At the end
            ' of the text it returns Len + 1, so the last word runs to the end and the loop then
            ' ends.
            lgth = getNextWordDivider(WholeText, startpos + 1) - startpos
            txtChangeTo.Text = ""
            If lgth = -1 Then
                Exit Function
            End If
            word = Mid(WholeText, startpos + 1, lgth)

            ansTFAL = False
            ' Words whose leading characters Val reads as a nonzero number are skipped. "12th"
            ' gives 12 and is skipped, while "0abc" gives 0 and is checked.
            If lgth <> 0 And word <> "" And Val(word) = 0 Then
                ansTFAL = False
                blnChanged = False
                ' A word counts as known only when it is a whole line of dicthindi.txt (or a
                ' word added with Add during this check), so the file's last line needs a trailing
                ' CrLf.
                If InStr(vbCrLf & adhindi, vbCrLf & word & vbCrLf, CompareMethod.Binary) > 0 Then
                    ansTFAL = True
                    blnChanged = True
                End If
                If ansTFAL = False Then
                    If UBound(ignorearr) > 0 Then
                        ' An ignored word must match an entry exactly apart from letter case.
                        For j As Integer = 0 To UBound(ignorearr)
                            If CStr(LCase(word)) = LCase(ignorearr(j)) Then  'other replace code
                                ansTFAL = True
                                blnChanged = True
                                Exit For
                            End If
                        Next
                    End If
                End If


                If ansTFAL = False Then
                    If UBound(Replacearr) > 0 Then
                        For j As Integer = 0 To UBound(Replacearr)
                            ' Before the case-sensitive compare, X, Y, tab, CrLf, Ü, commas and
                            ' parentheses are removed from both the word and the stored entry. On
                            ' a match, the word is selected, shown in txtWord and overwritten with
                            ' its paired replacement.
                            If CStr(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(word, "X", ""), "Y", ""), vbTab, ""), vbCrLf, ""), "Ü", ""), ",", ""), "(", ""), ")", "")) = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replacearr(j), "X", ""), "Y", ""), vbTab, ""), vbCrLf, ""), "Ü", ""), ",", ""), "(", ""), ")", "") Then  'other replace code
                                RichTextEditPointer.SelectionStart = startpos
                                RichTextEditPointer.SelectionLength = lgth
                                txtWord.Text = word
                                RichTextEditPointer.SelectedText = Replacewitharr(j)
                                RichTextEditPointer.SelectionStart = RichTextEditPointer.SelectionStart + 1 'Remove insertion point
                                ansTFAL = True
                                blnChanged = True
                                Exit For
                            End If
                        Next
                    End If
                End If
                If blnChanged = False Then

                    ' When SETUP.INI under inipath has ipaddignoreword = Yes in section LOGIN, a
                    ' word equal to its upper-case form, such as "NASA", is passed over. The file
                    ' is read again for every unknown word.
                    Dim strinifile As String = inipath & "SETUP.INI"
                    Dim strsection As String = "LOGIN"
                    Dim strkey As String = "ipaddignoreword"
                    Dim strdefault As String = ""
                    Dim jhsa As String
                    jhsa = sgetini(strinifile, strsection, strkey, strdefault)
                    If jhsa = "Yes" And word = UCase(word) Then
                        GoTo 1111

                    End If

                    ' Selects the unknown word, shows it and returns True. The scan then waits
                    ' until a button handler calls cmdignore_Click again.
                    RichTextEditPointer.SelectionStart = startpos
                    RichTextEditPointer.SelectionLength = lgth
                    txtWord.Text = word
                    cmdIgnoreAll.Visible = True
                    Me.Show()
                    SpellCheckFrom = True
                    Exit Function
                End If
            End If
1111:       startpos = startpos + lgth + 1
        End While

        'Done all the trail stop running
        Exit Function

VBErrorHandler:
        MsgBox("Err " & Err.Number & vbCrLf & _
              Err.Description, MsgBoxStyle.Critical)
        ' After showing the error, execution continues at the statement after the one that failed,
        ' so one failing step does not end the pass.
        Resume Next

    End Function

	
End Class
