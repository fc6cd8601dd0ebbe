' Inserts the next version of a story into storyinfo as a TempSave row. Save1 reads the latest
' stored version for cols, depth, author and date, and looks up the desk and source code of
' version 1. It then encodes the story text and builds one INSERT, whose escaping depends on
' Module1.gdata. When Module1.mysql is set, an update then writes the sty text and story into the
' new row. savefile calls it for stories whose status is New.
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class editortv
    Inherits System.Windows.Forms.Form

    Private Sub Save1(ByVal storycod As String, ByVal versioncod As Integer, ByVal styfile As String)
        ' Any run-time error skips to the next statement, so a failed query or a missing row does
        ' not stop the method, and nothing is raised to savefile.
        On Error Resume Next
        ' The code used everywhere below comes from the form title, not from the storycod
        ' argument.
        editorstorycode = Me.Text.Replace("Editor-", "")
        Dim ownername As String
        Dim ownercode() As String
        Dim progresstext() As String
        Dim holdcode() As String
        Dim deskcode As String
        Dim heading As String

        Dim cols As Integer
        Dim depth As Integer
        Dim author As String
        Dim dateintended() As Date
        Dim priority As String
        Dim filen As String
        Dim credits As String
        Dim languagecode As Integer
        Dim ival As DataSet
        Dim fstatus As String
        Dim deskincharge As DataSet
        Dim comments As String

        Dim linsts() As String
        Dim login As String
        Dim savequery As String
        Dim ivers As String
        Dim asstd As Boolean
        Dim nowdates As String
        Dim resovers As String

        Dim updateversion As String


        resovers = "SELECT Storycode,Version,Story,Author,heading,cols,owner,source,depth,languagecode,storydate FROM storyinfo where storycode='" & editorstorycode & "' and version=(Select max(version) from storyinfo where storycode='" & editorstorycode & "')"
        ival = conn.getqueryresult(resovers)
        linsts = Split(progresstext(2), ",")
        ivers = ival.Tables(0).Rows(0)("Version").ToString()
        heading = ival.Tables(0).Rows(0)("heading").ToString()
        cols = ival.Tables(0).Rows(0)("cols")
        depth = ival.Tables(0).Rows(0)("depth")
        author = ival.Tables(0).Rows(0)("Author").ToString()
        credits = ival.Tables(0).Rows(0)("Author").ToString()
        nowdates = ival.Tables(0).Rows(0)("storydate").ToString()
        priority = "Low"
        comments = ""
        languagecode = ival.Tables(0).Rows(0)("languagecode")

        ' The stored language code is replaced by a fixed 5 for every insert.
        languagecode = "5"


        ' An empty sty text ends the method before anything is written.
        If styfile = "" Then Exit Sub

        ' Quotes and line breaks become tokens in the stored story, so It's becomes It<SNG-QTS>s.
        ' CRLF is replaced before a lone CR or LF, so each CRLF gives one <VBCRLF> token rather
        ' than two.
        filen = Replace(getstory(), "'", "<SNG-QTS>")
        filen = Replace(filen, """", "<DBL-QTS>")
        filen = Replace(filen, vbCrLf, "<VBCRLF>")
        filen = Replace(filen, Chr(13), "<VBCRLF>")
        filen = Replace(filen, Chr(10), "<VBCRLF>")

        ' The fields are joined with ~ and split again below, which fixes their slots. Slot 3
        ' holds Empcode, 4 the version, 5 the source, 6 the author, 7 the date, 8 the story code,
        ' 13 cols and 14 depth. Slots 0 to 2, 9 to 12 and 15 are empty.
        login = "~~~" & Module1.Empcode & "~" & ivers & "~" & ival.Tables(0).Rows(0)("source").ToString() & "~" & author & "~" & nowdates & "~" & editorstorycode & "~~~~~" & cols & "~" & depth & "~"

        If InStr(1, login, "~") = 0 Then
            MsgBox("Due to an environmental setback the data could not be saved. Please contact the administrator.", MsgBoxStyle.Critical, "Err")
            Exit Sub
        End If
        progresstext = Split(login, "~")

        linsts = Split(progresstext(2), ",")
        ownercode = Split(progresstext(0), ",")
        holdcode = Split(progresstext(1), ",")

        ' cols and depth come back from slots 13 and 14 as the values read from the latest row.
        editorstorycode = progresstext(8)
        heading = progresstext(12)
        cols = progresstext(13)
        depth = progresstext(14)

        ' Slot 3 is the author written when Module1.gdata is False. When it is blank, the current
        ' employee code is used.
        If Trim(progresstext(3)) = "" Then progresstext(3) = Module1.Empcode

        ' The desk comes from version 1 of the story. With no desk found, the user's own desk code
        ' is used.
        savequery = "Select DeskIncharge,deskcode from Desks where DeskCode=(Select DeskCode from storyinfo where storycode='" & editorstorycode & "' and version = 1)"
        deskincharge = conn.getqueryresult(savequery)

        If deskincharge.Tables(0).Rows.Count > 0 Then
            ownername = deskincharge.Tables(0).Rows(0)("DeskIncharge").ToString()
            deskcode = deskincharge.Tables(0).Rows(0)("deskcode").ToString()
        End If
        deskincharge.Dispose()
        deskincharge = Nothing
        If deskcode = "" Then
            deskcode = Module1.userdeskcode
        End If

        savequery = "Select sourcecode from storyinfo where storycode='" & editorstorycode & "' and version=1"
        deskincharge = conn.getqueryresult(savequery)
        Dim sccode As String
        ' The source code also comes from version 1, and falls back to the user's center code.
        If deskincharge.Tables(0).Rows.Count > 0 Then
            sccode = deskincharge.Tables(0).Rows(0)("sourcecode").ToString()
        Else
            sccode = Module1.usercentercode
        End If
        deskincharge.Dispose()
        deskincharge = Nothing

        savequery = ""


        ' The 29 columns are matched one to one by the values appended below. StyFile is inserted
        ' empty, and the status is TempSave.
        savequery = "Insert into StoryInfo(StoryCode,Heading,Comments,Keywords,Source,Referenceinfo,status,Version,Multiplecenters,Published,Author,Owner,FilePath,DateIntended,Priority,SourceCode,Story,LanguageCode,Assigned,DeskCode,DeskPriority,StyFile,TextFile,Slug,Cols,Depth,ispressrelease,publicationcode,centercode) values ('" & editorstorycode & "','"

        ' With gdata set, single quotes are doubled, and each € and & is spliced in as a char(...)
        ' call joined with +. So A&B becomes 'A' + char(38) + 'B'. The version is the stored
        ' latest plus one.
        If Module1.gdata = True Then
            savequery = savequery & Replace(Replace(Replace(GetALLHeadings(), "'", "''"), "€", "' + char(128) + '"), "&", "' + char(38) + '") & "','" & Replace(Replace(Replace(GetComments(), "'", "''"), "€", "' + char(128) + '"), "&", "' + char(38) +'") & "','" & Replace(Replace(Replace(progresstext(9), "'", "''"), "€", "' + char(128) + '"), "&", "' + char(38) +'") & "','" & Replace(Replace(Replace(Replace(progresstext(5), "18", "Center"), "'", "''"), "€", "' + char(128) + '"), "&", "' + char(38) +'") & "','" & Replace(Replace(Replace(progresstext(10), "'", "''"), "€", "' + char(128) + '"), "&", "' + char(38) +'")
            asstd = True
            savequery = savequery & "','TempSave"
            ' sccode here and deskcode further on are placed without quotes, so they go into the
            ' statement as bare values.
            savequery = savequery & "'," & ivers + 1 & ",'" & fstatus & "','Y','" & Module1.Author_code & "','" & Replace(credits, "'", "''") & "','\\','" & Format(Now, Module1.dformat1) & "','" & progresstext(11) & "'," & sccode & ",'"
            savequery = savequery & Replace(Replace(Replace(filen, "'", "''"), "€", "€"), "&", "&")
            savequery = savequery & "'," & languagecode & ",'Y'," & deskcode & ",'" & priority & "','','N','" & Trim(Replace(Replace(Replace(" " & txttopheading.Text, "€", "€"), "&", "&"), "'", "''")) & "'," & cols & ",'" & depth & "','" & comments & "','" & Module1.publicationcode & "','" & Module1.usercentercode & "')"
        Else
            ' Otherwise each quote, € and & is spliced in as a chr(...) call joined with ||. The
            ' version is versioncod plus one, and the date is written as dd-MM-yy.
            savequery = savequery & Replace(Replace(Replace(GetALLHeadings(), "'", "' || chr(39) ||'"), "€", "' || chr(128) || '"), "&", "' || chr(38) ||'") & "','" & Replace(Replace(Replace(GetComments(), "'", "' || chr(39) ||'"), "€", "' || chr(128) || '"), "&", "' || chr(38) ||'") & "','" & Replace(Replace(Replace(progresstext(9), "'", "' || chr(39) ||'"), "€", "' || chr(128) || '"), "&", "' || chr(38) ||'") & "','" & Replace(Replace(Replace(progresstext(5), "'", "' || chr(39) ||'"), "€", "' || chr(128) || '"), "&", "' || chr(38) ||'") & "','" & Replace(Replace(Replace(progresstext(10), "'", "' || chr(39) ||'"), "€", "' || chr(128) || '"), "&", "' || chr(38) ||'")
            asstd = True
            savequery = savequery & "','TempSave"
            savequery = savequery & "'," & versioncod + 1 & ",'" & fstatus & "','Y','" & progresstext(3) & "','" & credits & "','\\','" & Format(Now, "dd-MM-yy") & "','" & progresstext(11) & "'," & sccode & ",'"
            savequery = savequery & Replace(Replace(Replace(filen, "'", "' || chr(39) ||'"), "€", "' || chr(128) || '"), "&", "' || chr(38) ||'") & "'," & languagecode & ",'Y'," & deskcode & ",'" & priority & "','','N','" & Trim(Replace(Replace(Replace(" " & txttopheading.Text, "'", "' || chr(39) ||'"), "€", "' || chr(128) || '"), "&", "' || chr(38) ||'")) & "'," & cols & ",'" & depth & "','" & comments & "','" & Module1.publicationcode & "','" & Module1.usercentercode & "')"
        End If

        If Module1.localstory = True Then
            savequery = Module1.convertquery.changequery(savequery)
            conn.executenonquery1(savequery)
        Else
            savequery = Module1.convertquery.changequery(savequery)
            conn.executenonquery1(savequery)
        End If

        ' With mysql set, the new row then receives the sty text and the encoded story, and it is
        ' found by versioncod + 1.
        If Module1.mysql Then
            updateversion = "update storyinfo set story='" & Replace(filen, "'", "''") & "',styfile='" & Replace(styfile, "'", "''") & "' where storycode='" & editorstorycode & "' and version=" & versioncod + 1
            conn.executenonquery1(updateversion)
        End If

    End Sub
End Class
