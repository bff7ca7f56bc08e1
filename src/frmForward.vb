Public Class frmForward
    Inherits System.Windows.Forms.Form
End Class
