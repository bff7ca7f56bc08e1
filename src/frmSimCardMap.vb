Public Class frmSimCardMap
    Inherits System.Windows.Forms.Form
End Class
