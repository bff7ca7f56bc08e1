Public Class frmCheckBalance
    Inherits System.Windows.Forms.Form
End Class
