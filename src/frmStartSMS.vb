''' <summary>
''' SMS Detail: starts and stops one SMSClass thread per `ports` row and shows each
''' channel's state; the selected channel's log below.
''' </summary>
Public Class frmStartSMS
    Inherits System.Windows.Forms.Form
    Friend WithEvents cmdstart As New Button With {.Text = "Start", .Dock = DockStyle.Left}
    Friend WithEvents cmdstop As New Button With {.Text = "Stop", .Dock = DockStyle.Left}
    ''' <summary>
    ''' HideSelection off keeps the chosen row highlighted, and Timer1_Tick reads li.Selected to
    ''' decide whose full log goes into txtlog.
    ''' </summary>
    Friend lsvchannels As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .HideSelection = False}
    Friend txtlog As New TextBox With {.Dock = DockStyle.Bottom, .Height = 150, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}
    ''' <summary>
    ''' A Windows Forms timer, so Tick runs on the UI thread and can set the controls directly.
    ''' </summary>
    Friend WithEvents Timer1 As New Timer With {.Interval = 500}

    Public Sub New()
        Text = "SMS Detail"
        Dim bar As New Panel With {.Dock = DockStyle.Top, .Height = 28}
        bar.Controls.Add(cmdstop)
        bar.Controls.Add(cmdstart)
        ' Docking goes in reverse add order: bar (added last) takes the top, txtlog the bottom,
        ' and the list, added first, fills the rest; inside bar, cmdstart, added after cmdstop,
        ' sits at the left.
        Controls.Add(lsvchannels)
        Controls.Add(txtlog)
        Controls.Add(bar)
        ' Nine columns: Channel and Port are filled on load, and the seven after them match
        ' SubItems(k + 2) in Timer1_Tick.
        For Each c As String In {"Channel", "Port", "Mobile No", "Signal", "Status", "Sent", "Failed", "Received", "Log"}
            lsvchannels.Columns.Add(c, 90)
        Next
        Size = New Size(900, 420)
    End Sub

    Private Sub frmStartSMS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            com = New OleDb.OleDbCommand("select Channel, PortName from ports order by Channel", con)
            dr = com.ExecuteReader
            While dr.Read
                ' Seven blank subitems are made up front so the timer can set SubItems(2) to
                ' SubItems(8) without adding any.
                lsvchannels.Items.Add(New ListViewItem({dr(0).ToString, dr(1).ToString, "", "", "", "", "", "", ""}))
            End While
            dr.Close()
            ' Refreshing starts only after the rows exist; if the query throws, the timer never
            ' starts.
            Timer1.Start()
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdstart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdstart.Click
        Try
            SMSClass.StartChannels()
            ObjMDI.StatusStrip.Items(0).Text = "Channels Started"
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdstop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdstop.Click
        SMSClass.StopChannels()
        ObjMDI.StatusStrip.Items(0).Text = "Channels Stopped"
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        For Each li As ListViewItem In lsvchannels.Items
            ' The Channel text is converted to Integer and used as the index into MobNo, Status,
            ' SCount and the other per-channel arrays; a non-numeric Channel throws here.
            Dim i As Integer = li.Text
            ' Appending "" turns a Nothing log into an empty string, so Split still yields one
            ' element; only the first line is shown, e.g. "Sent" & vbCrLf & "Ready" shows Sent.
            Dim v() As String = {MobNo(i), ObjPBSignal(i), Status(i), SCount(i), FCount(i), RCount(i), Split(SMSLog(i) & "", vbCrLf)(0)}
            For k As Integer = 0 To v.Length - 1
                li.SubItems(k + 2).Text = v(k)
            Next
            ' The selected channel's whole log is rewritten into txtlog on every tick.
            If li.Selected Then txtlog.Text = SMSLog(i)
        Next
    End Sub

    Private Sub frmStartSMS_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Stop()
    End Sub
End Class
