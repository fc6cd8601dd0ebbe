''' <summary>
''' Edits the user's User_Preference row (keyboard, font, font size) and refreshes the font
''' globals the editor reads.
''' </summary>
Public Class Prefrence

    Private Sub Prefrence_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim ds As DataSet = conn.getqueryresult("select distinct fontname from language where fontname is not null")
            cmbfont.Items.Clear()
            For Each r As DataRow In ds.Tables(0).Rows
                cmbfont.Items.Add(r(0).ToString)
            Next
            ' The user's row, else the group's, else the defaults of CreateXmlUser_Preference.
            ds = conn.getqueryresult("select defkeybord,def_font_name,font_size from User_Preference where employeecode=@p0", Empcode)
            ' A group's preferences sit in the same table, keyed by GroupCode in the employeecode
            ' column, so a user with no row of their own sees the group's values.
            If ds.Tables(0).Rows.Count = 0 Then ds = conn.getqueryresult("select defkeybord,def_font_name,font_size from User_Preference where employeecode=@p0", GroupCode)
            If ds.Tables(0).Rows.Count > 0 Then
                cmbkeyboard.Text = ds.Tables(0).Rows(0).Item("defkeybord").ToString
                cmbfont.Text = ds.Tables(0).Rows(0).Item("def_font_name").ToString
                cmbfontsize.Text = ds.Tables(0).Rows(0).Item("font_size").ToString
            Else
                cmbkeyboard.Text = defkeybord
                cmbfont.Text = userfont
                cmbfontsize.Text = deffntsize
            End If
        Catch ex As Exception
            ' A failure is both shown and logged, and the combos keep whatever was set before it.
            MsgBox("Prefrence_Load " & ex.Message)
            getfunction.createLogFile("Prefrence_Load :" & ex.Message)
        End Try
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Try
            ' Only the user's own row is checked, so a user who saw the group's values gets a new
            ' personal row on save, and the group row stays unchanged.
            Dim ds As DataSet = conn.getqueryresult("select employeecode from User_Preference where employeecode=@p0", Empcode)
            If ds.Tables(0).Rows.Count > 0 Then
                conn.getqueryresult("update User_Preference set defkeybord=@p0,def_font_name=@p1,font_size=@p2 where employeecode=@p3", cmbkeyboard.Text, cmbfont.Text, cmbfontsize.Text, Empcode)
            Else
                ' The arguments keep the update's order, with Empcode last, so the insert names
                ' @p3 first to put it in employeecode.
                conn.getqueryresult("insert into User_Preference(employeecode,defkeybord,def_font_name,font_size) values(@p3,@p0,@p1,@p2)", cmbkeyboard.Text, cmbfont.Text, cmbfontsize.Text, Empcode)
            End If
            notset = False
            ' The preference XML is rebuilt only after the row is written, and the active font is
            ' set after that.
            Dim objxml As New clsXML
            objxml.CreateXmlUser_Preference(Empcode)
            getfunction.setactivefont(publicationcode)
            ' The form closes only when nothing threw, so after an error the user's choices stay
            ' on screen.
            Me.Close()
        Catch ex As Exception
            MsgBox("Prefrence " & ex.Message)
            getfunction.createLogFile("Prefrence :" & ex.Message)
        End Try
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        ' Cancel writes nothing, so the stored preferences and the font globals stay as they were.
        Me.Close()
    End Sub
End Class
