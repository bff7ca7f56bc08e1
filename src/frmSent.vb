Imports System.Threading

Public Class frmSent
    Inherits frmFolder

    Friend WithEvents statustool1 As New ToolStripButton("Status Check")
    ''' <summary>
    ''' Ticks on the UI thread every 500 ms; Timer1_Tick only re-enables the button and refreshes
    ''' the list once the background check thread has ended.
    ''' </summary>
    Friend WithEvents Timer1 As New System.Windows.Forms.Timer With {.Interval = 500}

    Public Sub New()
        MyBase.New("Sent", "sent", SentCount)
        ToolStrip1.Items.Add(statustool1)
    End Sub

    Private Sub statustool1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles statustool1.Click
        Using dlg As New OpenFileDialog With {.Title = "Delivery Report File"}
            ' A cancelled dialog starts nothing.
            If dlg.ShowDialog = DialogResult.OK Then CheckStatus(dlg.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Runs StatusCheck on the report file in the background; the list refreshes when it ends.
    ''' </summary>
    Friend Sub CheckStatus(ByVal file As String)
        Try
            ' The flag and the thread are shared fields, so each call overwrites the references
            ' left by any earlier check.
            StatusCheckFlag = False
            ObjStatusCheck = New StatusCheck(file)
            ThrStatusCheck = New Thread(AddressOf ObjStatusCheck.StartCheckReportStatus)
            ThrStatusCheck.IsBackground = True
            ThrStatusCheck.Start()
            ' Kept disabled until Timer1_Tick sees the thread end, so this form cannot start a
            ' second check while one runs.
            statustool1.Enabled = False
            Timer1.Start()
            ObjMDI.StatusStrip.Items(0).Text = "Status Check Started"
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' ThrStatusCheck is assigned in CheckStatus before Timer1 starts, so it is set whenever
        ' this runs.
        If Not ThrStatusCheck.IsAlive Then
            Timer1.Stop()
            statustool1.Enabled = True
            Changed("Status Check Completed")
        End If
    End Sub

    Private Sub frmSent_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing stops the timer, so no Tick fires after the form is gone.
        Timer1.Dispose()
    End Sub
End Class
