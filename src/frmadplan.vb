''' <summary>
''' Lists the latest version of each page for a chosen date and edition, read from
''' ad_ppi_info_multiple. The edition combo offers only editions that have rows on the selected
''' date, and it is refilled whenever the date changes. Search needs an edition, runs one query,
''' binds the result to the grid, sizes its columns, then colours Status and turns the PageType
''' count into a label.
''' </summary>
Public Class frmadplan
    Private Sub dtfrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtfrom.ValueChanged

        fill_edi()

    End Sub
    Private Sub btnsearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsearch.Click

        If cmbedition.Text.Trim = "" Then
            MsgBox("Please select Edition", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Galvevo")
            Exit Sub
        End If
        Dim ds As New DataSet
        ' A row is kept only when its version equals the highest integer version for its page
        ' number on that date and edition. PageType counts the image rows for the same edition and
        ' page at that latest version, cast to text. The date is written as yyyy-MM-dd, and single
        ' quotes in the edition are doubled.
        Dim sqlqr As String = "select  EditionName,PageNo,Version,PageTitle,Status,cast((select count(*) from ad_ppi_info_image_multiple where  pagedate='" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and ad_ppi_info_multiple.editionname=ad_ppi_info_image_multiple.editionname and ad_ppi_info_multiple.pageno=ad_ppi_info_image_multiple.pageno " & " and version=(select max(convert(int,version)) from ad_ppi_info_multiple m where pagedate='" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and  editionname='" & cmbedition.Text.Replace("'", "''") & "' and m.pageno=ad_ppi_info_multiple.pageno) and version=(select max(convert(int,version)) from ad_ppi_info_image_multiple p where pagedate='" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and editionname='" & cmbedition.Text.Replace("'", "''") & "' and p.pageno=ad_ppi_info_image_multiple.pageno)) as varchar) as PageType," & "Releasedby,ReleaseTime,ReceiveTime from ad_ppi_info_multiple where pagedate='" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and editionname='" & cmbedition.Text.Replace("'", "''") & "' and version=(select max(convert(int,version)) from ad_ppi_info_multiple m where pagedate='" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and editionname='" & cmbedition.Text.Replace("'", "''") & "' and m.pageno=ad_ppi_info_multiple.pageno) "

        ' Converting pageno to int sorts pages as 1, 2, 10 rather than 1, 10, 2.
        sqlqr = sqlqr + "  order by convert(int,pageno)"
        ds = conn.getqueryresult(sqlqr)
        DGV_ADVT.DataSource = ds.Tables(0)
        ' Widths are set by index, so they follow the order of the nine columns in the select
        ' list.
        DGV_ADVT.Columns(0).Width = 80
        DGV_ADVT.Columns(1).Width = 50
        DGV_ADVT.Columns(2).Width = 50
        DGV_ADVT.Columns(3).Width = 80
        DGV_ADVT.Columns(4).Width = 90
        DGV_ADVT.Columns(5).Width = 80
        DGV_ADVT.Columns(6).Width = 100
        DGV_ADVT.Columns(7).Width = 115
        DGV_ADVT.Columns(8).Width = 115

        Dim i As Integer
        For i = 0 To DGV_ADVT.Rows.Count - 1
            ' Only the exact text "Released" turns green; every other status is reset to white.
            If DGV_ADVT.Rows(i).Cells("Status").Value.ToString = "Released" Then

                DGV_ADVT.Rows(i).Cells("Status").Style.BackColor = Color.LightGreen
            Else

                DGV_ADVT.Rows(i).Cells("Status").Style.BackColor = Color.White
            End If

            ' A count of "0" means the page has no image rows and is labelled Editorial; any other
            ' count, such as "3", gives Mixed.
            If DGV_ADVT.Rows(i).Cells("PageType").Value.ToString = "0" Then

                DGV_ADVT.Rows(i).Cells("PageType").Value = "Editorial"
            Else

                DGV_ADVT.Rows(i).Cells("PageType").Value = "Mixed"
            End If
        Next

    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click

        Me.Close()

    End Sub
    Private Sub fill_edi()
        Dim ds As New DataSet
        ' Edition names are listed without duplicates, and null names are left out.
        Dim sqlqr As String = "select distinct editionname from ad_ppi_info_multiple where editionname is not null and pagedate='" & Format(dtfrom.Value, "yyyy-MM-dd") & "'"
        ds = conn.getqueryresult(sqlqr)
        cmbedition.Items.Clear()

        If ds.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                cmbedition.Items.Add(ds.Tables(0).Rows(i).ItemArray(0))
            Next
        End If
    End Sub

    Private Sub frmadplan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The date defaults to tomorrow, and the edition list is loaded for it.
        dtfrom.Value = Now.AddDays(1)
        fill_edi()
    End Sub
End Class
