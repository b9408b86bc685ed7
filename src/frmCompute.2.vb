Partial Public Class frmCompute
    Inherits System.Windows.Forms.Form
End Class
