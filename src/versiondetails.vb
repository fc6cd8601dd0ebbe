Public Class versiondetails

    Private Sub lstversionhistory_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstversionhistory.MouseDoubleClick
        Try
            If lstversionhistory.SelectedIndex >= 0 Then
                ' The hidden list holds "storycode~version" for each visible row in the same
                ' order, so this index picks the row's story version.
                lstversionhistory1.SelectedIndex = lstversionhistory.SelectedIndex
                storycodeversion = Split(lstversionhistory1.Text, "~")(0)
                Dim u As New versioncontrol
                With u
                    .Top = 10
                    .Left = 10
                    .Show()
                    .comversion.SelectedItem = Split(lstversionhistory1.Text, "~")(1)
                End With
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
