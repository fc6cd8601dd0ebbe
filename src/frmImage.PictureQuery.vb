' Builds the SQL text for the picture register's search grid from the form's filter controls: one
' query for pictures from the center and one for pictures from agencies. Each function picks a
' SELECT that calls the status function with a dbo prefix when db_name is "sql" and without one
' otherwise. It then appends AND clauses for source, status, sub-source, desk and free text, in
' that order, and ends with the date range and ORDER BY. Both read the same date pickers, combos
' and shared values (usercentercode, publicationcode, userdeskcode, definetime) and only return
' the string; neither runs it.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Security.AccessControl
Imports System.Security
Imports System.Threading.Thread
Partial Public Class frmImage

    Inherits System.Windows.Forms.Form

#Region "FUNCTIONS"
    ''' <summary>
    ''' Returns the query for the center's own pictures in photoinfo as an untyped (Object) value.
    ''' On any exception it shows and logs the message, and because the return value is never
    ''' assigned on that path, callers get Nothing.
    ''' </summary>
    Public Function Create_Query(ByVal serchingText As String)
        Try
            Dim ds As DataSet
            ds = New DataSet
            Dim fdatetime As String
            Dim Tdatetime As String
            Dim SqlString() As String
            ' The invariant culture keeps "/" as the date separator whatever the regional setting.
            ' Both bounds get the same definetime suffix, and the same strings feed the status
            ' function and the final range filter.
            fdatetime = DTPpicturefromdate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + definetime
            Tdatetime = DTPpicturetodate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + definetime
            Dim Sql As String
            Sql = ""
            Sql = ""

            ' The status combo chooses the FROM clause. Empty, "all" and "new" use the plain
            ' photoinfo/desks join. The scanned and attached branch below adds storypictures.
            ' Every other status text falls to the last plain join.
            If cmdadvsorting.Text = "" Or LCase(cmdadvsorting.Text) = "all" Or LCase(cmdadvsorting.Text) = "new" Then

                ' The Status column comes from getphotohead, given the file path, both date bounds
                ' and the user's center. Transfered_by looks up the parent desk's description
                ' within the same center and publication, with isnull turning a null description
                ' into an empty string.
                If db_name = "sql" Then
                    Sql = "Select filepath as Filename,photodate As Photodate,dbo.getphotohead(filepath,'" & fdatetime & "','" & Tdatetime & "','" & usercentercode & "') as Status," & _
                        "desks.description As Deskname,p.Source,(select description from centers where centers.centercode=sourcecode) as Sourcename,filepath,p.deskcode as Deskcode,(select isnull(description,'') from desks where deskcode=p.parentdeskcode and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "') as Transfered_by from photoinfo p,desks where desks.deskcode=p.deskcode and converted=1 "

                Else
                    Sql = "Select filepath as Filename,photodate As Photodate,getphotohead(filepath,'" & fdatetime & "','" & Tdatetime & "','" & usercentercode & "') as Status," & _
   "desks.description As Deskname,p.Source,(select description from centers where centers.centercode=sourcecode) as Sourcename,filepath,p.deskcode as Deskcode,(select isnull(description,'') from desks where deskcode=p.parentdeskcode and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "') as Transfered_by from photoinfo p,desks where desks.deskcode=p.deskcode and converted=1 "

                End If

            Else

                ' Only these two statuses join storypictures as s on path. The filters added for
                ' them further down test s.scan and s.storycode, so adding a status that reads s
                ' also needs this join, or the SQL will name an unknown alias.
                If LCase(cmdadvsorting.Text) = "scanned" Or LCase(cmdadvsorting.Text) = "attached" Then
                    If db_name = "sql" Then


                        Sql = "Select filepath as Filename,photodate As Photodate,dbo.getphotohead(filepath,'" & fdatetime & "','" & Tdatetime & "','" & usercentercode & "') as Status," & _
                            "desks.description As Deskname,p.Source,(select description from centers where centers.centercode=sourcecode) as Sourcename,filepath,p.deskcode as Deskcode,(select isnull(description,'') from desks where deskcode=p.parentdeskcode and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "') as Transfered_by from photoinfo p,desks,storypictures s where p.filepath=s.path and desks.deskcode=p.deskcode and converted=1 "

                    Else

                        Sql = "Select filepath as Filename,photodate As Photodate,getphotohead(filepath,'" & fdatetime & "','" & Tdatetime & "','" & usercentercode & "') as Status," & _
                            "desks.description As Deskname,p.Source,(select description from centers where centers.centercode=sourcecode) as Sourcename,filepath,p.deskcode as Deskcode,(select isnull(description,'') from desks where deskcode=p.parentdeskcode and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "') as Transfered_by from photoinfo p,desks,storypictures s where p.filepath=s.path and desks.deskcode=p.deskcode and converted=1 "

                    End If
                Else
                    If db_name = "sql" Then
                        Sql = "Select filepath as Filename,photodate As Photodate,dbo.getphotohead(filepath,'" & fdatetime & "','" & Tdatetime & "','" & usercentercode & "') as Status," & _
                       "desks.description As Deskname,p.Source,(select description from centers where centers.centercode=sourcecode) as Sourcename,filepath,p.deskcode as Deskcode,(select isnull(description,'') from desks where deskcode=p.parentdeskcode and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "') as Transfered_by from photoinfo p,desks where desks.deskcode=p.deskcode and converted=1 "

                    Else
                        Sql = "Select filepath as Filename,photodate As Photodate,getphotohead(filepath,'" & fdatetime & "','" & Tdatetime & "','" & usercentercode & "') as Status," & _
                           "desks.description As Deskname,p.Source,(select description from centers where centers.centercode=sourcecode) as Sourcename,filepath,p.deskcode as Deskcode,(select isnull(description,'') from desks where deskcode=p.parentdeskcode and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "') as Transfered_by from photoinfo p,desks where desks.deskcode=p.deskcode and converted=1 "

                    End If

                End If
            End If
            ' Maps the status text to Toscanner and scanned conditions. Empty or "all" keeps null,
            ' 0 and 1, while "new" keeps only pictures never sent to the scanner (null, '' or
            ' '0'). The comparison is case-insensitive, so "New" behaves like "new".
            If cmdadvsorting.Text = "" Or LCase(cmdadvsorting.Text) = "all" Then
                Sql = Sql & " and (p.Toscanner is null or p.Toscanner = 0 or p.Toscanner = 1) "

            ElseIf LCase(cmdadvsorting.Text) = "new" Then
                Sql = Sql & " and  (p.Toscanner is null or p.Toscanner='' or p.Toscanner='0') "

            ElseIf LCase(cmdadvsorting.Text) = "assigned" Then
                ' Assigned pictures have been sent to the scanner (Toscanner '1') but their
                ' scanned flag is still empty, null, '0' or '2'.
                Sql = Sql & " and  p.Toscanner ='1' and (p.scanned='' or p.scanned is null or p.scanned='0' or p.scanned='2') "
            ElseIf LCase(cmdadvsorting.Text) = "scanned" Then
                ' For "Scanned", LCase gives "scanned", so the storypictures join is used and a
                ' row needs s.scan='1' with no storycode: scanned but not yet attached to a story.
                ' "attached" below differs only in requiring a non-empty storycode.
                Sql = Sql & " and  p.Toscanner ='1' and p.scanned='1' and s.scan='1' and (s.storycode='' or s.storycode is null) "
            ElseIf LCase(cmdadvsorting.Text) = "attached" Then
                Sql = Sql & " and  p.Toscanner ='1' and p.scanned='1' and s.scan='1' and s.storycode<>''"

            Else
                ' Other texts, such as "assigned", "transfer-in" and "transfer-out", fall here
                ' when not matched above. They get the same Toscanner filter as "all". The
                ' transfer direction is applied later in the desk filter.
                Sql = Sql & " and (p.Toscanner is null or p.Toscanner = 0 or p.Toscanner = 1) "

            End If


            ' In the picture register the local source is always 'CENTER'.
            Sql = Sql & " and p.Source='Center'"


            ' A chosen sub-source is turned into its CENTERCODE by description. Single quotes are
            ' doubled so a name like St. John's stays one literal ('St. John''s'). The scalar
            ' subquery must match at most one center.
            If LCase(cmbsubsource.Text) <> "" And LCase(cmbsubsource.Text) <> "all" Then
                Sql = Sql & " and p.sourcecode=(select CENTERCODE from CENTERS where description='" & Replace(cmbsubsource.Text, "'", "''") & "') "

            Else
                Sql = Sql & ""
            End If
            ' The desk filter is skipped when the combo is empty, "all" or "desk". The chosen desk
            ' is resolved by description within the user's center and publication, so that lookup
            ' must also return at most one desk code.
            If LCase(cmddesk.Text) <> "" And LCase(cmddesk.Text) <> "all" And LCase(cmddesk.Text) <> "desk" Then
                If LCase(cmddesk.Text) = "all" Or cmddesk.Text = "" Then
                    Sql = Sql & ""
                Else

                    If LCase(cmdadvsorting.Text) = "transfer-in" Then
                        ' Transfer-in keeps pictures now on the chosen desk whose parent desk is
                        ' set and is not the user's own desk, meaning they arrived from another
                        ' desk.
                        Sql = Sql & " and p.deskcode=(select deskcode from desks where description='" & Replace(cmddesk.Text, "'", "''") & "' and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "') and (p.parentdeskcode<>'' and p.parentdeskcode<>'" & userdeskcode & "' )"
                    ElseIf LCase(cmdadvsorting.Text) = "transfer-out" Then
                        ' Transfer-out is the reverse: the picture is no longer on the chosen desk
                        ' and its parent desk is the user's desk, meaning it was sent away from
                        ' here.
                        Sql = Sql & " and p.deskcode<>(select deskcode from desks where description='" & Replace(cmddesk.Text, "'", "''") & "' and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "') and (p.parentdeskcode<>'' and p.parentdeskcode='" & userdeskcode & "' )"
                    Else
                        Sql = Sql & " and p.deskcode=(select deskcode from desks where description='" & Replace(cmddesk.Text, "'", "''") & "' and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "')"

                    End If

                End If
            End If

            ' Free-text search is skipped for blank input and for the prompt text "text search",
            ' in any case and with surrounding spaces. The untrimmed text is what gets searched.
            If Trim(serchingText) <> "" And Trim(LCase(serchingText)) <> "text search" Then

                ' All column tests are ORed inside one parenthesised group, so a single match
                ' anywhere satisfies the search without loosening the preceding AND filters. Both
                ' the column and the text are uppercased for a case-insensitive match. For
                ' example, "rain" becomes LIKE '%RAIN%'.
                Sql = Sql & " and (upper(p.Caption) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"

                Sql = Sql & " or upper(p.REFERENCEINFO) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.Keywords) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.CAPTION_WRITER) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.HEADLINE) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.SPECIAL_INSTRUCTIONS) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.BYLINE) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.BYLINE_TITLE) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.CREDIT)  like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.OBJECT_NAME) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.PROVINCE_STATE) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.COUNTRY_NAME) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                ' Whatever mysqllike() returns is placed inside the open OR group, directly after
                ' the file-path test and before the closing IMAGE_URL clause.
                Sql = Sql & " or upper(p.filepath) like '%" & Replace(UCase(serchingText), "'", "''") & "%' " & mysqllike() & " "
                Sql = Sql & " or upper(p.IMAGE_URL) like '%" & Replace(UCase(serchingText), "'", "''") & "%') "
            End If

            ' Both bounds include definetime and are compared inclusively. Results are limited to
            ' the user's center and ordered newest first. This clause always comes last because
            ' ORDER BY must end the statement.
            Sql = Sql & " and photodate>='" & fdatetime & "' and photodate<='" & Tdatetime & "' and p.centercode='" & usercentercode & "' order by photodate desc"

            Create_Query = Sql
            Create_Query = Create_Query
        Catch ex As Exception
            ' The message box and log entry carry the function name, which shows which builder
            ' failed.
            MsgBox("Create_Query," & ex.Message)
            getfunction.createLogFile("Create_Query :" & ex.Message)
        End Try

    End Function


    ''' <summary>
    ''' Builds the query for agency pictures in photoinfo_agency. It has the same error handling and
    ''' return behaviour as Create_Query, but no status-dependent joins and no desk filter.
    ''' </summary>
    Public Function Create_Query_agency(ByVal serchingText As String)
        Try
            Dim ds As DataSet
            ds = New DataSet

            Dim fdatetime As String
            Dim Tdatetime As String
            Dim SqlString() As String
            fdatetime = DTPpicturefromdate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + definetime
            Tdatetime = DTPpicturetodate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + definetime
            Dim Sql As String
            Sql = ""

            If db_name = "sql" Then
                ' getagencyphotostatus_mono takes its arguments as filepath, center, publication,
                ' from date, to date, which is a different order from getphotohead. The Toscanner
                ' filter equals the "all" case of the center query and is fixed in the base
                ' SELECT. Sourcename is resolved from the agency table, not centers.
                Sql = "Select filepath as Filename,photodate As Photodate,dbo.getagencyphotostatus_mono(filepath,'" & usercentercode & "','" & publicationcode & "','" & fdatetime & "','" & Tdatetime & "') as Status," & _
                    "desks.description As Deskname,Source,(select description from agency where agency.agencycode=sourcecode) as Sourcename,filepath,p.deskcode as Deskcode,(select isnull(description,'') from desks where deskcode=p.parentdeskcode and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "') as Transfered_by from photoinfo_agency p ,desks where desks.deskcode=p.deskcode and converted=1 and (Toscanner is null or Toscanner = 0 or Toscanner = 1)"

            Else
                Sql = "Select filepath as Filename,photodate As Photodate,getagencyphotostatus_mono(filepath,'" & usercentercode & "','" & publicationcode & "','" & fdatetime & "','" & Tdatetime & "') as Status," & _
                    "desks.description As Deskname,Source,(select description from agency where agency.agencycode=sourcecode) as Sourcename,filepath,p.deskcode as Deskcode,(select isnull(description,'') from desks where deskcode=p.parentdeskcode and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "') as Transfered_by from photoinfo_agency p ,desks where desks.deskcode=p.deskcode and converted=1 and (Toscanner is null or Toscanner = 0 or Toscanner = 1)"

            End If
            ' Agency rows are limited to Source 'Agency', where the center query uses 'Center'.
            Sql = Sql & " and p.Source='Agency'"
            ' A chosen sub-source is resolved to an agencycode by description, with quotes doubled
            ' as in the center query. An empty or "all" selection adds nothing.
            If LCase(cmbsubsource.Text) <> "" And LCase(cmbsubsource.Text) <> "all" Then
                If LCase(cmbsubsource.Text) = "all" Or cmbsubsource.Text = "" Then
                    Sql = Sql & ""
                Else
                    Sql = Sql & " and p.sourcecode=(select agencycode from agency where description='" & Replace(cmbsubsource.Text, "'", "''") & "')"
                End If
            End If

            ' Both branches append nothing, so the status combo does not change the agency query.
            If LCase(cmdadvsorting.Text) <> "" And LCase(cmdadvsorting.Text) <> "select status" And LCase(cmdadvsorting.Text) <> "all" Then
                Sql = Sql & ""
            Else
                Sql = Sql & ""
            End If

            ' This search uses the same column list, uppercasing, quote doubling and parenthesised
            ' OR group as the center query, including the mysqllike() insertion.
            If Trim(serchingText) <> "" And Trim(LCase(serchingText)) <> "text search" Then

                Sql = Sql & " and (upper(p.Caption) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"

                Sql = Sql & " or upper(p.REFERENCEINFO) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.Keywords) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.CAPTION_WRITER) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.HEADLINE) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.SPECIAL_INSTRUCTIONS) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.BYLINE) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.BYLINE_TITLE) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.CREDIT)  like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.OBJECT_NAME) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.PROVINCE_STATE) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.COUNTRY_NAME) like '%" & Replace(UCase(serchingText), "'", "''") & "%'"
                Sql = Sql & " or upper(p.filepath) like '%" & Replace(UCase(serchingText), "'", "''") & "%' " & mysqllike() & " "
                Sql = Sql & " or upper(p.IMAGE_URL) like '%" & Replace(UCase(serchingText), "'", "''") & "%') "
            End If

            ' Applies the same inclusive date range and newest-first order as the center query,
            ' but with no centercode condition, so agency pictures from every center within the
            ' range are returned.
            Sql = Sql & " and photodate>='" & fdatetime & "' and photodate<='" & Tdatetime & "' order by photodate desc"

            Create_Query_agency = Sql
            Create_Query_agency = Create_Query_agency
        Catch ex As Exception
            ' On failure the caller receives Nothing, because the function's return value is never
            ' assigned before the exception.
            MsgBox("Create_Query_agency," & ex.Message)
            getfunction.createLogFile("Create_Query_agency :" & ex.Message)
        End Try
    End Function

#End Region

End Class
