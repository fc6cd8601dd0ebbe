''' <summary>
''' "Local Open" of the Writer (frmtestvb.cmdLocalOpen when callwin is False): a rich-text story
''' file from disk goes into the Writer's text box with its formatting.
''' </summary>
Public Class galvevorich

    Public Sub LocalOpen()
        If ofd.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        frmtestvb.text1.LoadFile(ofd.FileName, RichTextBoxStreamType.RichText)
        frmtestvb.text1.Enabled = True
    End Sub
End Class
