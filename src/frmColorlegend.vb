''' <summary>
''' What the colours of the story and picture grids mean (Deskinchargeform.GridFormatting.vb, Deskinchargeform.FillPictures.vb).
''' </summary>
Public Class frmColorlegend

    Private Sub frmColorlegend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each row pairs a label text with its grid colour, and a Nothing colour marks a section
        ' heading such as "Stories" or "Pictures".
        Dim legend(,) As Object = {
            {"Stories", Nothing}, {"Approved", Color.LightGreen}, {"Submit", Color.Yellow}, {"Reject", Color.LightGray},
            {"Modify / TempSave / New assigned", Color.SkyBlue}, {"Transfer", Color.Plum}, {"Delete", Color.Gray},
            {"Story open", Color.Olive}, {"Wire transfer", Color.LightPink}, {"Flow N", Color.LightGreen}, {"Flow Y", Color.Red},
            {"Password protected", Color.Goldenrod}, {"Wire story taken / Bureau story assigned", Color.LightBlue}, {"Wire story marked (Time)", Color.Red},
            {"Pictures", Nothing}, {"Assigned", Color.LightBlue}, {"Scanned", Color.YellowGreen}, {"Attached", Color.Green}, {"Transferred", Color.Purple}}
        ' GetUpperBound(0) is the last row index, 18 for these 19 rows, so every row gets one
        ' label.
        For i As Integer = 0 To legend.GetUpperBound(0)
            Dim l As New Label
            l.AutoSize = False
            l.Size = New Size(220, 20)
            l.TextAlign = ContentAlignment.MiddleLeft
            l.Text = CStr(legend(i, 0))
            ' Heading rows are shown in bold with the default background instead of a colour
            ' swatch.
            If legend(i, 1) Is Nothing Then
                l.Font = New Font(l.Font, FontStyle.Bold)
            Else
                l.BackColor = CType(legend(i, 1), Color)
            End If
            ' Labels are added in table order, so each heading comes before its colours.
            pnllegend.Controls.Add(l)
        Next
    End Sub
End Class
