Partial Class Frmpictures
    Inherits System.Windows.Forms.Form

End Class
