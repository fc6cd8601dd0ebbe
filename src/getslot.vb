Public Class getslot
    Inherits UserControl
End Class
