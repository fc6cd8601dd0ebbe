Imports System.Net

Public Class FrmLogin

    ''' <summary>
    ''' Checks the user code and password against employee. On success it sets the session
    ''' globals, writes the session rows and the local XML files, and returns "". Otherwise it
    ''' returns the message to show.
    ''' </summary>
    Public Function Login(ByVal user As String, ByVal pwd As String) As String
        user = Trim(user)
        If user = "" Or pwd = "" Then
            Return "Please enter the user code and the password."
        End If
        Dim objxml As New clsXML
        Dim ds As DataSet = objxml.CreateXmlEmployee(user, pwd)
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
            Return "Wrong user code or password."
        End If

        Dim r As DataRow = ds.Tables(0).Rows(0)
        Empcode = r("EmployeeCode").ToString
        Author_code = Empcode
        ' Kept as first & " " & middle & " " & last (two spaces when there is no middle name),
        ' the form that employeeworkstatus and the chat compare with.
        EmployeeName = r("FirstName").ToString & " " & r("MiddleName").ToString & " " & r("LastName").ToString
        GroupCode = r("GroupCode").ToString
        usercentercode = r("CenterCode").ToString
        CenterCode = usercentercode
        userdeskcode = r("DeskCode").ToString
        deskcod = userdeskcode
        default_DeskCode = userdeskcode
        publicationcode = r("publicationcode").ToString
        default_Publicationcode = publicationcode
        userlogin = user
        UserPass = pwd

        Dim dspub As DataSet = conn.getqueryresult("select ifnull(magazine_workflow,'') from publication where id=@p0", publicationcode)
        Magazine_Workflow = "N"
        If dspub.Tables(0).Rows.Count > 0 Then
            If dspub.Tables(0).Rows(0).Item(0).ToString.Trim <> "" Then Magazine_Workflow = dspub.Tables(0).Rows(0).Item(0).ToString.Trim
        End If

        objxml.CreateXmlUser_Preference(Empcode)
        getfunction.setactivefont(publicationcode)

        ' The session rows that getfunction.exitcms closes at the end.
        conn.getqueryresult("insert into LOGININFO(EMPLOYEECODE,TIMEIN) values(@p0,@p1)", Empcode, Now)
        ' One logtrack row per user: a row left by a session that did not exit is replaced.
        conn.getqueryresult("delete from logtrack where LOGIN_NAME=@p0", Empcode)
        conn.getqueryresult("insert into logtrack(LOGIN_NAME,IPADD) values(@p0,@p1)", Empcode, LocalAddress())

        ' The local files the program reads from its own folder.
        Dim folder As String = Application.StartupPath & filepathspretor
        objxml.CreateXmlDesk(folder & "desks.xml", "desks")
        objxml.CreateXmlAllEmployee(folder & "allemployee.xml")
        objxml.CreateXml(folder & "language.xml", "language")
        objxml.CreateXmlAllEdition(folder & "AllEdition.xml")
        objxml.CreateXmlCaption("controlcaption", "1").WriteXml(folder & "1Controlcaption.xml")
        objxml.CreateXmlCaption("controlcaption", "2").WriteXml(folder & "2Controlcaption.xml")

        getfunction.createdir()
        Return ""
    End Function

    ' The address other clients send notices to (logtrack.IPADD).
    Private Function LocalAddress() As String
        For Each a As IPAddress In Dns.GetHostAddresses(Dns.GetHostName())
            If a.AddressFamily = Sockets.AddressFamily.InterNetwork Then Return a.ToString
        Next
        Return "127.0.0.1"
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Dim msg As String = Login(txtusercode.Text, txtpassword.Text)
            If msg <> "" Then
                MsgBox(msg, MsgBoxStyle.Exclamation, "Galvevo")
                txtpassword.Focus()
                Exit Sub
            End If
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox("FrmLogin " & ex.Message)
            getfunction.createLogFile("FrmLogin :" & ex.Message)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
