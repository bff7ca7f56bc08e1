Public Class frmInitModem
    Inherits System.Windows.Forms.Form
End Class
