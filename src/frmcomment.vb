' Shows, browses and saves comments for one story code. getcomment must run first: it stores the
' escaped code in stdcode, loads the latest comment from storycomments (or, failing that, the
' newest storyinfo COMMENTS) and fills the version combo. Picking a version reloads that version's
' text from storycomments using the same stdcode. Saving writes the text to the newest storyinfo
' row, appends a storycomments row numbered one past the current highest, logs the action and
' hides the form.
Imports System.Data
Public Class frmcomment
    ''' <summary>
    ''' Story code with single quotes doubled, set by getcomment; the selection and save handlers
    ''' embed it directly in their SQL, so getcomment must run before either.
    ''' </summary>
    Dim stdcode As String
    Public Function getcomment(ByVal st As String)
        Try
            timeout = 0
            ' Doubling quotes keeps a code such as O'Neil from ending the SQL string literal
            ' early.
            stdcode = Replace(st, "'", "''")
            Dim dr As DataSet = New DataSet
            Dim query As String
            Dim maxversion As Int16
            ' Rows come highest version first, so row 0 always holds the latest comment.
            query = "select isnull(description,'') as description,version from storycomments where storycode='" & stdcode & "' order by version desc"
            query = convertquery.changequery(query)
            dr = conn.getqueryresult(query)
            rtfcomment.Text = ""
            If dr.Tables(0).Rows.Count > 0 Then
                If Trim(dr.Tables(0).Rows(0).Item("description").ToString) <> "" Then
                    rtfcomment.Text = dr.Tables(0).Rows(0).Item("description").ToString
                    ' The newest version sets the combo range; for example, version 3 fills the
                    ' list with 1, 2, 3 and selects 3.
                    maxversion = dr.Tables(0).Rows(0).Item("version").ToString
                    Me.Enabled = True
                Else
                    ' A blank latest comment still gives one version entry, so the combo is never
                    ' left empty.
                    maxversion = 1
                    Me.Enabled = True
                End If
            Else
                maxversion = 1
            End If
            comversion.Items.Clear()
            Dim i As Int16
            For i = 1 To maxversion
                comversion.Items.Add(i)
            Next
            If maxversion > 0 Then comversion.Text = maxversion
            dr.Dispose()
            dr = Nothing
            ' Fallback used when storycomments gave no nonblank text: reads storyinfo COMMENTS for
            ' that code's highest version.
            If rtfcomment.Text.Trim = "" Then
                Dim DRS As DataSet = New DataSet
                query = "select isnull(COMMENTS,''),version from storyinfo where storycode='" & stdcode & "' and version = (select max(version) from storyinfo where storycode='" & stdcode & "' )"
                query = convertquery.changequery(query)
                DRS = conn.getqueryresult(query)
                ' Reads row 0 without a count check; if no storyinfo row exists the exception goes
                ' to the Catch below.
                If Trim(DRS.Tables(0).Rows(0).Item(0).ToString) <> "" Then
                    rtfcomment.Text = DRS.Tables(0).Rows(0).Item(0).ToString
                    maxversion = DRS.Tables(0).Rows(0).Item("version").ToString
                    Me.Enabled = True
                Else
                    maxversion = 1
                    Me.Enabled = True
                End If
                DRS.Dispose()
                DRS = Nothing
                query = "select version from storyinfo where storycode='" & stdcode & "'"
                DRS = conn.getqueryresult(query)
                ' Replaces the 1-to-maxversion list with the version values actually stored in
                ' storyinfo.
                comversion.Items.Clear()
                Dim J As Int32
                For J = 0 To DRS.Tables(0).Rows.Count - 1
                    comversion.Items.Add(DRS.Tables(0).Rows(J).Item(0).ToString)
                Next
                comversion.SelectedValue = 0
                DRS.Dispose()
                DRS = Nothing
            End If
        Catch ex As Exception
            ' Errors are shown and logged but not rethrown, so the caller carries on with whatever
            ' the form already holds.
            MsgBox("form_comment_getcomment" + ex.Message)
            getfunction.createLogFile("form_comment_getcomment :" + ex.Message)
        End Try

    End Function

    Private Sub comversion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comversion.SelectedIndexChanged
        Try
            ' Clearing or emptying the combo can raise this event with no text; exiting here
            ' avoids querying a blank version.
            If comversion.Text = "" Then Exit Sub
            Dim dr As DataSet
            Dim query As String
            query = "select description from storycomments where storycode='" & stdcode & "' and version='" & Replace(comversion.Text, "'", "''") & "'"
            dr = conn.getqueryresult(query)
            ' Clearing first means a missing or blank version shows an empty box instead of the
            ' previous version's comment.
            rtfcomment.Text = ""
            If dr.Tables(0).Rows.Count > 0 Then
                If Trim(dr.Tables(0).Rows(0).Item("description").ToString) <> "" Then
                    rtfcomment.Text = dr.Tables(0).Rows(0).Item("description").ToString
                End If
            End If
            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            MsgBox("form_comment~comversion_SelectedIndexChanged" + ex.Message)
            getfunction.createLogFile("form_comment_getcomment_comversion_SelectedIndexChanged :" + ex.Message)
        End Try
    End Sub

    Private Sub cmdsave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            ' Refusing blank text keeps empty comment versions out of storycomments.
            If rtfcomment.Text.Trim = "" Then
                MsgBox("Please enter comments first.")
                Exit Sub
            End If
            Dim postquery As String
            If cavarcode = "For Approval" Then
                postquery = "update storyinfo set COMMENTS= N'" & Replace(rtfcomment.Text, "'", "''") & "' where storycode='" & stdcode & "' and version = getmaxversion('" & stdcode & "')"
                postquery = convertquery.changequery(postquery)
                conn.executenonquery1(postquery)
            Else
                postquery = "update storyinfo set COMMENTS= N'" & Replace(rtfcomment.Text, "'", "''") & "' where storycode='" & stdcode & "' and version = getmaxversion('" & stdcode & "')"
                postquery = convertquery.changequery(postquery)
                conn.executenonquery1(postquery)
            End If

            ' The new version is getmaxCommnetversion plus one, e.g. 4 when 3 exists; the
            ' storyinfo update above runs first so both tables hold the same text.
            postquery = "insert into storycomments(storycode,description,version) values('" & stdcode & "',N'" & Replace(rtfcomment.Text, "'", "''") & "',getmaxCommnetversion('" & stdcode & "')+1)"
            conn.executenonquery1(postquery)

            Dim log As String
            ' Only the time of day is recorded, not the date.
            log = "-> " & EmployeeName & " write comment at " & Date.Now.ToLongTimeString & vbNewLine
            getfunction.Storylog(storycode, log)
            ' Hide keeps the form instance alive, so a later getcomment call can refill and reuse
            ' it.
            Me.Hide()
        Catch ex As Exception
            MsgBox("form_comment~cmdsave_Click_1" + ex.Message)
            getfunction.createLogFile("form_comment_getcomment_cmdsave_Click_1 :" + ex.Message)
        End Try
    End Sub

    Private Sub cmdexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the current employee and timestamp, and applies the configured regional font and size
    ''' to the editor.
    ''' </summary>
    Private Sub frmcomment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Label2.Text = EmployeeName
        Label3.Text = Date.Now.ToString
        rtfcomment.Font = New Font(regionalfont, CSng(regionalfontsize), FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' The picture box acts as a second close control alongside cmdexit.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    Private Sub RectangleShape1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RectangleShape1.Click

    End Sub

    Private Sub cmdexit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexit.Click
        Me.Close()
    End Sub
End Class
