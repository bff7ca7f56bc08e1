''' <summary>
''' Failure folder over notsend, showing the newest FailCount rows. Resend passes the selected
''' AutoNo to ResendFailed, then refreshes the list and counts.
''' </summary>
Public Class frmFailure
    Inherits frmFolder

    Friend WithEvents resendtool1 As New ToolStripButton("Resend")

    Public Sub New()
        MyBase.New("Failure", "notsend", FailCount)
        ToolStrip1.Items.Add(resendtool1)
    End Sub

    Private Sub resendtool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles resendtool1.Click
        Try
            ' SelectedNo returns -1 when no row is selected, so the button does nothing then.
            If SelectedNo() <> -1 Then
                ResendFailed(SelectedNo())
                Changed("Message moved to Outbox.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
End Class
