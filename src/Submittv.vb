''' <summary>
''' Submit dialog of the TV-script editor (editortv.cmdsubmit_Click); it does what Submit does.
''' </summary>
Public Class Submittv
    Inherits Submit

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
