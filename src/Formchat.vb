' Load fills the user list, binds the listener and starts Timer1, which keeps polling that
' listener. Sending stores the line first and then forwards the bare text to the receiver's
' logtrack address. Each notice that arrives is shown as a balloon, and the conversation is then
' reread from SENDMESSAGE. The listener field is shared by Load, the timer and disposal, and it
' stays Nothing when the port is taken, so this copy never receives. Closing only hides the
' window, and the listener is stopped only when the form is disposed.
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The messenger: sends a line to a logged-in user and shows the day's conversation. Each
''' sender/receiver pair has one SENDMESSAGE row per day that grows with every line (the row
''' frmchathistory reads back). The line also goes through sens_chat to the user's address in
''' logtrack; the notices that arrive on port 65535 (lines and sens_msg's story notices) are
''' shown on the tray icon.
''' </summary>
Public Class Formchat

    ''' <summary>
    ''' Nothing when the port could not be bound; Timer1_Tick and Formchat_Disposed both check for
    ''' that before touching it.
    ''' </summary>
    Dim listener As TcpListener

    Private Sub Formchat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            NotifyIcon1.Icon = System.Drawing.SystemIcons.Application
            NotifyIcon1.Visible = True
            FillUsers()
            Try
                listener = New TcpListener(IPAddress.Any, 65535)
                listener.Start()
            Catch ex As SocketException
                ' Another copy of the program on this machine already listens.
                listener = Nothing
            End Try
            ' The timer runs even without a listener; its ticks then do nothing.
            Timer1.Enabled = True
        Catch ex As Exception
            MsgBox("Formchat_Load " & ex.Message)
            getfunction.createLogFile("Formchat_Load :" & ex.Message)
        End Try
    End Sub

    ''' <summary>Full names of the users with a login record (same join as frmchathistory).</summary>
    Public Sub FillUsers()
        Dim ds As DataSet = conn.getqueryresult(convertquery.changequery("Select (firstname + ' ' + middlename + ' ' + lastname) as users from employee,LOGTRACK where employeecode=LOGIN_NAME order by firstname"))
        comusers.Items.Clear()
        For Each r As DataRow In ds.Tables(0).Rows
            ' A name is added once even when the join returns it several times, for example for
            ' two employees with the same full name.
            If Not comusers.Items.Contains(r(0).ToString) Then comusers.Items.Add(r(0).ToString)
        Next
    End Sub

    Private Function Today1() As String
        ' Send and show both use this key, so rows only match when dformat1 stays the same between
        ' them.
        Return Format(Date.Today, dformat1)
    End Function

    Private Sub ShowChat()
        RTBchat.Clear()
        If comusers.Text = "" Then Exit Sub
        ' Rows for both directions are read, and each holds all of that direction's lines for the
        ' day. Without an ORDER BY, the two blocks appear in the order the rows come back, not
        ' interleaved by time.
        Dim ds As DataSet = conn.getqueryresult("select fromuser,message from SENDMESSAGE where ((fromuser=@p0 and touser=@p1) or (fromuser=@p1 and touser=@p0)) and tdate=@p2", EmployeeName, comusers.Text, Today1)
        For Each r As DataRow In ds.Tables(0).Rows
            RTBchat.AppendText(r("message").ToString)
        Next
    End Sub

    Private Sub comusers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comusers.SelectedIndexChanged
        ShowChat()
    End Sub

    Private Sub btnsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsend.Click
        Try
            If comusers.Text = "" Or txtmessage.Text.Trim = "" Then Exit Sub
            Dim line As String = EmployeeName & " (" & Now.ToShortTimeString & "): " & txtmessage.Text.Trim & vbCrLf
            Dim ds As DataSet = conn.getqueryresult("select message from SENDMESSAGE where fromuser=@p0 and touser=@p1 and tdate=@p2", EmployeeName, comusers.Text, Today1)
            ' The first line of the day in this direction inserts a row, and every later line is
            ' appended to it with concat.
            If ds.Tables(0).Rows.Count > 0 Then
                conn.getqueryresult("update SENDMESSAGE set message=concat(message,@p3) where fromuser=@p0 and touser=@p1 and tdate=@p2", EmployeeName, comusers.Text, Today1, line)
            Else
                conn.getqueryresult("insert into SENDMESSAGE(fromuser,touser,message,tdate) values(@p0,@p1,@p3,@p2)", EmployeeName, comusers.Text, Today1, line)
            End If
            ' No logtrack row means the receiver is not logged in: the line is stored but not
            ' forwarded. When there are several rows, only the first address is used.
            ds = conn.getqueryresult("select l.ipadd from logtrack l,employee e where e.employeecode=l.login_name and concat(e.firstname,' ',e.middlename,' ',e.lastname)=@p0", comusers.Text)
            If ds.Tables(0).Rows.Count > 0 Then sens_chat(EmployeeName, ds.Tables(0).Rows(0).Item(0).ToString, txtmessage.Text.Trim)
            txtmessage.Clear()
            ShowChat()
        Catch ex As Exception
            MsgBox("Formchat " & ex.Message)
            getfunction.createLogFile("Formchat :" & ex.Message)
        End Try
    End Sub

    Private Sub btnhistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhistory.Click
        frmchathistory.Show()
        frmchathistory.Activate()
    End Sub

    Private Sub btnreminder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreminder.Click
        reminder.Show()
        reminder.Activate()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Pending keeps AcceptTcpClient from blocking the UI thread, and the loop drains every
            ' connection waiting at this tick.
            Do While listener IsNot Nothing AndAlso listener.Pending()
                Using client As TcpClient = listener.AcceptTcpClient()
                    Using reader As New IO.StreamReader(client.GetStream(), System.Text.Encoding.UTF8)
                        ' ReadToEnd returns once the sender closes its side, so the whole notice
                        ' becomes the balloon text.
                        NotifyIcon1.BalloonTipText = reader.ReadToEnd()
                    End Using
                End Using
                NotifyIcon1.ShowBalloonTip(3000, "GalveVo Messenger", NotifyIcon1.BalloonTipText, ToolTipIcon.Info)
                ' The sender has already stored the line, so rereading the database shows it.
                ShowChat()
            Loop
        Catch ex As Exception
            ' Errors are only logged here, and the next tick polls again.
            getfunction.createLogFile("Formchat Timer1 :" & ex.Message)
        End Try
    End Sub

    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        Me.Show()
        Me.Activate()
    End Sub

    Private Sub Formchat_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Stopping frees port 65535 for the next program start.
        If listener IsNot Nothing Then listener.Stop()
    End Sub

    ' Closing only hides the window, so the tray icon keeps receiving until the program ends.
    Private Sub Formchat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            ' Other close reasons, such as application exit, pass through, and the form is then
            ' disposed.
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
End Class
