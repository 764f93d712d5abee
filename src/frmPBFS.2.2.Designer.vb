Partial Class frmPBFS
    Inherits System.Windows.Forms.Form

End Class
