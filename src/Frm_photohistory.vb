''' <summary>
''' Shows the caption history of one picture. On load, the picture path kept in Lab_cap.Tag is
''' mapped to its CENTERSTORIES form and used to fetch that path's photoversion rows into the grid.
''' resizegrid then sets column widths, swaps employee codes for names and copies the first row into
''' the three text boxes. Later cell clicks and state changes copy the current row into the same
''' boxes, and a click also re-queries that version for its language font. Any exception ends a
''' handler with no message.
''' </summary>
Public Class Frm_photohistory

    Private Sub Frm_photohistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim ds As New DataSet
            Dim captionspic As String
            captionspic = CType(Lab_cap.Tag, String)

            ' These replacements map large, semiprocessed and processed image paths to one
            ' CENTERSTORIES path, so every form of a picture finds the same history.
            ' SEMIPROCESSEDIMAGE must go before PROCESSEDIMAGE, its substring: reversed,
            ' X\SEMIPROCESSEDIMAGE\a.jpg would become X\SEMICENTERSTORIES\a.jpg.
            captionspic = Replace(captionspic, "PICTURES\LARGE", "CENTERSTORIES")
            captionspic = Replace(captionspic, "SEMIPROCESSEDIMAGE", "CENTERSTORIES")
            captionspic = Replace(captionspic, "PROCESSEDIMAGE", "CENTERSTORIES")
            ' isnull turns nulls into empty strings, and the fontname subquery falls back to Arial
            ' when the language gives none, so column 4 is never null. Single quotes in the path
            ' are doubled before it is embedded.
            Dim str As String = "Select isnull(Version,'') as Version,isnull(Caption,'') as Caption,isnull(changetime,'') as ChangeTime,isnull(Action_by,'') as ChangedBy,isnull((select fontname from language where language.languagecode=ph.languagecode),'Arial') as fontname" & _
            " from photoversion ph where photopath='" & Replace(captionspic, "'", "''") & "'"
            str = convertquery.changequery(str)

            ds = conn.getqueryresult(str)
            If ds.Tables(0).Rows.Count > 0 Then
                ' The caption box uses the first row's font at 10 pt, while the loop gives each
                ' grid caption cell its own row's font at 12 pt, assuming grid rows match table
                ' rows index for index.
                txtcaption.Font = New Font(ds.Tables(0).Rows(0).Item(4).ToString(), 10, FontStyle.Regular)
                DGV_photohistory.Columns.Clear()
                DGV_photohistory.DataSource = ds.Tables(0)
                ' Must run after binding, since it reads the bound rows and fills the text boxes
                ' from row 0.
                resizegrid()
                Dim i As Integer
                For i = 0 To DGV_photohistory.Rows.Count - 1
                    DGV_photohistory.Rows(i).Cells("caption").Style.Font = New Font(ds.Tables(0).Rows(i).Item(4).ToString(), 12, FontStyle.Regular)

                Next

            Else
                MsgBox("There are not any change in caption of this Picture", MsgBoxStyle.Information, "Galvevo")
                Me.Close()
            End If
            ds.Dispose()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Widths are chosen by column name: fontname gets 0 to hide it, and any unmatched column, such
    ''' as ChangedBy, gets 85.
    ''' </summary>
    Private Sub resizegrid()
        Try
            Dim ds As New DataSet
            Dim str As String
            Dim colindex As Integer
            For colindex = 0 To DGV_photohistory.Columns.Count - 1
                If DGV_photohistory.Columns(colindex).Name = "Caption" Then
                    DGV_photohistory.Columns(colindex).Width = 250
                ElseIf DGV_photohistory.Columns(colindex).Name = "Version" Then
                    DGV_photohistory.Columns(colindex).Width = 30
                ElseIf DGV_photohistory.Columns(colindex).Name = "ChangeTime" Then
                    DGV_photohistory.Columns(colindex).Width = 120
                ElseIf DGV_photohistory.Columns(colindex).Name = "fontname" Then
                    DGV_photohistory.Columns(colindex).Width = 0

                Else
                    DGV_photohistory.Columns(colindex).Width = 85
                End If

            Next

            Dim denum As Integer
            For denum = 0 To DGV_photohistory.Rows.Count - 1
                ' The employee code in each cell that has an employee record is overwritten with the full name, so every later
                ' read of ChangedBy gets the name. Parts are joined with single spaces, so an
                ' empty middle name gives two spaces.
                If DGV_photohistory.Rows(denum).Cells("ChangedBy").Value <> "XYZ" Then

                    ' One employee query runs per grid row, and unlike the photoversion queries it
                    ' is not passed through convertquery.changequery.
                    str = "Select firstname,Middlename,lastname from employee where employeecode='" & Replace(DGV_photohistory.Rows(denum).Cells("ChangedBy").Value.ToString(), "'", "''") & "'"
                    ds = conn.getqueryresult(str)
                    If ds.Tables(0).Rows.Count > 0 Then
                        DGV_photohistory.Rows(denum).Cells("ChangedBy").Value = ds.Tables(0).Rows(0).Item(0).ToString & " " & ds.Tables(0).Rows(0).Item(1).ToString & " " & ds.Tables(0).Rows(0).Item(2).ToString
                    End If
                End If
            Next

            ' Load calls this only after the query returned at least one row, so row 0 exists.
            txtcaption.Text = DGV_photohistory.Rows(0).Cells("Caption").Value.ToString()
            ' Looking up cells by column name ignores case, so changetime finds the ChangeTime
            ' column.
            TxtChangetime.Text = DGV_photohistory.Rows(0).Cells("changetime").Value.ToString()
            TxtChangeby.Text = DGV_photohistory.Rows(0).Cells("ChangedBy").Value.ToString()


        Catch ex As Exception

        End Try

    End Sub

    Private Sub DGV_photohistory_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_photohistory.CellContentClick
        Try
            Dim ds As DataSet
            Dim str As String
            Dim captionspic As String = CType(Lab_cap.Tag, String)
            captionspic = Replace(captionspic, "PICTURES\LARGE", "CENTERSTORIES")
            captionspic = Replace(captionspic, "SEMIPROCESSEDIMAGE", "CENTERSTORIES")
            captionspic = Replace(captionspic, "PROCESSEDIMAGE", "CENTERSTORIES")

            ' The query only supplies the version's language font; the text boxes take their
            ' values from the grid row, so ChangedBy shows the name resizegrid wrote in, not the
            ' raw Action_by code.
            str = "Select Version,Caption,changetime as ChangeTime,Action_by as ChangedBy," & _
                "isnull((select fontname from language where language.languagecode=ph.languagecode),'Arial') as fontname " & _
            "from photoversion ph where photopath='" & Replace(captionspic, "'", "''") & "' AND VERSION='" & Replace(DGV_photohistory.CurrentRow.Cells("Version").Value.ToString, "'", "''") & "'"
            str = convertquery.changequery(str)
            ds = conn.getqueryresult(str)
            If ds.Tables(0).Rows.Count > 0 Then
                txtcaption.Font = New Font(ds.Tables(0).Rows(0).Item(4).ToString(), 10, FontStyle.Regular)
                txtcaption.Text = DGV_photohistory.CurrentRow.Cells("Caption").Value.ToString()
                TxtChangetime.Text = DGV_photohistory.CurrentRow.Cells("changetime").Value.ToString()
                TxtChangeby.Text = DGV_photohistory.CurrentRow.Cells("ChangedBy").Value.ToString()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Also fires when selection moves, for example by keyboard, so the boxes follow the current
    ''' row, but the caption font changes only on a content click.
    ''' </summary>
    Private Sub DGV_photohistory_CellStateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles DGV_photohistory.CellStateChanged
        Try

            txtcaption.Text = DGV_photohistory.CurrentRow.Cells("Caption").Value.ToString()
            TxtChangetime.Text = DGV_photohistory.CurrentRow.Cells("changetime").Value.ToString()
            TxtChangeby.Text = DGV_photohistory.CurrentRow.Cells("ChangedBy").Value.ToString()
        Catch ex As Exception

        End Try


    End Sub
End Class
