' Rejects stories, rewrites image storage paths from one folder kind to another, and loads the
' font settings for the current user and publication. rejectStory finds the newest authored
' version of a story, marks that version rejected, records it in reject_story, raises the author's
' count in Assignment and appends a line to the story log. The six path converters uppercase the
' whole path and then swap known folder segments for one target segment. setactivefont fills
' regionalfont and regionalfontsize from the employee's saved preference, falling back to the
' publication's language, then fills agencyfont and agencyfontsize from the publication's agency
' language.
Imports System.Data.OleDb

Imports System.Drawing.Printing

Imports System.Windows.Forms

Imports System.Data

Imports System.Drawing.Text
Imports System.Drawing
Imports System
Partial Public Class functionclass


    ''' <summary>
    ''' Runs four writes in sequence, each built from the version and author read first; if no
    ''' authored row exists at the newest version, it returns before writing anything.
    ''' </summary>
    Public Function rejectStory(ByVal stycd As String)

        Dim lblAuthor As String


        Dim ds As New DataSet

        Dim a As Double

         'code for get version and author of story

        Dim storyinfoqry As String = "select  author,version from storyinfo where storycode='" & Replace(stycd, "'", "''") & "' AND VERSION=(select max(version) from storyinfo b where b.storycode=storyinfo.storycode) and author is not null"

        ' Each statement here passes through convertquery.changequery before being run.
        storyinfoqry = convertquery.changequery(storyinfoqry)


        ds = conn.getqueryresult(storyinfoqry)

        Dim version As String

        If ds.Tables(0).Rows.Count > 0 Then

            lblAuthor = ds.Tables(0).Rows(0)("author").ToString()

            version = ds.Tables(0).Rows(0)("version").ToString()

        Else

            ' No row means either no such story or the newest version has a null author; the
            ' function then ends with nothing changed and no log entry.
            ds.Clear()

            Exit Function

        End If

        ds.Clear()


        'code for update status of story at reject by particular version

        storyinfoqry = "Update StoryInfo Set Status='Reject' where StoryCode='" & Replace(stycd, "'", "''") & "' and VERSION='" & Replace(version, "'", "''") & "'"

        storyinfoqry = convertquery.changequery(storyinfoqry)

        conn.executenonquery1(storyinfoqry)

        'code enter story and version in reject table 

        storyinfoqry = "insert into reject_story (storycode,Version,Is_Hardcopy_Sent) values('" & Replace(stycd, "'", "''") & "','" & Replace(version, "'", "''") & "','N')"

        storyinfoqry = convertquery.changequery(storyinfoqry)

        conn.executenonquery1(storyinfoqry)



        'add +1 to existing number of stroy in table Assignment 
        storyinfoqry = "Select max(SCount) from Assignment where Login_Name='" & Replace(lblAuthor, "'", "''") & "'"

        storyinfoqry = convertquery.changequery(storyinfoqry)

        ds = conn.getqueryresult(storyinfoqry)

        If ds.Tables(0).Rows.Count > 0 Then

            If IsDBNull(ds.Tables(0).Rows(0).ItemArray(0)) = True Then

                ' First count for this author starts at 1.
                storyinfoqry = " Insert into Assignment(Login_Name,SCount,MsgType) values('" & Replace(lblAuthor, "'", "''") & "',1,'Modify')"

                storyinfoqry = convertquery.changequery(storyinfoqry)

                conn.executenonquery1(storyinfoqry)

            Else

                ' Example: a stored maximum of 4 gives a = 5, and every Assignment row for that
                ' login is set to 5 with MsgType 'Modify'.
                a = ds.Tables(0).Rows(0).ItemArray(0) + 1

                storyinfoqry = "Update Assignment Set SCount=" & a & ",MsgType='Modify' where Login_Name='" & Replace(lblAuthor, "'", "''") & "' "

                storyinfoqry = convertquery.changequery(storyinfoqry)

                conn.executenonquery1(storyinfoqry)

            End If

        End If

        ds.Dispose()

        ds = Nothing

        'Code for Enter Story Log 

        Dim sts As String = "->" & EmployeeName & " reject story at :" & DateTime.Now.ToLongTimeString & vbNewLine

        getfunction.Storylog(stycd, sts)


    End Function
    ''' <summary>
    ''' Maps Processed, SemiProcessed, Pictures\Thumb and Pictures\Large folders to CenterStories.
    ''' Example: "C:\Data\Pictures\Thumb\a.jpg" becomes "C:\DATA\CENTERSTORIES\A.JPG". The result is
    ''' always uppercase, even when no segment matched.
    ''' </summary>
    Public Function Convert_Centerstories(ByVal path As String)

        'Used To Convert the Storage path in to CenterStories

        Try

            ' The leading backslash keeps "\PROCESSEDIMAGE" from matching inside
            ' "\SEMIPROCESSEDIMAGE".
            path = path.ToUpper.Replace("\PROCESSEDIMAGE", "\CENTERSTORIES")

            path = path.ToUpper.Replace("\SEMIPROCESSEDIMAGE", "\CENTERSTORIES")

            path = path.ToUpper.Replace("\PICTURES\THUMB", "\CENTERSTORIES")

            path = path.ToUpper.Replace("\PICTURES\LARGE", "\CENTERSTORIES")


            Return path

        Catch ex As Exception

            ' On any error, including a Nothing path, the user sees a message, it is logged, and
            ' the function returns Nothing.
            MsgBox("functionclass_Convert_Centerstories :" & ex.Message)

            getfunction.createLogFile("functionclass_Convert_Centerstories :" & ex.Message)

        End Try

    End Function


    ''' <summary>
    ''' Same pattern as Convert_Centerstories, with SemiProcessedImage as the target folder.
    ''' </summary>
    Public Function Convert_SemiImagepath(ByVal path As String)


        Try
            'Used To Convert the Storage path in to Semi

            path = path.ToUpper.Replace("\PROCESSEDIMAGE", "\SEMIPROCESSEDIMAGE")

            path = path.ToUpper.Replace("\CENTERSTORIES", "\SEMIPROCESSEDIMAGE")

            path = path.ToUpper.Replace("\PICTURES\THUMB", "\SEMIPROCESSEDIMAGE")

            path = path.ToUpper.Replace("\PICTURES\LARGE", "\SEMIPROCESSEDIMAGE")


            Return path

        Catch ex As Exception

            MsgBox("functionclass_Convert_SemiImagepath :" & ex.Message)

            getfunction.createLogFile("functionclass_Convert_SemiImagepath :" & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Same pattern, with ProcessedImage as the target.
    ''' </summary>
    Public Function Convert_ProcessImagepath(ByVal path As String)

        Try

            'Used To Convert the Storage path in to Processed

            path = path.ToUpper.Replace("\CENTERSTORIES", "\PROCESSEDIMAGE")

            path = path.ToUpper.Replace("\SEMIPROCESSEDIMAGE", "\PROCESSEDIMAGE")

            path = path.ToUpper.Replace("\PICTURES\THUMB", "\PROCESSEDIMAGE")

            path = path.ToUpper.Replace("\PICTURES\LARGE", "\PROCESSEDIMAGE")


            Return path

        Catch ex As Exception

            MsgBox("functionclass_Convert_ProcessImagepath :" & ex.Message)

            getfunction.createLogFile("functionclass_Convert_ProcessImagepath :" & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Same pattern, with Pictures\Thumb as the target.
    ''' </summary>
    Public Function Convert_PicThumb(ByVal path As String)

        Try


            'Used To Convert the Storage path in to Pictures Thumb

            path = path.ToUpper.Replace("\PROCESSEDIMAGE", "\PICTURES\THUMB")

            path = path.ToUpper.Replace("\SEMIPROCESSEDIMAGE", "\PICTURES\THUMB")

            path = path.ToUpper.Replace("\CENTERSTORIES", "\PICTURES\THUMB")

            path = path.ToUpper.Replace("\PICTURES\LARGE", "\PICTURES\THUMB")


            Return path

        Catch ex As Exception

            MsgBox("functionclass_Convert_PicThumb :" & ex.Message)

            getfunction.createLogFile("functionclass_Convert_PicThumb :" & ex.Message)

        End Try

    End Function


    ''' <summary>
    ''' Same pattern, with Pictures\Large as the target.
    ''' </summary>
    Public Function Convert_PicLarge(ByVal path As String)

        Try

            'Used To Convert the Storage path in to Pictures Large

            path = path.ToUpper.Replace("\PROCESSEDIMAGE", "\PICTURES\LARGE")

            path = path.ToUpper.Replace("\SEMIPROCESSEDIMAGE", "\PICTURES\LARGE")

            path = path.ToUpper.Replace("\PICTURES\THUMB", "\PICTURES\LARGE")

            path = path.ToUpper.Replace("\CENTERSTORIES", "\PICTURES\LARGE")


            Return path

        Catch ex As Exception

            MsgBox("functionclass_Convert_PicLarge :" & ex.Message)

            getfunction.createLogFile("functionclass_Convert_PicLarge :" & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Appends \THUMB under ProcessedImage. Example: "D:\x\SemiProcessedImage\b.jpg" becomes
    ''' "D:\X\PROCESSEDIMAGE\THUMB\B.JPG".
    ''' </summary>
    Public Function Convert_ProcessImagepath_Thumb(ByVal path As String)

        Try

            'Used To Convert the Storage path in to Processed Thumb

            path = path.ToUpper.Replace("\PROCESSEDIMAGE", "\PROCESSEDIMAGE\THUMB")

            path = path.ToUpper.Replace("\SEMIPROCESSEDIMAGE", "\PROCESSEDIMAGE\THUMB")

            path = path.ToUpper.Replace("\PICTURES\THUMB", "\PROCESSEDIMAGE\THUMB")

            path = path.ToUpper.Replace("\CENTERSTORIES", "\PROCESSEDIMAGE\THUMB")

            path = path.ToUpper.Replace("\PICTURES\LARGE", "\PROCESSEDIMAGE\THUMB")


            Return path

        Catch ex As Exception

            ' On error, the logged text names Convert_PicLarge.
            MsgBox("functionclass_Convert_PicLarge :" & ex.Message)

            getfunction.createLogFile("functionclass_Convert_PicLarge :" & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Reads Empcode and writes the shared font fields. If no query returns rows, those fields keep
    ''' their earlier values. Nothing is returned.
    ''' </summary>
    Public Function setactivefont(ByVal publicationcode As String)

        Dim ds As New DataSet


        Dim qrytocheckEmpfont As String

        qrytocheckEmpfont = "Select Def_Font_Name,FONT_SIZE,employeecode from user_preference where employeecode='" & Replace(Empcode, "'", "''") & "'"

        ds = conn.getqueryresult(qrytocheckEmpfont)

        'If exist then select font from user default preference otherwise from publication default language

        If ds.Tables(0).Rows.Count > 0 Then

            ' The saved preference is used only when both the font name and the size are non-null;
            ' otherwise the publication language supplies both.
            If IsDBNull(ds.Tables(0).Rows(0).Item(0)) = False And IsDBNull(ds.Tables(0).Rows(0).Item(1)) = False Then

                regionalfont = ds.Tables(0).Rows(0).Item(0).ToString
                ' CInt rounds a fractional size to the nearest integer, with halves going to the
                ' even integer.
                regionalfontsize = CInt(ds.Tables(0).Rows(0).Item(1))

            Else

                qrytocheckEmpfont = "Select l.fontname,l.FontSize from language l,publication p where  p.languagecode=l.languagecode and p.id='" & Replace(publicationcode, "'", "''") & "'"

                ds = conn.getqueryresult(qrytocheckEmpfont)

                If ds.Tables(0).Rows.Count > 0 Then

                    regionalfont = ds.Tables(0).Rows(0).Item(0).ToString
                    regionalfontsize = CInt(ds.Tables(0).Rows(0).Item(1))

                End If

            End If
        Else

            ' Employee has no preference row at all, so the publication language is used directly.
            qrytocheckEmpfont = "Select l.fontname,l.FontSize from language l,publication p where  p.languagecode=l.languagecode and p.id='" & Replace(publicationcode, "'", "''") & "'"
            ds = conn.getqueryresult(qrytocheckEmpfont)

            If ds.Tables(0).Rows.Count > 0 Then

                regionalfont = ds.Tables(0).Rows(0).Item(0).ToString
                regionalfontsize = ds.Tables(0).Rows(0).Item(1)
            End If
        End If
        ds = Nothing

        Dim qrytogetagencyfont As String

        ' The agency font is matched on language DESCRIPTION equal to the publication's
        ' AgencyLanguages text, not on a language code.
        qrytogetagencyfont = "Select l.fontname,l.FontSize from language l,publication p where p.id='" & Replace(publicationcode, "'", "''") & "' and l.DESCRIPTION=p.AgencyLanguages"

        ds = conn.getqueryresult(qrytogetagencyfont)

        If ds.Tables(0).Rows.Count > 0 Then

            agencyfont = ds.Tables(0).Rows(0).Item(0).ToString
            agencyfontsize = ds.Tables(0).Rows(0).Item(1)
        End If

    End Function

End Class
