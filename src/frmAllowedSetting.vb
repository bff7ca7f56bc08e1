Public Class frmAllowedSetting
    Inherits System.Windows.Forms.Form
End Class
