' Runs the image identify tool on one file and copies fields from its verbose text output into one
' slot of the shared pictureinfiostr array. On Linux the tool's output is captured directly. On
' other systems a batch file sends the output to fileinfo.txt, is run hidden, and the text is read
' back. Each field is found by its label, cut at the next CRLF and reduced to the text after the
' first colon. The caller must size pictureinfiostr so that index photoinfo exists; the drop
' upload uses slot 1 and then reads FILESIZE to work out its resize percentages.
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing.Imaging.ImageAttributes
Imports System.Drawing.Imaging
Imports System.Printing
Imports System.Printing.PrintTicket
Imports System.Drawing.Printing
Imports System.Drawing.Bitmap
Imports System.Globalization.CultureInfo
Imports System.Management
Imports System.Security
Imports System.Security.AccessControl
Imports Microsoft.Win32
Imports System.Data.SqlClient

Partial Public Class frmImage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FileName is turned into a string with CStr, and photoinfo is used as the array index. Only
    ''' fields whose label is found get a new value, so the other fields in that slot keep whatever
    ''' they held before.
    ''' </summary>
    Public Sub getfileinfo(ByVal FileName, ByVal photoinfo)
        Dim imageinfo As String
        Dim Seekindex As Integer
        Dim seekindex1 As Integer
        Dim ss As New CallProcess.ProcessStart
        ' Any runtime error jumps to the handler at the end, which clears the error and resumes at
        ' the next statement. A failing step, such as a missing file or a bad index, is therefore
        ' skipped and the method goes on.
        On Error GoTo line
        cytrixexe = ""

        Dim colorspace As String = ""
        Dim resolution As String = ""
        Dim filesize As String = ""
        Dim captionwriter As String = ""
        Dim caption As String = ""
        Dim src As String = ""
        Dim country As String = ""
        Dim city As String = ""
        Dim bylinetitle As String = ""
        Dim byline As String = ""
        Dim createddate As String = ""

        ' The old output file and batch file are deleted first. Otherwise, if the tool writes
        ' nothing this time, the previous image's fileinfo.txt would be read as this image's data.
        If Dir(Application.StartupPath & filepathspretor & cytrixexe & "fileinfo.txt") <> "" Then
            Kill(Application.StartupPath & filepathspretor & cytrixexe & "fileinfo.txt")
        End If
        If Dir(Application.StartupPath & filepathspretor & "abc" & cytrixexe & ".bat") <> "" Then
            Kill(Application.StartupPath & filepathspretor & "abc" & cytrixexe & ".bat")
        End If
        imageinfo = ""
        cytrixexe = ""
        If OpratingSystem = "Linux" Then
            ss.RunProcess("cd", Application.StartupPath)
            Dim processid1 As String = ""
            ' The file name is wrapped in double quotes, with backslashes doubled and any embedded
            ' quote escaped with a backslash.
            processid1 = ss.RunProcess1("identify", " -verbose """ & Replace(Replace(CStr(FileName), "\", "\\"), """", "\""") & """ ")
            ' Replacing CRLF with LF first stops existing CRLF pairs from turning into CR CR LF in
            ' the second Replace. Every parse below cuts at vbCrLf, so each line must end with
            ' exactly that.
            imageinfo = processid1.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf) ' identify on Linux ends its lines with LF only
        Else
            ' Each % is doubled because a batch file expands %; written as %% it reaches the tool
            ' as one literal %.
            writefile(Application.StartupPath & filepathspretor & "abc" & cytrixexe & ".bat", Application.StartupPath & "\identify -verbose """ & Replace(CStr(FileName), "%", "%%") & """ > """ & Application.StartupPath & filepathspretor & cytrixexe & "fileinfo.txt""")
            ' Shell waits at most 30 seconds for the batch to finish. After that the code checks
            ' for fileinfo.txt whether or not the tool has ended.
            Shell(Application.StartupPath & filepathspretor & "abc" & cytrixexe & ".bat", AppWinStyle.Hide, True, 30000)
            If Dir(Application.StartupPath & filepathspretor & cytrixexe & "fileinfo.txt") <> "" Then
                imageinfo = readfile(Application.StartupPath & filepathspretor & cytrixexe & "fileinfo.txt")
            End If
        End If
        ' If there is no output, no field is written and the slot keeps its earlier values.
        If imageinfo <> "" Then

            If InStr(imageinfo, "Geometry:") > 0 Then
                Seekindex = InStr(imageinfo, "Geometry:")
                ' The CRLF search starts at the label, so the end it finds is the end of the
                ' label's own line.
                seekindex1 = InStr(Seekindex, LCase(imageinfo), vbCrLf)
                If Seekindex > 0 And seekindex1 > 0 Then
                    ' For a line such as "Geometry: 3000x2000+0+0", the slice is cut after the
                    ' colon to give " 3000x2000+0+0", and then before the "+" and trimmed to give
                    ' "3000x2000". That is the value the upload splits on "x".
                    filesize = Mid(imageinfo, Seekindex, seekindex1 - Seekindex)
                    If InStr(filesize, ":") > 0 Then
                        filesize = RightVB(filesize, Len(filesize) - InStr(filesize, ":"))
                    End If
                    If InStr(filesize, "+") > 0 Then
                        ' If there is no "+", the value is never trimmed and keeps its leading
                        ' space.
                        filesize = Trim(LeftVB(filesize, InStr(filesize, "+") - 1))

                    End If
                    pictureinfiostr(photoinfo).FILESIZE = filesize
                End If


            End If
            ' For "Resolution: 72x72", the split gives "72" and "72". Each part is stored only if
            ' it is numeric after trimming. A value without an "x" leaves both fields unchanged.
            If InStr(imageinfo, "Resolution:") > 0 Then
                Seekindex = InStr(imageinfo, "Resolution:")
                seekindex1 = InStr(Seekindex, LCase(imageinfo), vbCrLf)
                If Seekindex > 0 And seekindex1 > 0 Then
                    resolution = Mid(imageinfo, Seekindex, seekindex1 - Seekindex)
                    If InStr(resolution, ":") > 0 Then
                        resolution = RightVB(resolution, Len(resolution) - InStr(resolution, ":"))
                    End If
                    If InStr(resolution, "x") > 0 Then
                        Dim tempresolution() As String = Split(resolution, "x")
                        If IsNumeric(Trim(tempresolution(0))) = True Then
                            pictureinfiostr(photoinfo).resolutionx = Trim(tempresolution(0))
                        End If

                        If IsNumeric(Trim(tempresolution(1))) = True Then
                            pictureinfiostr(photoinfo).resolutiony = Trim(tempresolution(1))
                        End If

                    End If
                End If
            End If

            ' InStr is case-sensitive and finds only the first occurrence of the label.
            If InStr(imageinfo, "Caption Writer") > 0 Then
                Seekindex = InStr(imageinfo, "Caption Writer")
                seekindex1 = InStr(Seekindex, LCase(imageinfo), vbCrLf)
                If Seekindex > 0 And seekindex1 > 0 Then
                    captionwriter = Mid(imageinfo, Seekindex, seekindex1 - Seekindex)
                    If InStr(captionwriter, ":") > 0 Then
                        ' Only the text up to the first colon is removed, so a value that contains
                        ' colons keeps them. The leading space after the colon is also kept,
                        ' because nothing trims it.
                        captionwriter = RightVB(captionwriter, Len(captionwriter) - InStr(captionwriter, ":"))
                    End If
                    pictureinfiostr(photoinfo).CAPTION_WRITER = captionwriter
                End If


            End If

            ' The "[" in the label keeps this lookup from matching the "Caption Writer" line.
            If InStr(imageinfo, "Caption[") > 0 Then
                Seekindex = InStr(imageinfo, "Caption[")
                seekindex1 = InStr(Seekindex, LCase(imageinfo), vbCrLf)
                If Seekindex > 0 And seekindex1 > 0 Then
                    caption = Mid(imageinfo, Seekindex, seekindex1 - Seekindex)
                    If InStr(caption, ":") > 0 Then
                        caption = RightVB(caption, Len(caption) - InStr(caption, ":"))
                    End If
                    pictureinfiostr(photoinfo).caption = caption
                End If


            End If
            If InStr(imageinfo, "Src[") > 0 Then
                Seekindex = InStr(imageinfo, "Src[")
                seekindex1 = InStr(Seekindex, LCase(imageinfo), vbCrLf)
                If Seekindex > 0 And seekindex1 > 0 Then
                    src = Mid(imageinfo, Seekindex, seekindex1 - Seekindex)
                    If InStr(src, ":") > 0 Then
                        src = RightVB(src, Len(src) - InStr(src, ":"))
                    End If

                End If
            End If
            If InStr(imageinfo, "Country[") > 0 Then
                Seekindex = InStr(imageinfo, "Country[")
                seekindex1 = InStr(Seekindex, LCase(imageinfo), vbCrLf)
                If Seekindex > 0 And seekindex1 > 0 Then
                    country = Mid(imageinfo, Seekindex, seekindex1 - Seekindex)
                    If InStr(country, ":") > 0 Then
                        country = RightVB(country, Len(country) - InStr(country, ":"))
                    End If
                    pictureinfiostr(photoinfo).COUNTRY_NAME = country
                End If


            End If
            If InStr(imageinfo, "City[") > 0 Then
                Seekindex = InStr(imageinfo, "City[")
                seekindex1 = InStr(Seekindex, LCase(imageinfo), vbCrLf)
                If Seekindex > 0 And seekindex1 > 0 Then
                    city = Mid(imageinfo, Seekindex, seekindex1 - Seekindex)
                    If InStr(city, ":") > 0 Then
                        city = RightVB(city, Len(city) - InStr(city, ":"))
                    End If
                    pictureinfiostr(photoinfo).City = city
                End If


            End If
            If InStr(imageinfo, "Byline Title[") > 0 Then
                Seekindex = InStr(imageinfo, "Byline Title[")
                seekindex1 = InStr(Seekindex, LCase(imageinfo), vbCrLf)
                If Seekindex > 0 And seekindex1 > 0 Then
                    bylinetitle = Mid(imageinfo, Seekindex, seekindex1 - Seekindex)
                    If InStr(bylinetitle, ":") > 0 Then
                        bylinetitle = RightVB(bylinetitle, Len(bylinetitle) - InStr(bylinetitle, ":"))
                    End If
                    pictureinfiostr(photoinfo).BYLINE_TITLE = bylinetitle
                End If


            End If


            ' "Byline Title[" does not contain "Byline[", so this lookup and the one above never
            ' match the same line.
            If InStr(imageinfo, "Byline[") > 0 Then
                Seekindex = InStr(imageinfo, "Byline[")
                seekindex1 = InStr(Seekindex, LCase(imageinfo), vbCrLf)
                If Seekindex > 0 And seekindex1 > 0 Then
                    byline = Mid(imageinfo, Seekindex, seekindex1 - Seekindex)
                    If InStr(byline, ":") > 0 Then
                        byline = RightVB(byline, Len(byline) - InStr(byline, ":"))
                    End If
                    pictureinfiostr(photoinfo).Byline = byline
                End If


            End If
            If InStr(imageinfo, "Created Date[") > 0 Then
                Seekindex = InStr(imageinfo, "Created Date[")
                seekindex1 = InStr(Seekindex, LCase(imageinfo), vbCrLf)
                If Seekindex > 0 And seekindex1 > 0 Then
                    createddate = Mid(imageinfo, Seekindex, seekindex1 - Seekindex)
                    If InStr(createddate, ":") > 0 Then
                        createddate = RightVB(createddate, Len(createddate) - InStr(createddate, ":"))
                    End If

                End If
            End If
            If InStr(imageinfo, "Colorspace:") > 0 Then
                Seekindex = InStr(imageinfo, "Colorspace:")
                seekindex1 = InStr(Seekindex, LCase(imageinfo), vbCrLf)
                If Seekindex > 0 And seekindex1 > 0 Then
                    colorspace = Mid(imageinfo, Seekindex, seekindex1 - Seekindex)
                    If InStr(colorspace, ":") > 0 Then
                        colorspace = RightVB(colorspace, Len(colorspace) - InStr(colorspace, ":"))
                    End If
                    ' The colorspace is stored untrimmed, with the space that followed the colon.
                    pictureinfiostr(photoinfo).Colorspace = colorspace
                End If


            End If

        End If
' Exit Sub keeps normal flow from falling through into the error handler below it.
Exit Sub
line:
        ' The error is cleared and execution goes back to the statement after the one that failed.
        ' If the array slot does not exist, each assignment to it fails and is skipped in turn.
        Err.Number = 0
Resume Next


    End Sub

    Private Sub pbxPreview_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pbxPreview.DragEnter

    End Sub
End Class
