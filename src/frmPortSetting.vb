''' <summary>
''' A form that only sets its caption to Port Setting.
''' </summary>
Public Class frmPortSetting
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Port Setting"
    End Sub
End Class
