Partial Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    Friend WithEvents Close As System.Windows.Forms.ToolStripButton

End Class
