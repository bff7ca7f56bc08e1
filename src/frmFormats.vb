''' <summary>
''' A form that only sets its caption to Formats.
''' </summary>
Public Class frmFormats
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Formats"
    End Sub
End Class
