Public Class frmSent
    Inherits System.Windows.Forms.Form
End Class
