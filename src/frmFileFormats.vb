''' <summary>
''' A form that only sets its caption to File Formats.
''' </summary>
Public Class frmFileFormats
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "File Formats"
    End Sub
End Class
