''' <summary>
''' The listener's port (httpsettings) and its Start and Stop.
''' </summary>
Public Class frmHttpSettings
    Inherits frmRowSettings

    Friend WithEvents cmdStart As New Button With {.Text = "Start", .Left = 130, .Top = 70}
    Friend WithEvents cmdStop As New Button With {.Text = "Stop", .Left = 220, .Top = 70}
    Friend lblStatus As New Label With {.Left = 310, .Top = 75, .AutoSize = True}

    Public Sub New()
        MyBase.New("HTTP Settings", "httpsettings", "Port")
        Controls.AddRange(New Control() {cmdStart, cmdStop, lblStatus})
        ' The base height, 120 + 28 for one field, leaves no room for the row of buttons.
        Height += 40
        ShowState()
    End Sub

    ''' <summary>
    ''' Reads the global http_flag, so the buttons show the listener's real state however it was
    ''' started.
    ''' </summary>
    Private Sub ShowState()
        cmdStart.Enabled = Not http_flag
        cmdStop.Enabled = http_flag
        lblStatus.Text = If(http_flag, "Running", "Stopped")
    End Sub

    Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Try
            ' Uses the box as typed, even if not saved. Val turns non-numeric text into 0.
            StartHttp(Val(Boxes(0).Text))
            ObjMDI.StatusStrip.Items(0).Text = "HTTP API started."
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
        ' Runs after a failure too, so the buttons follow http_flag rather than the click.
        ShowState()
    End Sub

    Private Sub cmdStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        StopHttp()
        ObjMDI.StatusStrip.Items(0).Text = "HTTP API stopped."
        ShowState()
    End Sub
End Class
