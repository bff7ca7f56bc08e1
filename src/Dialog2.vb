''' <summary>
''' Bare form; its constructor sets only the window caption.
''' </summary>
Public Class Dialog2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Dialog2"
    End Sub
End Class
