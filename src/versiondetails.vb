Public Class versiondetails

    Private Sub lstversionhistory_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstversionhistory.MouseDoubleClick
        Try
            If lstversionhistory.SelectedIndex >= 0 Then
                ' The hidden list must hold one entry per visible row in the same order, so this
                ' index picks the matching story version.
                lstversionhistory1.SelectedIndex = lstversionhistory.SelectedIndex
                storycodeversion = lstversionhistory1.Text
                Dim u As New versioncontrol
                With u
                    .Top = 10
                    .Left = 10
                    .Show()
                End With
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
