Imports System.Data.OleDb
Imports System.IO.Ports

''' <summary>
''' Probes the serial ports (AT, AT+CGSN, AT+CSQ) and keeps the modems found in `ports`.
''' </summary>
Public Class frmDetectDevices
    Inherits System.Windows.Forms.Form
    Friend WithEvents cmddetect As New Button With {.Text = "Detect", .Dock = DockStyle.Top}
    Friend lsvports As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True}

    Public Sub New()
        Text = "Detect Devices"
        Controls.Add(lsvports)
        Controls.Add(cmddetect)
        Size = New Size(640, 300)
    End Sub

    ''' <summary>
    ''' Columns come from the table's field names, but each item takes only the first four fields,
    ''' in the order Detect inserts them.
    ''' </summary>
    Private Sub FillList()
        lsvports.Clear()
        com = New OleDbCommand("select * from ports order by Channel", con)
        dr = com.ExecuteReader
        For i As Integer = 0 To dr.FieldCount - 1
            lsvports.Columns.Add(dr.GetName(i), 150)
        Next
        While dr.Read
            lsvports.Items.Add(New ListViewItem({dr(0).ToString, dr(1).ToString, dr(2).ToString, dr(3).ToString}))
        End While
        dr.Close()
    End Sub

    Private Sub frmDetectDevices_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillList()
    End Sub

    Private Sub cmddetect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmddetect.Click
        Try
            Cursor = Cursors.WaitCursor
            ' The old rows are cleared first, so the table lists only the modems that answer this
            ' run.
            com = New OleDbCommand("delete from ports", con)
            com.ExecuteNonQuery()
            Dim n As Integer
            ' Only COM and /dev/ttyUSB names are probed, sorted as text (COM10 comes before COM2),
            ' and channels are numbered in that order.
            For Each p As String In SerialPort.GetPortNames().Where(Function(x) x.StartsWith("/dev/ttyUSB") OrElse x.StartsWith("COM")).OrderBy(Function(x) x)
                Dim m As New SMSClass(0, p)
                Try
                    m.Open()
                    ' n grows only after Open succeeds, so channels run 1, 2, 3 across the ports
                    ' that answered.
                    n += 1
                    com = New OleDbCommand("insert into ports values (?,?,?,?)", con)
                    com.Parameters.AddWithValue("@Channel", n)
                    com.Parameters.AddWithValue("@PortName", p)
                    com.Parameters.AddWithValue("@IMEINo", m.IMEI)
                    com.Parameters.AddWithValue("@Signal", m.Signal)
                    com.ExecuteNonQuery()
                Catch ex As Exception
                Finally
                    ' A port that fails is skipped without a message, and it is closed either way
                    ' so it is not left open.
                    m.Close()
                End Try
            Next
            FillList()
            ' n is also the count shown, so it matches the rows inserted.
            ObjMDI.StatusStrip.Items(0).Text = n & " Modem(s) Found."
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
