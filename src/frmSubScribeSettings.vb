Public Class frmSubScribeSettings
    Inherits System.Windows.Forms.Form
End Class
