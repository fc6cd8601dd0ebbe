''' <summary>
''' Shows the stored versions of one story, identified by the shared storycodeversion value. On load
''' it fills the version combo box from storyinfo, and selecting an index there raises
''' SelectedValueChanged. That handler queries the chosen version's heading, language, status,
''' times, body text, author, approval and assignment details and writes them into the form's text
''' boxes. Each handler catches its own exceptions, showing them in a message box and writing them
''' to the log file instead of letting them propagate.
''' </summary>
Public Class versioncontrol

    Private Sub versioncontrol_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim loopcount As Integer
        Dim ds As New DataSet
        Dim query As String
        Try
            ' With no story code the form keeps an empty version list, and no details are loaded.
            If storycodeversion = "" Then
                Exit Sub
            Else
                txtstorycode.Text = storycodeversion
            End If
            query = "select version from storyinfo where storycode='" & storycodeversion & "'"
            ds = conn.getqueryresult(query)
            ' Adds one combo item per returned row, in the order the database returns them, since
            ' the query has no ORDER BY.
            For loopcount = 0 To ds.Tables(0).Rows.Count - 1
                comversion.Items.Add(ds.Tables(0).Rows(loopcount).Item(0).ToString())
            Next
            ' Raises SelectedValueChanged, which loads the first version's details at once. When
            ' no rows came back, index 0 is out of range, so this throws and control goes to the
            ' Catch block.
            comversion.SelectedIndex = 0
            ds.Dispose()
            ds = Nothing
            If txtstorycode.Text <> "" And comversion.Text <> "" Then
                comversion.SelectedIndex = 0

            End If
        Catch ex As Exception
            ' Any failure during loading is both shown to the user and logged.
            MsgBox("versioncontrol_Load" & ex.Message)
            getfunction.createLogFile("versioncontrol_Load :" & ex.Message)
        End Try
    End Sub

    Private Sub comversion_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comversion.SelectedValueChanged
        Try
            Dim fontname As String
            Dim fontsize As Integer
            Dim sdate As String
            Dim stityear As String
            Dim re As String
            Dim file As String
            Dim story As String = ""
            Dim query As String
            Dim ds As DataSet
            Dim assignedtimeds As DataSet
            timeout = 0
            ' Clears the fields first so values from the previously selected version do not remain
            ' when a lookup below finds nothing.
            txtsubmittime.Text = ""
            txtreceivedtime.Text = ""
            txtapprovedtime.Text = ""
            txtauthor.Text = ""
            txtassignedtime.Text = ""
            txtassignedby.Text = ""
            ds = New DataSet
            assignedtimeds = New DataSet
            ' The two subqueries split storydate by the source column: a non-null source gives the
            ' received date (sdate) and a null source gives the submit date. The version text is
            ' inserted unquoted, so it must be numeric.
            query = "Select heading,languagecode,status,(select storydate from storyinfo where storycode= '" & storycodeversion & "' and version =" & comversion.Text & " and source is not null) as sdate,(select storydate from storyinfo where storycode= '" & storycodeversion & "' and version =" & comversion.Text & " and source is null) submitdate,styfile,author from storyinfo where storycode = '" & storycodeversion & "' and version =" & comversion.Text
            query = convertquery.changequery(query)
            ds = conn.getqueryresult(query)
            If ds.Tables(0).Rows.Count > 0 Then
                rtfheading.Text = Trim(" " & ds.Tables(0).Rows(0).Item("heading").ToString.Replace(Chr(13) & Chr(10), ""))
            End If
            ' Reads row 0 outside the row-count check, so an empty result throws here. Language
            ' code 1 picks the English font, 3 or 5 the regional font, and any other value the
            ' agency font.
            If ds.Tables(0).Rows(0).ItemArray(1).ToString() = "1" Then
                fontname = englishfont
                fontsize = englishfontsize
            ElseIf ds.Tables(0).Rows(0).ItemArray(1).ToString() = "3" Then
                fontname = regionalfont
                fontsize = regionalfontsize
            ElseIf ds.Tables(0).Rows(0).ItemArray(1).ToString() = "5" Then
                fontname = regionalfont
                fontsize = regionalfontsize
            Else
                fontname = agencyfont
                fontsize = agencyfontsize
            End If
            ' The heading and the story body always share the same font.
            rtfheading.Font = New System.Drawing.Font(fontname, fontsize, FontStyle.Regular)
            rtfstory.Font = New System.Drawing.Font(fontname, fontsize, FontStyle.Regular)
            If ds.Tables(0).Rows.Count > 0 Then
                txtstatus.Text = ds.Tables(0).Rows(0)("status").ToString()
                sdate = ds.Tables(0).Rows(0)("sdate").ToString() & ""
                stityear = ds.Tables(0).Rows(0)("submitdate").ToString() & ""
                If Not IsDBNull(stityear) And stityear <> "" Then
                    ' Keeps only the last 8 characters, the time part, so a value ending in
                    ' 14:05:33 shows as 14:05:33.
                    txtsubmittime.Text = stityear.Substring(Len(stityear) - 8, 8)

                End If
                If Not IsDBNull(sdate) And sdate <> "" Then
                    txtreceivedtime.Text = sdate.Substring(Len(sdate) - 8, 8)

                End If
                file = ds.Tables(0).Rows(0)("styfile").ToString()

                ' The gdata flag decides whether the body text comes from storyinfo or storyinfo2.
                If gdata = True Then
                    query = "Select story from storyinfo where storycode='" & storycodeversion & "' and version=" & comversion.Text

                Else
                    query = "Select story from storyinfo2 where storycode='" & storycodeversion & "' and version=" & comversion.Text

                End If

                assignedtimeds = conn.getqueryresult(query)
                If assignedtimeds.Tables(0).Rows.Count > 0 Then
                    story = assignedtimeds.Tables(0).Rows(0)("story").ToString()
                End If


                ' A stored styfile takes precedence over the story column. In both cases the
                ' <VBCRLF> markers are turned back into CR LF line breaks.
                If Not IsDBNull(file) And file <> "" Then
                    file = Replace(file, "<VBCRLF>", Chr(13) & Chr(10))
                    rtfstory.Text = getfunction.OpenSTYFile(file)

                Else
                    If Trim(story) <> "" Then
                        rtfstory.Text = story.Replace("<VBCRLF>", Chr(13) & Chr(10))
                    Else
                        rtfstory.Text = ""
                    End If

                End If

                ' Joins first, middle and last name with single spaces, so an empty middle name
                ' leaves two spaces.
                If Not IsDBNull(ds.Tables(0).Rows(0)("author").ToString()) Then
                    query = "Select firstname,middlename,lastname from employee where employeecode='" & ds.Tables(0).Rows(0)("author").ToString & "'"

                    assignedtimeds = conn.getqueryresult(query)

                    If assignedtimeds.Tables(0).Rows.Count > 0 Then
                        txtauthor.Text = assignedtimeds.Tables(0).Rows(0)("firstname").ToString() & " " & assignedtimeds.Tables(0).Rows(0)("middlename").ToString() & " " & assignedtimeds.Tables(0).Rows(0)("lastname").ToString()
                    End If

                End If

                assignedtimeds.Dispose()
                assignedtimeds = Nothing
                query = "Select tdate from approvedstory where storycode='" & storycodeversion & "' and version=" & comversion.Text

                assignedtimeds = conn.getqueryresult(query)

                If assignedtimeds.Tables(0).Rows.Count > 0 Then


                    re = assignedtimeds.Tables(0).Rows(0)("tdate").ToString()

                    ' Keeps the last 11 characters, e.g. a time such as 02:30:15 PM.
                    txtapprovedtime.Text = re.Substring(Len(re) - 11, 11)

                End If
                assignedtimeds.Dispose()
                assignedtimeds = Nothing
                ds.Dispose()
                ds = Nothing
            End If

            ' Assignment data comes from joining the header and detail tables on sno. Here the
            ' version is compared as a quoted string, unlike the earlier queries.
            query = "Select assigneddate,assignedby from storyassignment sa, storyassignmentdetails sad where sad.storycode='" & storycodeversion & "' and sad.versioncode = '" & comversion.Text & "' and sa.sno=sad.sno"
            ds = conn.getqueryresult(query)

            If ds.Tables(0).Rows.Count > 0 Then

                ' Drops the first 10 characters, the date part, and keeps the remainder, including
                ' its leading separator.
                txtassignedtime.Text = ds.Tables(0).Rows(0)("assigneddate").ToString().Substring(10, Len(ds.Tables(0).Rows(0)("assigneddate").ToString()) - 10)
                query = "Select firstname,middlename,lastname from employee where employeecode='" & ds.Tables(0).Rows(0)("assignedby").ToString & "'"

                assignedtimeds = conn.getqueryresult(query)

                If assignedtimeds.Tables(0).Rows.Count > 0 Then
                    txtassignedby.Text = assignedtimeds.Tables(0).Rows(0)("firstname").ToString() & " " & assignedtimeds.Tables(0).Rows(0)("middlename").ToString() & " " & assignedtimeds.Tables(0).Rows(0)("lastname").ToString()
                End If

                assignedtimeds.Dispose()
                assignedtimeds = Nothing
            End If
        Catch ex As Exception
            ' Errors from any of the lookups end the refresh, leaving whatever fields were already
            ' filled.
            MsgBox("comversion_SelectedValueChanged" & ex.Message)
            getfunction.createLogFile("versioncontrol_comversion_SelectedValueChanged :" & ex.Message)


        End Try
    End Sub

    Private Sub cmdpictures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdpictures.Click


    End Sub
End Class
