''' <summary>
''' Lets the user switch to another desk. On load, the combo is filled with the descriptions of the
''' "~"-separated desk codes held in TextBox1. The change button maps the chosen description back to
''' a desk code for the user's center, stores it, and refreshes the desk-in-charge view.
''' </summary>
Public Class frmchangedesk

    Dim strdeskcode() As String
    Dim sql As String

    Private Sub frmchangedesk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs As New DataSet
        Dim ch As String = TextBox1.Text
        Cmbdesks.Items.Clear()

        strdeskcode = ch.Split("~")
        Dim i As Integer
        For i = 0 To UBound(strdeskcode)
            sql = "select description from desks where deskcode='" & Replace(strdeskcode(i), "'", "''") & "'"
            rs = conn.getqueryresult(sql)
            ' Codes with no desks row add nothing to the combo, so combo positions need not line
            ' up with strdeskcode indexes.
            If rs.Tables(0).Rows.Count > 0 Then
                Cmbdesks.Items.Add(rs.Tables(0).Rows(0).Item("description").ToString())
            End If
            rs = Nothing
        Next

    End Sub

    Private Sub BtnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChange.Click
        Dim rs As New DataSet
        Dim strdesk As String = Cmbdesks.SelectedItem
        ' The view is cleared only once the new desk code is found, and refilled after it is stored
        ' in both globals.
        sql = "select deskcode from desks where description='" & Replace(strdesk, "'", "''") & "' and centercode='" & Replace(usercentercode, "'", "''") & "'"
        rs = conn.getqueryresult(sql)
        ' The lookup goes by description and center, so only the first matching row is used; with
        ' no match the form stays open and the view is left untouched.
        If rs.Tables(0).Rows.Count = 0 Then Exit Sub
        deskinchargeform.clearData()
        deskcod = rs.Tables(0).Rows(0)("deskcode").ToString()
        userdeskcode = rs.Tables(0).Rows(0)("deskcode").ToString()

        deskinchargeform.fillstoryassigner()
        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
