Partial Public Class frmMDIPrincipal
    Inherits System.Windows.Forms.Form

End Class
