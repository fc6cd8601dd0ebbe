' Stands in for AxGdViewerPro3.AxGdViewer (the GdPicture "GdViewer Pro 3" image viewer ActiveX); written here from the callers in src. A plain stand-in: a PictureBox view.
Imports System.ComponentModel
Imports System.IO

Namespace Global.AxGdViewerPro3

    ''' <summary>A panel that shows an image file, scaled to fit.</summary>
    Public Class AxGdViewer
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _picture As New PictureBox

        Public Sub New()
            _picture.Dock = DockStyle.Fill
            _picture.SizeMode = PictureBoxSizeMode.Zoom
            Controls.Add(_picture)
        End Sub

        ' Saved state of the ActiveX control in the form's resources; not used.
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        ''' <summary>Shows the image file; returns 0 when shown.</summary>
        Public Function DisplayFromFile(ByVal sFilePath As String) As Integer
            Dim old As Image = _picture.Image
            ' Read through a stream so the file is not kept open.
            Using fs As New FileStream(sFilePath, FileMode.Open, FileAccess.Read)
                _picture.Image = New Bitmap(Image.FromStream(fs))
            End Using
            If old IsNot Nothing Then old.Dispose()
            Return 0
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
