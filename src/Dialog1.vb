''' <summary>
''' Bare form; its constructor sets only the window caption.
''' </summary>
Public Class Dialog1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Dialog1"
    End Sub
End Class
