''' <summary>
''' Lets the user set a new status for the current media file. On load, a group box is built at run
''' time holding one radio button per nextstatus value from mediastatusinfo, in prioryty order. OK
''' finds that group box by name and takes the checked button's name as the status. It then updates
''' mediainfo for mediafilepath, appends a mediarelease row with the next version number, and
''' disposes the form.
''' </summary>
Public Class frmchangemediastatus

    Private Sub frmchangemediastatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        fillMediaStatusChkBox()

    End Sub

    Private Sub fillMediaStatusChkBox()
        Try
            Dim Grp_Status As New Windows.Forms.GroupBox()
            Grp_Status.Left = 7
            Grp_Status.Top = 5
            Grp_Status.Width = 330
            Grp_Status.Height = 40
            Grp_Status.Text = "Action"
            Grp_Status.Name = "Grp_Status"
            Grp_Status.BackgroundImage = col
            Grp_Status.BackColor = Color.Transparent
            Grp_Status.BackgroundImageLayout = ImageLayout.Stretch

            ' Top is overwritten so the generated group sits where the designer's GroupBox1 is;
            ' cmdok_Click later finds this box by the Name set above.
            Grp_Status.Top = Me.GroupBox1.Top
            Me.Controls.Add(Grp_Status)

            Dim rs As New DataSet
            Dim obj As New functionclass

            Dim flag_check As Boolean = False
            Dim i As Integer
            Dim sql As String = "select * from mediastatusinfo order by prioryty"
            rs = conn.getqueryresult(sql)
            If rs.Tables(0).Rows.Count > 0 Then
                For i = 0 To rs.Tables(0).Rows.Count - 1
                    Dim str_chk As String = rs.Tables(0).Rows(i)("nextstatus").ToString
                    ' Each button is placed i * 80 pixels from the left on one row, e.g. the third
                    ' at 160; all start unchecked, so OK needs an explicit pick.
                    AddRadioButtion(Grp_Status, str_chk, i * 80, True, False)
                Next
            Else
            End If


        Catch ex As Exception
            MsgBox("fillMediaStatusChkBox" + ex.Message)
            getfunction.createLogFile("fillMediaStatusChkBox :" + ex.Message)
        End Try


    End Sub

    Public Function AddRadioButtion(ByVal gBox As GroupBox, ByVal strName As String, ByVal leftChk As Int16, ByVal flag_enable As Boolean, ByVal flag_Checked As Boolean)
        Try
            Dim chk As New RadioButton
            ' The status text doubles as the control name, which cmdok_Click reads back as the new
            ' status.
            chk.Name = strName
            chk.Text = strName
            chk.AutoSize = True
            chk.Enabled = flag_enable
            chk.Checked = flag_Checked
            ' The first button, at i = 0, is moved 5 pixels in.
            If leftChk = 0 Then leftChk = 5
            chk.Location = New Point(leftChk, 15)
            gBox.Controls.Add(chk)
            Return False
        Catch ex As Exception
            MsgBox("AddRadioButtion" + ex.Message)
            getfunction.createLogFile("AddRadioButtion :" + ex.Message)
        End Try
    End Function


    Private Sub cmdok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdok.Click
        Dim Grp_Status As GroupBox = DirectCast(Me.Controls.Find("Grp_Status", True)(0), GroupBox)
        Dim chk_as As String
        For Each c As RadioButton In Grp_Status.Controls
            If c.Checked = True Then
                chk_as = c.Name
                Exit For
            End If
        Next

        ' If no button is checked, chk_as stays Nothing, which VB compares equal to "", so the
        ' message runs and the form stays open.
        If chk_as <> "" Then
            changestatus(mediafilepath, chk_as)
        Else
            MsgBox("Kindly select the radiobox first", MsgBoxStyle.Information, "Galvevo")
            Exit Sub
        End If
        Me.Dispose()

    End Sub

    Private Sub changestatus(ByVal path As String, ByVal status As String)
        conn.executenonquery1("update mediainfo set status='" + Replace(status, "'", "''") + "' where filepath='" + path.Replace("'", "''") + "'")
        Dim rs As DataSet

        Dim qry As String
        qry = "Select Max(version) from mediarelease where filepath='" + path.Replace("'", "''") + "'"
        qry = convertquery.changequery(qry)
        Dim i As Integer
        rs = conn.getqueryresult(qry)
        If rs.Tables(0).Rows.Count > 0 Then

            ' Max(version) returns one row holding NULL when the file has no release yet, giving
            ' version 1; otherwise a max of 3 becomes "3" + 1, converted numerically to 4.
            If IsDBNull(rs.Tables(0).Rows(0).ItemArray(0)) Then

                i = 1
            Else
                i = rs.Tables(0).Rows(0).ItemArray(0).ToString + 1
            End If

        Else
            i = 1
        End If

        conn.executenonquery1("insert into mediarelease (filepath,version,employeecode,status)values('" + path.Replace("'", "''") + "','" & i & "','" + Replace(Empcode, "'", "''") + "','" + Replace(status, "'", "''") + "')")
        Me.Dispose()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        Me.Close()
    End Sub
End Class
