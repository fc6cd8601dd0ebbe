''' <summary>
''' Lets the user switch the active publication and desk. On load, fill_pub lists publication names,
''' each paired with its id. On send, the chosen name is looked up and Module1's publicationcode,
''' userdeskcode and Magazine_Workflow are set from it. The form then closes and
''' Deskinchargeform.comgo_Click runs with those new values. Cancel and the picture box close the
''' form without changing anything.
''' </summary>
Public Class frm_change_Publication

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub
    Private Sub fill_pub()
        Dim dspub As New DataSet()
        ' Rows come sorted by name; each row's id is parsed with CLng, so a non-numeric id would
        ' throw.
        dspub = conn.getqueryresult("select publication,id from publication order by publication")
        cmb_pub.Items.Clear()
        cmb_pub.Text = ""
        cmb_pub.Text = ""
        If dspub.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To dspub.Tables(0).Rows.Count - 1
                cmb_pub.Items.Add(New ComboListData(dspub.Tables(0).Rows(i).ItemArray(0).ToString, CLng(dspub.Tables(0).Rows(i).ItemArray(1).ToString)))
            Next
            dspub.Dispose()
        End If
    End Sub
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim dsmagzine As New DataSet()
        Dim deskstring As New DataSet()
        Dim qry As String = ""
        ' Looks the publication up by the combo text, with single quotes doubled so a name holding
        ' an apostrophe stays a valid SQL literal. A null workflow comes back as an empty string.
        qry = "Select id,isnull(magazine_workflow,'') as magazine_workflow from publication where publication='" & Replace(cmb_pub.Text, "'", "''") & "' "
        dsmagzine = conn.getqueryresult(qry)
        If dsmagzine.Tables(0).Rows.Count > 0 Then
            ' When the chosen publication is the user's default one, the desk reverts to
            ' default_DeskCode and publicationcode to the default publication.
            If Trim(dsmagzine.Tables(0).Rows(0).Item("id").ToString) = Module1.default_Publicationcode Then
                Module1.userdeskcode = default_DeskCode
                Module1.publicationcode = Module1.default_Publicationcode
            Else
                Dim str As String = ""
                ' Uses the id carried by SelectedItem rather than the text, so an item must be
                ' picked from the list. Only the desk flagged default_desk 'Y' for the user's
                ' center qualifies.
                str = "select a.deskcode,b.desks from desks a,publication b where a.publicationcode=b.id and a.publicationcode='" & CStr(CType(cmb_pub.SelectedItem, ComboListData).ItemData) & "' and  a.default_desk='Y' and centercode='" & usercentercode & "'"
                deskstring = conn.getqueryresult(str)
                If deskstring.Tables(0).Rows.Count > 0 Then
                    Module1.userdeskcode = deskstring.Tables(0).Rows(0).Item("deskcode")
                Else
                    MsgBox("Please select the default desk for this publication first.")
                    ' Leaves the form open with publicationcode and userdeskcode unchanged.
                    Exit Sub
                End If
                deskstring.Dispose()
                Module1.publicationcode = dsmagzine.Tables(0).Rows(0).Item("id")
            End If
            ' An empty workflow, including one that was null in the database, is stored as "N".
            If dsmagzine.Tables(0).Rows(0).Item(1).ToString = "" Then
                Module1.Magazine_Workflow = "N"
            Else
                Module1.Magazine_Workflow = Trim(dsmagzine.Tables(0).Rows(0).Item("Magazine_Workflow"))
            End If
        Else
            ' If no publication matches the text, publication 1 is used, with no magazine workflow
            ' and the desk code unchanged.
            Module1.publicationcode = 1
            Module1.Magazine_Workflow = "N"
        End If
        dsmagzine.Dispose()
        Me.Close()
        Deskinchargeform.comgo_Click(sender, e)
    End Sub
    Private Sub frm_change_Publication_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fill_pub()
    End Sub
End Class
