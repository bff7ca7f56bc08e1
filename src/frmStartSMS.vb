Public Class frmStartSMS
    Inherits System.Windows.Forms.Form
End Class
