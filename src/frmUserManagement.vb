Public Class frmUserManagement
    Inherits System.Windows.Forms.Form
End Class
