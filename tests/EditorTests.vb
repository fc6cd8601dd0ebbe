''' <summary>
''' The story editor on the seeded stories: opened the way the story grid opens it
''' (Deskinchargeform.showeditor), saved, and submitted.
''' </summary>
Public Class EditorTests

    Shared Sub New()
        Module1.LoadSettings()
    End Sub

    Private Shared Function Versions(ByVal code As String, ByVal status As String) As Integer
        Return CInt(Module1.conn.getqueryresult("select count(*) from storyinfo where storycode=@p0 and status=@p1", code, status).Tables(0).Rows(0)(0))
    End Function

    ' Logs in as admin and opens the story in the editor; the editor loads it on its first Timer2 tick.
    Private Shared Function OpenStory(ByVal code As String) As editor
        Using l As New FrmLogin
            Assert.Equal("", l.Login("admin", "admin"))
        End Using
        ' Back to the seeded state: only version 1 and nobody else working on it.
        Module1.conn.getqueryresult("delete from storyinfo where storycode=@p0 and version>1", code)
        Module1.conn.getqueryresult("delete from employeework where storycode=@p0", code)
        Module1.storycode = code
        Galvevo.My.MyProject.Forms.Deskinchargeform.showeditor(code)
        Dim ed As editor = Module1.edit
        Dim until As Date = Now.AddSeconds(10)
        Do While ed.Timer2.Enabled And Now < until
            Application.DoEvents()
        Loop
        Return ed
    End Function

    <Fact>
    Public Sub Opening_a_story_and_saving_it_adds_a_TempSave_version()
        Dim ed As editor = OpenStory("C-1-1120")
        Dim before As Integer = Versions("C-1-1120", "TempSave")
        Assert.Equal("Editor-C-1-1120", ed.Text)
        Assert.Equal("City council approves new water supply scheme", ed.txttopheading.Text)
        Assert.Contains("eastern wards", ed.txtstory.Text)
        ed.txtstory.AppendText(vbLf & "Work starts next week.")
        ed.cmdsave.PerformClick()
        Assert.Equal(before + 1, Versions("C-1-1120", "TempSave"))
        Galvevo.My.MyProject.Forms.MDIEDITOR.Close()
        Module1.conn.getqueryresult("delete from storyinfo where storycode='C-1-1120' and version>1")
    End Sub

    <Fact>
    Public Sub Submit_from_the_editor_adds_a_Submit_version()
        Dim ed As editor = OpenStory("C-1-3501")
        Dim before As Integer = Versions("C-1-3501", "Submit")
        ed.cmdsubmit.PerformClick()
        Dim s As Submit = Galvevo.My.MyProject.Forms.Submit
        Assert.Equal("C-1-3501", s.txthedden.Text)
        Assert.Contains("rural roads", CStr(s.Chlocalsave.Tag))
        Assert.True(s.SubmitStory())
        s.Close()
        Galvevo.My.MyProject.Forms.MDIEDITOR.Close()
        Assert.Equal(before + 1, Versions("C-1-3501", "Submit"))
        Assert.Equal("E001", Module1.conn.getqueryresult("select author from storyinfo where storycode='C-1-3501' order by version desc limit 1").Tables(0).Rows(0)(0).ToString)
        Module1.conn.getqueryresult("delete from storyinfo where storycode='C-1-3501' and version>1")
    End Sub
End Class
