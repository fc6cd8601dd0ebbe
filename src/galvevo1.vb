''' <summary>
''' "Local Open" of the Writer (frmtestvb.cmdLocalOpen when callwin is True): a plain-text story
''' file from disk goes into the Writer's text box.
''' </summary>
Public Class galvevo1

    Public Sub LocalOpen()
        If ofd.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        frmtestvb.text1.Text = System.IO.File.ReadAllText(ofd.FileName)
        frmtestvb.text1.Enabled = True
    End Sub
End Class
