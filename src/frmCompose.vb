Public Class frmCompose
    Inherits System.Windows.Forms.Form
End Class
