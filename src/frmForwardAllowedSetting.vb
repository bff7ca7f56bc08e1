Public Class frmForwardAllowedSetting
    Inherits System.Windows.Forms.Form
End Class
