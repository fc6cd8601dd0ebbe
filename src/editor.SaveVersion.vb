' Saves the open story as a new version row in storyinfo. Save1 reads the latest version's row and
' the language code of the regional font, takes desk and source code from version 1, and encodes
' the body text. It then builds one INSERT whose string quoting depends on gdata. When mysql is
' set or db_name is "sql", an UPDATE then rewrites story and styfile on the new version. Any
' runtime error jumps to one failure message, and an empty styfile ends the method before anything
' is written.
Imports System.Data.OleDb
Imports System.Data.Sql
Imports MySql.Data.MySqlClient

Partial Public Class editor
    Inherits System.Windows.Forms.Form

#Region "save"
    Private Sub Save1(ByVal storycod As String, ByVal versioncod As Integer, ByVal styfile As String)
        ' Every runtime error below, including a query that returns no rows, lands at SaveFailed.
        ' The Exit Sub before that label keeps a successful save from showing the message.
        On Error GoTo SaveFailed
        editorstorycode = Me.Text.Replace("Editor-", "")
        Dim lastautor As String
        Dim multipleempcode() As String
        Dim multiplecenters() As String
        Dim cols As Integer
        Dim storydate() As Date
        Dim depth As Integer
        Dim deskcode As String
        Dim deskincharge As String
        Dim priority As String
        Dim fntname As DataSet
        Dim Dsdeskincharge As DataSet
        Dim ds1 As DataSet
        Dim filepath As String
        Dim fontindex As Object
        Dim iii As Object
        Dim languagecode As Integer
        Dim mcenters As String
        Dim Author As String
        Dim ifpressrelease As String
        Dim data() As String
        Dim heading As String
        Dim sourcecode As String
        Dim storyquery As String
        Dim datestory As String
        Dim authorempcode() As String
        Dim lastversion As String

        ' The nested max(version) picks the newest row for this story code. Rows(0) on an empty
        ' result raises an error and goes to SaveFailed.
        storyquery = "SELECT Storycode,Version,Story,Author,heading,cols,owner,source,depth,languagecode,storydate,filepath FROM storyinfo where storycode='" & Replace(editorstorycode, "'", "''") & "' and version=(Select max(version) from storyinfo where storycode='" & Replace(editorstorycode, "'", "''") & "')"
        ds1 = conn.getqueryresult(storyquery)
        multiplecenters = Split(mcenters, ",")
        lastversion = ds1.Tables(0).Rows(0)("Version").ToString
        heading = ds1.Tables(0).Rows(0)("heading").ToString
        cols = Val(ds1.Tables(0).Rows(0)("cols").ToString)
        depth = Val(ds1.Tables(0).Rows(0)("depth").ToString)
        lastautor = ds1.Tables(0).Rows(0)("Author").ToString
        Author = ds1.Tables(0).Rows(0)("Author").ToString
        datestory = ds1.Tables(0).Rows(0)("storydate").ToString
        filepath = ds1.Tables(0).Rows(0)("filepath").ToString
        priority = "Low"
        ifpressrelease = ""
        languagecode = CInt(ds1.Tables(0).Rows(0)("languagecode"))

        '*****find font name from ur combo box
        For iii = LBound(fill_language.Fontnames) To UBound(fill_language.Fontnames)
            If LCase(txtstory.Font.Name) = LCase(fill_language.Fontnames(iii)) Then
                fontindex = iii + 1
                Exit For
            End If
        Next

        fntname = New DataSet()
        Dim fontquery As String = "select languagecode from language where fontname='" & Replace(regionalfont, "'", "''") & "'"
        fntname = conn.getqueryresult(fontquery)
        ' This replaces the language code read from the story row with the one stored for
        ' regionalfont. A font with no language row raises an error.
        languagecode = CInt(fntname.Tables(0).Rows(0)(0).ToString)
        ' The lookups above still run, but without a styfile nothing is inserted.
        If styfile = "" Then Exit Sub

        Dim strbodytext As String
        strbodytext = getstory()
        ' Quotes and line breaks become text markers. CRLF is replaced before lone CR and LF, so
        ' "a" CR LF "b" gives "a<VBCRLF>b" and not two markers.
        strbodytext = Replace(strbodytext, "'", "<SNG-QTS>")
        strbodytext = Replace(strbodytext, Chr(34), "<DBL-QTS>")
        strbodytext = Replace(strbodytext, Chr(13) & Chr(10), "<VBCRLF>")
        strbodytext = Replace(strbodytext, Chr(13), "<VBCRLF>")
        strbodytext = Replace(strbodytext, Chr(10), "<VBCRLF>")

        Dim checin As String
        ' Split on "~", this gives Empcode at index 3, the source at 5, the story code at 8, cols
        ' at 13 and depth at 14. Indexes 0 to 2 and 9 to 12 are empty.
        checin = "~~~" & Empcode & "~" & lastversion & "~" & ds1.Tables(0).Rows(0)("source").ToString & "~" & lastautor & "~" & datestory & "~" & editorstorycode & "~~~~~" & cols & "~" & depth & "~"
        If InStr(1, checin, "~") = 0 Then
            MsgBox("Due to an environmental setback the data could not be saved. Please contact the administrator.", MsgBoxStyle.Critical, "Err")
            Exit Sub
        End If

        data = Split(checin, "~")
        multiplecenters = Split(data(2), ",")
        multipleempcode = Split(data(0), ",")
        authorempcode = Split(data(1), ",")
        editorstorycode = data(8)
        heading = data(12)
        ' CInt raises an error if the stored cols or depth is not numeric.
        cols = CInt(data(13))
        depth = CInt(data(14))
        If Trim(data(3)) = "" Then data(3) = Empcode
        Dim query As String
        ' Desk and source come from version 1 of the story, not from the latest version.
        query = "Select DeskIncharge,deskcode from Desks where DeskCode=(Select DeskCode from storyinfo where storycode='" & Replace(editorstorycode, "'", "''") & "' and version = 1)"
        Dsdeskincharge = conn.getqueryresult(query)
        If Dsdeskincharge.Tables(0).Rows.Count > 0 Then
            deskincharge = Dsdeskincharge.Tables(0).Rows(0)("DeskIncharge").ToString
            deskcode = Dsdeskincharge.Tables(0).Rows(0)("deskcode").ToString()
        End If
        Dsdeskincharge.Dispose()
        Dsdeskincharge = Nothing
        ' With no desk row, the user's own desk code is used.
        If deskcode = "" Then deskcode = userdeskcode
        query = "Select sourcecode from storyinfo where storycode='" & Replace(editorstorycode, "'", "''") & "' and version=1"
        Dsdeskincharge = conn.getqueryresult(query)
        If Dsdeskincharge.Tables(0).Rows.Count > 0 Then
            sourcecode = Dsdeskincharge.Tables(0).Rows(0)("sourcecode").ToString
        Else
            ' Without a version 1 row, the user's centre code stands in as the source code. It is
            ' written unquoted into the insert.
            sourcecode = usercentercode
        End If
        Dsdeskincharge.Dispose()
        Dsdeskincharge = Nothing

        query = ""
        query = "Insert into StoryInfo(StoryCode,Heading,Comments,Keywords,Source,Referenceinfo,status,Version,Multiplecenters,Published,Author,Owner,FilePath,DateIntended,Priority,SourceCode,Story,LanguageCode,Assigned,DeskCode,DeskPriority,StyFile,TextFile,Slug,Cols,Depth,ispressrelease,publicationcode,centercode) values ('" & Replace(editorstorycode, "'", "''") & "',N'"

        If gdata = True Then
            ' This branch doubles single quotes and splices € and & back in as char(128) and
            ' char(38) with + concatenation. It also turns "18" in the source into "Center".
            query = query & Replace(Replace(Replace(GetALLHeadings, "'", "''"), "€", "' + char(128) + '"), "&", "' + char(38) + '") & "',N'" & Replace(Replace(Replace(GetComments(), "'", "''"), "€", "' + char(128) + '"), "&", "' + char(38) +'") & "','" & Replace(Replace(Replace(data(9), "'", "''"), "€", "' + char(128) + '"), "&", "' + char(38) +'") & "','" & Replace(Replace(Replace(Replace(data(5), "18", "Center"), "'", "''"), "€", "' + char(128) + '"), "&", "' + char(38) +'") & "','" & Replace(Replace(Replace(data(10), "'", "''"), "€", "' + char(128) + '"), "&", "' + char(38) +'")
            Dim status1 As Boolean
            status1 = True
            query = query & "','" & "TempSave"
            ' The version is the latest stored version plus one, for example "3" becomes 4. The
            ' date uses dformat1.
            query = query & "'," & lastversion + 1 & ",'" & mcenters & "','" & "Y" & "','" & Author_code & "','" & Replace(Author, "'", "''") & "','" & Replace(filepath, "'", "''") & "','" & Format(Now, dformat1) & "','" & data(11) & "'," & sourcecode & ",N'"
            query = query & Replace(Replace(Replace(strbodytext, "'", "''"), "€", "€"), "&", "&")
            query = query & "'," & languagecode & ",'Y'," & deskcode & ",'" & priority & "','','N',N'" & Trim(Replace(Replace(Replace(" " & txttopheading.Text, "€", "€"), "&", "&"), "'", "''")) & "'," & cols & ",'" & depth & "','" & ifpressrelease & "','" & publicationcode & "','" & usercentercode & "')"

        Else
            ' This branch writes quotes, € and & as chr() pieces joined with ||, and leaves the
            ' source unchanged.
            query = query & Replace(Replace(Replace(GetALLHeadings, "'", "' || chr(39) ||'"), "€", "' || chr(128) || '"), "&", "' || chr(38) ||'") & "',N'" & Replace(Replace(Replace(GetComments(), "'", "' || chr(39) ||'"), "€", "' || chr(128) || '"), "&", "' || chr(38) ||'") & "','" & Replace(Replace(Replace(data(9), "'", "' || chr(39) ||'"), "€", "' || chr(128) || '"), "&", "' || chr(38) ||'") & "','" & Replace(Replace(Replace(data(5), "'", "' || chr(39) ||'"), "€", "' || chr(128) || '"), "&", "' || chr(38) ||'") & "','" & Replace(Replace(Replace(data(10), "'", "' || chr(39) ||'"), "€", "' || chr(128) || '"), "&", "' || chr(38) ||'")
            Dim status1 As Boolean
            status1 = True
            query = query & "','" & "TempSave"
            ' This branch numbers the version from the versioncod argument, takes the author from
            ' data(3) and formats the date as dd-MM-yy.
            query = query & "'," & versioncod + 1 & ",'" & mcenters & "','" & "Y" & "','" & data(3) & "','" & Replace(Author, "'", "''") & "','" & Replace(filepath, "'", "''") & "','" & Format(Now, "dd-MM-yy") & "','" & data(11) & "'," & sourcecode & ",'"
            query = query & Replace(Replace(Replace(strbodytext, "'", "' || chr(39) ||'"), "€", "' || chr(128) || '"), "&", "' || chr(38) ||'") & "'," & languagecode & ",'" & "Y" & "'," & deskcode & ",'" & priority & "','','N','" & Trim(Replace(Replace(Replace(" " & txttopheading.Text, "'", "' || chr(39) ||'"), "€", "' || chr(128) || '"), "&", "' || chr(38) ||'")) & "'," & cols & ",'" & depth & "','" & ifpressrelease & "','" & publicationcode & "','" & usercentercode & "')"
        End If

        If localstory = True Then
            ' Both branches pass the query through changequery before running it.
            query = convertquery.changequery(query)
            conn.executenonquery1(query)
        Else
            query = convertquery.changequery(query)
            conn.executenonquery1(query)
        End If

        ' The row written above is found again by story code and version versioncod+1. Its story
        ' and styfile are then set with doubled quotes only.
        If mysql = True Or db_name = "sql" Then

            Dim updatequery2 As String
            updatequery2 = "update storyinfo set story=N'" & Replace(strbodytext, "'", "''") & "',styfile=N'" & Replace(styfile, "'", "''") & "' where storycode='" & Replace(editorstorycode, "'", "''") & "' and version=" & versioncod + 1
            conn.executenonquery1(updatequery2)
        Else
        End If
        Exit Sub
SaveFailed:
        MsgBox("Due to an environmental setback the data could not be saved. Please contact the administrator.", MsgBoxStyle.Critical, "Err")
    End Sub
#End Region
End Class
