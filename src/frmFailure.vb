Public Class frmFailure
    Inherits System.Windows.Forms.Form
End Class
