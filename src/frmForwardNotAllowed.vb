Public Class frmForwardNotAllowed
    Inherits System.Windows.Forms.Form
End Class
