Public Class frmDeleteFromSIM
    Inherits System.Windows.Forms.Form
End Class
