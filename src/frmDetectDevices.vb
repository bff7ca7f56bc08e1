Public Class frmDetectDevices
    Inherits System.Windows.Forms.Form
End Class
