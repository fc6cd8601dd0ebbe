' Stands in for PDFView.PDFViewer (a PDF viewer control); written here from the callers in src. A plain stand-in: it shows the file name only.
Namespace Global.PDFView

    Public Class PDFViewer
        Inherits UserControl

        Private _fileName As String

        Public Property AllowBookmarks As Boolean = True
        Public Property UseXPDF As Boolean

        Public Property FileName As String
            Get
                Return _fileName
            End Get
            Set(ByVal value As String)
                _fileName = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not String.IsNullOrEmpty(_fileName) Then TextRenderer.DrawText(e.Graphics, _fileName, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub
    End Class

End Namespace
