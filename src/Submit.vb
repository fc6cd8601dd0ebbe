Imports System.IO

''' <summary>
''' Submits the story open in the editor: txthedden holds the story code, Chlocalsave.Tag the
''' headings and story text, the global txtheading the top heading (editor.cmdsubmit_Click). The
''' editor has saved first, so the submitted version is a copy of the latest one with status
''' 'Submit'.
''' </summary>
Public Class Submit

    ' The editor fills the fields before Show, and the default instance is reused, so they are
    ' read when the form loads and again on every activation (Mono raises no Activated without a
    ' window manager).
    Private Sub Submit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load, Me.Activated
        lblstory.Text = "Story: " & txthedden.Text
        lblheading.Text = txtheading
        Dim ds As DataSet = conn.getqueryresult("select priority,keywords from storyinfo where storycode=@p0 order by version desc limit 1", txthedden.Text)
        If ds.Tables(0).Rows.Count > 0 Then
            cmbPriority.Text = ds.Tables(0).Rows(0).Item("priority").ToString
            txtKeywords.Text = ds.Tables(0).Rows(0).Item("keywords").ToString
        End If
        If cmbPriority.SelectedIndex < 0 Then cmbPriority.SelectedIndex = 0
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Try
            If Not SubmitStory() Then
                MsgBox("Please save the story first", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If
            MsgBox("Story Submitted Successfully", MsgBoxStyle.Information, "Galvevo")
            Me.Close()
        Catch ex As Exception
            MsgBox("Submit_btnSubmit_Click :" & ex.Message)
            getfunction.createLogFile("Submit_btnSubmit_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the next version with status 'Submit', the story log line and the local copy.
    ''' False when the story has no saved version.
    ''' </summary>
    Friend Function SubmitStory() As Boolean
        Dim code As String = txthedden.Text
        Dim ds As DataSet = conn.getqueryresult("select max(version) from storyinfo where storycode=@p0", code)
        If ds.Tables(0).Rows.Count = 0 OrElse IsDBNull(ds.Tables(0).Rows(0).Item(0)) Then Return False
        Dim version As Integer = CInt(ds.Tables(0).Rows(0).Item(0))
        conn.getqueryresult("insert into storyinfo (storycode,heading,comments,keywords,source,referenceinfo,status,version,multiplecenters,published,author,owner,filepath,dateintended,priority,sourcecode,storydate,story,languagecode,assigned,deskcode,deskpriority,styfile,newstory,textfile,tdate,slug,cols,depth,ispressrelease,category,publicationcode,centercode) " & _
            "select storycode,heading,comments,@p3,source,referenceinfo,'Submit',version+1,multiplecenters,published,@p1,owner,filepath,dateintended,@p2,sourcecode,now(),story,languagecode,assigned,deskcode,deskpriority,styfile,'N',textfile,now(),slug,cols,depth,ispressrelease,category,publicationcode,centercode from storyinfo where storycode=@p0 and version=@p4", code, Empcode, cmbPriority.Text, txtKeywords.Text, version)
        getfunction.Storylog(code, "-> " & EmployeeName & " Submit story at " & Now.ToString(dformat))

        ' Local save: the story text goes to the user's folder, which BackUp lists as
        ' "Local saved files".
        If Chlocalsave.Checked Then
            Dim folder As String = changepath.pathchnage(changepath.Add_ServerName(userfolder) & filepathspretor & Empcode)
            Directory.CreateDirectory(folder)
            File.WriteAllText(folder & filepathspretor & code & ".txt", CStr(Chlocalsave.Tag), System.Text.Encoding.UTF8)
        End If
        Return True
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
