Partial Class frmImage
    Inherits System.Windows.Forms.Form

End Class
