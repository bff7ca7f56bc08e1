Public Class Dialog
    Inherits System.Windows.Forms.Form
End Class
