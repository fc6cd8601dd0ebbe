' Tests for the login form and the main window it leads to. FrmLogin.Login returns an empty string
' when the login succeeds and a message otherwise. A successful login fills the session globals in
' Module1, writes desks.xml beside the program and adds a logtrack row. The main window is then
' opened from its My.Forms default instance, and its story grid and first tab are read.
Imports System.IO

''' <summary>
''' The start path: the login form's checks, then the main window opening on the seeded stories.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' This shared constructor runs once, before the first test of the class. Settings must be
    ''' loaded before FrmLogin can query, and the watchdog closes any message box that is left
    ''' unanswered.
    ''' </summary>
    Shared Sub New()
        Module1.LoadSettings()
        Watchdog.Start()
    End Sub

    <Fact>
    Public Sub Login_with_an_empty_field_gives_a_message()
        Using f As New FrmLogin
            ' Any text that is not empty means the login was refused, so each empty field is
            ' checked on its own.
            Assert.NotEqual("", f.Login("", "admin"))
            Assert.NotEqual("", f.Login("admin", ""))
        End Using
    End Sub

    <Fact>
    Public Sub Login_with_a_wrong_password_gives_a_message()
        Using f As New FrmLogin
            Assert.NotEqual("", f.Login("admin", "wrong"))
        End Using
    End Sub

    <Fact>
    Public Sub Login_with_the_right_password_sets_the_session()
        ' A password may hold a quote.
        Module1.conn.getqueryresult("update employee set password=@p0 where usercode='priya'", "priya's")
        ' The Finally puts the password back to the user name, even when an assertion fails,
        ' because the other tests log in with the user name as the password.
        Try
            Using f As New FrmLogin
                Assert.Equal("", f.Login("priya", "priya's"))
            End Using
            Assert.Equal("E002", Module1.Empcode)
        Finally
            Module1.conn.getqueryresult("update employee set password='priya' where usercode='priya'")
        End Try
        Using f As New FrmLogin
            Assert.Equal("", f.Login("admin", "admin"))
        End Using
        Assert.Equal("E001", Module1.Empcode)
        Assert.Equal("Anil  Mehta", Module1.EmployeeName)
        Assert.Equal("1", Module1.userdeskcode)
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "desks.xml")))
        Assert.True(Module1.conn.getqueryresult("select * from logtrack where login_name='E001'").Tables(0).Rows.Count > 0)
    End Sub

    <Fact>
    Public Sub Main_window_lists_the_seeded_stories()
        Login()
        Dim f As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        f.Show()
        ' DoEvents lets the form's load work fill the grid before its rows are read.
        Application.DoEvents()
        Dim headings As New List(Of String)
        For Each r As DataGridViewRow In f.DataGridViewStory.Rows
            headings.Add(r.Cells("Heading").Value.ToString)
        Next
        ' The values are read into locals before Dispose so that they can still be checked after
        ' the window is gone.
        Dim firsttab As String = f.CustTabStory.TabPages(0).Text
        ' Disposed, not closed: closing ends the session and the process (exitcms).
        f.Dispose()
        Assert.Equal("Story Assigner", firsttab)
        Assert.Contains("City council approves new water supply scheme", headings)
    End Sub
End Class
