Partial Class Deskinchargeform
    Inherits System.Windows.Forms.Form

End Class
