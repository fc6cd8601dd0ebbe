''' <summary>
''' "New" of the Writer (frmtestvb.cmdNew, which shows OK and opens it modally): OK clears the
''' Writer's story for a new one.
''' </summary>
Public Class frmpathpow

    ''' <summary>
    ''' VB6-style Show(Modal) as the upgraded caller writes it; Modal shows the form as a dialog.
    ''' </summary>
    Public Overloads Sub Show(ByVal mode As Microsoft.VisualBasic.Compatibility.VB6.FormShowConstants)
        If mode = Microsoft.VisualBasic.Compatibility.VB6.FormShowConstants.Modal Then
            Me.ShowDialog()
            ' Done with: a hidden dialog left to the finalizer upsets Mono once the Writer is gone.
            Me.Dispose()
        Else
            Me.Show()
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        frmtestvb.text1.Clear()
        frmtestvb.text1.Enabled = True
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
