Public Class frmIMEIDetail
    Inherits System.Windows.Forms.Form
End Class
