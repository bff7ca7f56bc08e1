Public Class frmAboutUs1
    Inherits System.Windows.Forms.Form
End Class
