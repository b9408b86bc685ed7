Partial Class frmClocks
    Inherits System.Windows.Forms.Form

End Class
