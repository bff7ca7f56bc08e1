Public Class frmForwardAllowed
    Inherits System.Windows.Forms.Form
End Class
