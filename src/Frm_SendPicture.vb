' Lets the user send the currently selected picture to exactly one other printing center and desk.
' On load, the form lists the centers as children of a single root tree node and previews the
' picture from send_sel_pic_path in the background. Checking a center refills the desk combo for
' that center and the current publicationcode. Send validates the choice, copies the file under a
' name suffixed with the center code, and records a photo row, two log rows and a communication
' row. It then clears send_sel_pic_path and closes.
Imports System.IO
Imports System.Data.DataSet
Public Class Frm_SendPicture
    Private Sub Frm_SendPicture_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        fill_center()

        ' Tag keeps the unmodified path, while the async load goes through Add_ServerName and
        ' pathchnage so the preview loads without blocking the form from showing.
        PictureBox2.Tag = send_sel_pic_path
        PictureBox2.WaitOnLoad = False
        PictureBox2.LoadAsync(pathchnage(Add_ServerName(send_sel_pic_path)))

    End Sub

    Private Sub fill_center()

        Try
            Dim ds As New DataSet
            Dim qur, centername As String

            ' Rebuilding from scratch keeps one root node at index 0; btnsend and the AfterCheck
            ' handler read centers only from that root's children.
            Me.tvcenter.Nodes.Clear()
            Me.tvcenter.Nodes.Add("Centers")

            ' Lists printing centers other than the codes in usercentercode, sorted by name.
            qur = "select description,centercode from centers where centercode not in(" & usercentercode & ") and isprintingcenter=1 order by description"

            ds = conn.getqueryresult(qur)
            ' A non-empty err1 is the failure signal from conn; throwing sends it to the single
            ' message box in the Catch.
            If conn.err1 <> "" Then Throw New Exception(conn.err1)
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                ' Column 1 (centercode) is the node key, so it becomes childnode.Name; column 0
                ' (description) is the visible text.
                Me.tvcenter.Nodes.Item(0).Nodes.Add(ds.Tables(0).Rows(i).Item(1).ToString, ds.Tables(0).Rows(i).Item(0).ToString)

            Next

            Me.tvcenter.Nodes.Item(0).ExpandAll()
            ds.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Galvevo")
        End Try
    End Sub

    Private Sub fill_desk(ByVal c_code As String)

        Dim qur As String
        Dim ds As New DataSet

        ' Both values are quote-doubled by SqlText before being placed inside the literals.
        qur = "select description,deskcode from desks where centercode='" & SqlText(c_code) & "' and publicationcode='" & publicationcode & "' order by description"

        ds = conn.getqueryresult(qur)
        cmb_desk.Items.Clear()
        cmb_desk.Text = ""
        If ds.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                ' Description is the displayed text and deskcode is the second argument, read back
                ' through ItemData when sending.
                cmb_desk.Items.Add(New ComboListData(ds.Tables(0).Rows(i).ItemArray(0).ToString, ds.Tables(0).Rows(i).ItemArray(1).ToString))
            Next
            ds.Dispose()
        End If
    End Sub

    Private Sub btnsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsend.Click
        Dim i As Integer
        Dim ch, ch_txt As String
        Dim flg_cent As Boolean
        Dim tono As Integer

        Dim centercode As String = ""
        Dim Cid As String = ""

        Dim DeskName, deskcode As String

        ' Counts checked centers and remembers the last one's code and name; validation below
        ' allows exactly one.
        For Each childnode As TreeNode In tvcenter.Nodes(0).Nodes

            If childnode.Checked = True Then
                flg_cent = True
                Cid = childnode.Name
                ch_txt = childnode.Text
                centercode = centercode & Cid & ","
                tono = tono + 1
            End If
        Next
        If flg_cent = False Then
            MsgBox("Please select the center", MsgBoxStyle.Information, "Galvevo")
        ElseIf tono > 1 Then
            MsgBox("Please select the only one center", MsgBoxStyle.Information, "Galvevo")
        ElseIf Me.cmb_desk.Text.Trim = "" Then
            MsgBox("Please select the " & ch_txt & " desk", MsgBoxStyle.Information, "Galvevo")
        Else
            ' Drops the trailing comma; with exactly one checked center the result equals Cid.
            centercode = Mid(centercode, 1, Len(centercode) - 1)
            Dim c_codee() As String
            Dim sr As StreamReader
            Dim yourstring As String
            Dim desk As String
            Dim fn, dc_dt, qur, cap As String
            c_codee = Split(centercode, ",")

            ch = ch_txt
            desk = CType(cmb_desk.SelectedItem, ComboListData).ItemData
            ' Single quotes are doubled so the caption fits inside a SQL string literal.
            cap = Replace(send_sel_pic_cap, "'", "''")


            ' Example: path \\SRV\PICTURES\LARGE\ABC.JPG with Cid 12 becomes
            ' \\SRV\CENTERSTORIES\ABC12.JPG. The copy source below is the same folder change
            ' without the suffix, \\SRV\CENTERSTORIES\ABC.JPG.
            fn = (send_sel_pic_path.ToUpper.ToString).Replace("\PICTURES\LARGE", "\CENTERSTORIES").Replace(".JPG", "") & "" & Cid & ".JPG"


            ' An existing target file means this picture was already sent to this center, so the
            ' send stops before any rows are written.
            If File.Exists(pathchnage(Add_ServerName(fn))) = False Then
                System.IO.File.Copy(pathchnage(Add_ServerName(send_sel_pic_path.ToUpper.ToString.Replace("\PICTURES\LARGE", "\CENTERSTORIES"))), pathchnage(Add_ServerName(fn)))
            Else
                MsgBox("This picture already send")
                Exit Sub
            End If

            qur = "Insert into Photoinfo (Photocode,filepath,CAPTION,FILESIZE,Deskcode,PHOTOGRAPHER,EMPLOYEECODE,Source,SourceCode,CONVERTED,CAPTION_WRITER,BYLINE,BYLINE_TITLE,CITY,COUNTRY_NAME,PUBLICATION,centercode,languagecode)"
            qur = qur & "values(" & 100 & ",'" & Replace(Replace(Remove_ServerName(fn.ToUpper), "'", "''"), "\PICTURES\LARGE", "\CENTERSTORIES") & "','" & cap & "',null,'" & SqlText(desk) & "','" & SqlText(EmployeeName) & "','" & SqlText(Empcode) & ""
            qur = qur & "','Center','" & SqlText(usercentercode) & "','0','','','','',''," & _
                "'" & SqlText(publicationcode) & "','" & SqlText(Cid) & "','" & SqlText(pic_lan_trans) & "')"

            ' The copy is made before any insert. If the photo record insert fails, the copy is
            ' removed so a later resend to this center can run again.
            conn.executenonquery1(qur)
            If conn.err1 <> "" Then
                File.Delete(pathchnage(Add_ServerName(fn)))
                MsgBox(conn.err1, MsgBoxStyle.Critical, "Galvevo")
                Exit Sub
            End If


            Dim strlog As String
            ' First log row is filed under the new per-center copy; the next one is filed under
            ' the source CENTERSTORIES path and names the target center.
            strlog = "insert into photolog(filepath,description)values('" & Remove_ServerName(Replace(fn, "'", "''")) & "','" & _
            "Picture Send By : " & SqlText(EmployeeName) & " on " & Now & vbNewLine & "')"
            conn.executenonquery1(strlog)

            strlog = "insert into photolog(filepath,description)values('" & Remove_ServerName(Replace(send_sel_pic_path.ToUpper.ToString.Replace("\PICTURES\LARGE", "\CENTERSTORIES"), "'", "''")) & "','" & _
            "Picture Send To " & SqlText(ch) & " By : " & SqlText(EmployeeName) & " on " & Now & vbNewLine & "')"
            conn.executenonquery1(strlog)

            Dim strComm As String

            strComm = "insert into communicationphotoinfo(SendBy, CenterBy, DeskBy, CenterTo, DeskTo, FilePath, PublicationBy, PublicationTo, LanguageCode)" & _
                    "values('" & SqlText(Empcode) & "','" & SqlText(usercentercode) & "','','" & SqlText(Cid) & "','','" & Replace(Remove_ServerName(fn), "'", "''") & "','','','2')"

            conn.executenonquery1(strComm)

            ' Clears the shared selection only after every insert has been issued.
            send_sel_pic_path = ""

            MsgBox("successfully sent to " & ch & "", MsgBoxStyle.Information, "Galvevo")
            Me.Close()

        End If
    End Sub

    Private Shared Function SqlText(ByVal value As Object) As String
        ' Convert.ToString turns Nothing into an empty string, then each single quote is doubled
        ' for use inside a quoted SQL literal.
        Return Replace(Convert.ToString(value), "'", "''")
    End Function

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Despite its name this runs on AfterCheck, including checks of the root node. It reloads
    ''' desks for the first checked center in list order, or leaves the combo empty when none is
    ''' checked.
    ''' </summary>
    Private Sub tvcenter_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvcenter.AfterCheck

        Me.cmb_desk.Items.Clear()
        Me.cmb_desk.Text = ""

        For Each childnode As TreeNode In Me.tvcenter.Nodes.Item(0).Nodes
            If childnode.Checked = True Then
                Dim name As String
                name = childnode.Name
                fill_desk(name)
                Exit For
            End If
        Next
    End Sub

    Private Sub tvcenter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvcenter.Click
    End Sub

    Private Sub tvcenter_BeforeCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvcenter.BeforeCheck
    End Sub
End Class
