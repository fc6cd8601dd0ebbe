' Toggles underline on the story selection or the heading, and switches the editor between the
' regional and English fonts through three menu items that keep one language checked. On each
' Timer1 tick it writes a numbered backup of the heading fields and the story text. Backups go
' into a folder per day and per Empcode under backuppath, named from the window title with a
' running ~NN number. Once Count passes 8, the file eight numbers back is deleted. Saving goes
' through savefile; for publications flagged by IsScriptingFont, it then resets txtstory to the
' RTF held before the save and puts the caret back.
Imports System.Web
Imports System.Text
Imports System.Drawing.Printing
Imports System.IO
Imports RichTextBoxPrintCtrl
Partial Public Class editor
    Inherits System.Windows.Forms.Form

    Private Sub Underline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Underline.Click

        'this procedure is used to toggle underline on the selected text or the heading.
        Try
            ' SelectedText <> Nothing holds only for a non-empty selection, because VB compares
            ' Nothing as an empty string. With nothing selected, the toggle applies to the heading
            ' box's whole font instead.
            If txtstory.SelectedText <> Nothing Then
                ' Mono reports the style before the selection in SelectionFont after a style change: select it again.
                txtstory.Select(txtstory.SelectionStart, txtstory.SelectionLength)

                ' The checks run from the most specific style mix to the least, so Bold and Italic
                ' survive the toggle. A bold italic selection without underline hits this branch
                ' rather than the bold-only one below, and becomes underline, bold and italic.
                ' Styles other than these three are not carried into the new font.
                If txtstory.SelectionFont.Underline = False And txtstory.SelectionFont.Bold = True And txtstory.SelectionFont.Italic = True Then
                    txtstory.SelectionFont = New Font(txtstory.SelectionFont, FontStyle.Underline Or FontStyle.Bold Or FontStyle.Italic)
                ElseIf txtstory.SelectionFont.Underline = True And txtstory.SelectionFont.Bold = True And txtstory.SelectionFont.Italic = True Then
                    txtstory.SelectionFont = New Font(txtstory.SelectionFont, FontStyle.Bold Or FontStyle.Italic)
                ElseIf txtstory.SelectionFont.Underline = False And txtstory.SelectionFont.Bold = True Then
                    txtstory.SelectionFont = New Font(txtstory.SelectionFont, FontStyle.Underline Or FontStyle.Bold)
                ElseIf txtstory.SelectionFont.Underline = True And txtstory.SelectionFont.Bold = True Then
                    txtstory.SelectionFont = New Font(txtstory.SelectionFont, FontStyle.Bold)
                ElseIf txtstory.SelectionFont.Underline = False And txtstory.SelectionFont.Italic = True Then
                    txtstory.SelectionFont = New Font(txtstory.SelectionFont, FontStyle.Italic Or FontStyle.Underline)
                ElseIf txtstory.SelectionFont.Underline = True And txtstory.SelectionFont.Italic = True Then
                    txtstory.SelectionFont = New Font(txtstory.SelectionFont, FontStyle.Italic)
                ElseIf txtstory.SelectionFont.Underline = False Then
                    txtstory.SelectionFont = New Font(txtstory.SelectionFont, FontStyle.Underline)
                ElseIf txtstory.SelectionFont.Underline = True Then
                    txtstory.SelectionFont = New Font(txtstory.SelectionFont, FontStyle.Regular)
                End If

            Else
                ' The same table as above, applied to the heading box's whole font.
                If txttopheading.Font.Underline = False And txttopheading.Font.Bold = True And txttopheading.Font.Italic = True Then
                    txttopheading.Font = New Font(txttopheading.Font, FontStyle.Underline Or FontStyle.Bold Or FontStyle.Italic)
                ElseIf txttopheading.Font.Underline = True And txttopheading.Font.Bold = True And txttopheading.Font.Italic = True Then
                    txttopheading.Font = New Font(txttopheading.Font, FontStyle.Bold Or FontStyle.Italic)
                ElseIf txttopheading.Font.Underline = False And txttopheading.Font.Bold = True Then
                    txttopheading.Font = New Font(txttopheading.Font, FontStyle.Underline Or FontStyle.Bold)
                ElseIf txttopheading.Font.Underline = True And txttopheading.Font.Bold = True Then
                    txttopheading.Font = New Font(txttopheading.Font, FontStyle.Bold)
                ElseIf txttopheading.Font.Underline = False And txttopheading.Font.Italic = True Then
                    txttopheading.Font = New Font(txttopheading.Font, FontStyle.Italic Or FontStyle.Underline)
                ElseIf txttopheading.Font.Underline = True And txttopheading.Font.Italic = True Then
                    txttopheading.Font = New Font(txttopheading.Font, FontStyle.Italic)
                ElseIf txttopheading.Font.Underline = False Then
                    txttopheading.Font = New Font(txttopheading.Font, FontStyle.Underline)
                ElseIf txttopheading.Font.Underline = True Then
                    txttopheading.Font = New Font(txttopheading.Font, FontStyle.Regular)
                End If
            End If


        Catch ex As Exception
            MsgBox("editor_Underline_Click" & " :" & ex.Message)
            Me.getfunction.createLogFile("editor_Underline_Click" & " :" & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Handles CheckedChanged rather than Click, so it also runs when the English handler sets this
    ''' item's Checked in code.
    ''' </summary>
    Private Sub HindiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HindiToolStripMenuItem.CheckedChanged
        Try

            ' Checking Hindi puts the regional font on the story, the heading (in bold), both
            ' combo boxes and the find box. It then unchecks the other two language items.
            If HindiToolStripMenuItem.Checked = True Then
                txtstory.Font = New Font(regionalfont, regionalfontsize)
                txttopheading.Font = New Font(regionalfont, regionalfontsize, FontStyle.Bold)
                ComboBox1.Font = New Font(regionalfont, regionalfontsize)
                ComboBox2.Font = New Font(regionalfont, regionalfontsize)
                txtfind.Font = New Font(regionalfont, regionalfontsize)
                EnglishToolStripMenuItem.Checked = False
                HindiUniToolStripMenuItem.Checked = False
            ElseIf Not HindiUniToolStripMenuItem.Checked Then
                EnglishToolStripMenuItem.Checked = True

            End If
        Catch ex As Exception
            MsgBox("editor_HindiToolStripMenuItem_Click" & " :" & ex.Message)
            Me.getfunction.createLogFile("editor_HindiToolStripMenuItem_Click" & " :" & ex.Message)
        End Try

    End Sub

    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.CheckedChanged
        Try
            If EnglishToolStripMenuItem.Checked = True Then
                HindiToolStripMenuItem.Checked = False
                HindiUniToolStripMenuItem.Checked = False
                ' Only the combo boxes and the find box get the English font here; the story and
                ' heading keep whatever font they already have.
                ComboBox1.Font = New Font(englishfont, englishfontsize)
                ComboBox2.Font = New Font(englishfont, englishfontsize)
                txtfind.Font = New Font(englishfont, englishfontsize)

            ElseIf Not HindiUniToolStripMenuItem.Checked Then
                HindiToolStripMenuItem.Checked = True
            End If
        Catch ex As Exception
            MsgBox("editor_EnglishToolStripMenuItem_Click" & " :" & ex.Message)
            Me.getfunction.createLogFile("editor_EnglishToolStripMenuItem_Click" & " :" & ex.Message)
        End Try
    End Sub


    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        'this procedure is used to select all text.
        Try
            txtstory.SelectAll()
        Catch ex As Exception
            MsgBox("editor_SelectAllToolStripMenuItem_Click" & " :" & ex.Message)
            Me.getfunction.createLogFile("editor_SelectAllToolStripMenuItem_Click" & " :" & ex.Message)
        End Try

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Lets pending UI messages run before the backup starts its file work.
            Application.DoEvents()
            backup()
        Catch ex As Exception
            MsgBox("editor_Timer1_Tick" & " :" & ex.Message)
            Me.getfunction.createLogFile("editor_Timer1_Tick" & " :" & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the text that backup writes: the heading fields first, then the story, joined by
    ''' CRLF.
    ''' </summary>
    Private Function getstorywithheading()
        Dim stringwithheadding As String = ""
        ' Walks the panel in its Controls collection order. txttopheading assigns rather than
        ' appends, so anything gathered before it in that order is replaced. Empty boxes are
        ' skipped.
        For Each c As Control In SplitContainer2.Panel2.Controls
            If c.Name.ToLower() <> "txtstory" Then
                If c.Name.ToLower() = "txttopheading" Then
                    If c.Text <> "" Then stringwithheadding = c.Text
                ElseIf c.Name.ToLower() = "txtsubheading" Then
                    If c.Text <> "" Then stringwithheadding = stringwithheadding & vbCrLf & c.Text
                ElseIf c.Name.ToLower() = "txtintro" Then
                    If c.Text <> "" Then stringwithheadding = stringwithheadding & vbCrLf & c.Text
                ElseIf c.Name.ToLower() = "txtcomment" Then
                    If c.Text <> "" Then stringwithheadding = stringwithheadding & vbCrLf & c.Text
                End If
            End If
        Next
        ' The story is always appended after a CRLF, so with every heading empty the result starts
        ' with a blank line.
        stringwithheadding = stringwithheadding & vbCrLf & txtstory.Text
        Return stringwithheadding
    End Function
    Private Sub backup()

        Try
            Dim getstory As String = getstorywithheading()
            ' The backup name is the window title after its first "-". With no "-", InStr returns
            ' 0 and Mid starts at 1, keeping the whole title. A space after the dash stays in the
            ' name.
            Dim findtext As String = Me.Text
            Dim counter As String = "00"
            Dim filename As String
            findtext = Mid(findtext, InStr(1, findtext, "-", CompareMethod.Binary) + 1, Len(findtext))
            Dim datetoday As String
            ' Hours before 4 AM count toward the previous day: at 02:30 the folder is named for
            ' yesterday's date in ddMMyy form.
            If Date.Now.Hour < 4 Then
                datetoday = Date.Today.AddDays(-1).ToString("ddMMyy")
            Else
                datetoday = Date.Today.ToString("ddMMyy")
            End If
            ' The layout is backuppath, then the day folder, then the Empcode folder. Each level
            ' is created if missing, parent first.
            If Not Directory.Exists(backuppath & filepathspretor & datetoday) Then
                Directory.CreateDirectory(backuppath & filepathspretor & datetoday)
            End If
            If Not Directory.Exists(backuppath & filepathspretor & datetoday & filepathspretor & Empcode) Then
                Directory.CreateDirectory(backuppath & filepathspretor & datetoday & filepathspretor & Empcode)
            End If
            Dim tmpdir As New DirectoryInfo(backuppath & filepathspretor & datetoday & filepathspretor & Empcode)

            Dim tmpFiles As FileInfo() = _
                tmpdir.GetFiles("*.*", SearchOption.TopDirectoryOnly)


            If tmpFiles.Length > 0 Then

                For p As Integer = 0 To tmpFiles.Length - 1
                    Dim filename1 As String
                    'get the file name
                    filename1 = tmpFiles(p).Name

                    ' A file matches when its name contains findtext, compared case-sensitively.
                    ' Count is not reset in this method, so it rises by the number of matching
                    ' files on every call.
                    If InStr(1, filename1, findtext, CompareMethod.Binary) Then
                        Count = Count + 1
                        ' Takes the text between the first "~" and the first ".", so
                        ' "Budget~07.rtf" gives "07". The highest number among the matching
                        ' files sets the value.
                        Dim foundcounter As String = Mid(filename1, InStr(1, filename1, "~", CompareMethod.Binary) + 1, InStr(1, filename1, ".", CompareMethod.Binary) - InStr(1, filename1, "~", CompareMethod.Binary) - 1)
                        If Val(foundcounter) > Val(counter) Then counter = foundcounter

                    End If

                Next

            End If
            ' Once Count exceeds 8, it is held at 8 and the file numbered eight below the highest
            ' is removed: a highest of "12" deletes "~04.rtf". A highest of "03" gives "-5", which
            ' names no file, so nothing is deleted.
            If Count > 8 Then
                Count = 8

                Dim tmpcount As String = CStr(CDbl(counter) - 8)
                If tmpcount.Length < 2 Then tmpcount = "0" & tmpcount

                If System.IO.File.Exists(backuppath & filepathspretor & datetoday & filepathspretor & Empcode & filepathspretor & findtext & "~" & tmpcount & ".rtf") = True Then
                    Application.DoEvents()
                    Kill(backuppath & filepathspretor & datetoday & filepathspretor & Empcode & filepathspretor & findtext & "~" & tmpcount & ".rtf")
                End If
            End If
            Count = Count + 1

            ' The next number is the highest plus one, padded to two digits: no match ("00") gives
            ' "01", and "12" gives "13". From 99 onward it has three digits, and Val still
            ' compares such numbers by value.
            counter = CStr(CDbl(counter) + 1)
            If counter.Length < 2 Then counter = "0" & counter

            filename = backuppath & filepathspretor & datetoday & filepathspretor & Empcode & filepathspretor & findtext & "~" & counter & ".rtf"

            ' Written only when the name is free, so an existing backup is never overwritten. The
            ' content is plain text from getstorywithheading, not RTF markup, despite the .rtf
            ' extension.
            If System.IO.File.Exists(filename) = False Then
                Dim Writer As New System.IO.StreamWriter(filename, True, System.Text.Encoding.UTF8)
                Application.DoEvents()
                Writer.Write(getstory)

                Writer.Close()

            End If
        Catch ex As Exception
            MsgBox("editor_backup" & " :" & ex.Message)
            Me.getfunction.createLogFile("editor_backup" & " :" & ex.Message)
        End Try
    End Sub
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        ' Captured before savefile runs, so the restore below brings the box back as it was before
        ' the save.
        Dim savertf As String = txtstory.Rtf
        Dim oldposition As Long
        Try

            oldposition = txtstory.SelectionStart

            savefile()
            Dim result As String = ""

            ' Only a trimmed result of "Y" takes the reset path; any other answer leaves the box
            ' as savefile left it.
            result = IsScriptingFont(publicationcode)
            If Trim(result) = "Y" Then
                ' Setting Text replaces the content as plain text. Appending and then stripping
                ' the marker string makes two such replacements before Rtf puts back the pre-save
                ' text and formatting.
                txtstory.Text = txtstory.Text & "ક્કक"
                txtstory.Text = txtstory.Text.Replace("ક્કक", "")
                txtstory.Rtf = savertf
            End If
            ' The caret returns to its earlier start with nothing selected, and focus goes back to
            ' the story.
            txtstory.SelectionStart = oldposition
            txtstory.SelectionLength = 0
            txtstory.Focus()

        Catch ex As Exception
            MsgBox("editor_cmdsave_Click" & " :" & ex.Message)
            Me.getfunction.createLogFile("editor_cmdsave_Click" & " :" & ex.Message)
        End Try


    End Sub
End Class
