Imports System.Threading

''' <summary>
''' Edits webinbox and starts/stops one WebRead thread per row (slot i of objWebRead and
''' thrWebRead runs row WebRow(i)).
''' </summary>
Public Class frmReadFromWeb
    Inherits frmTableEdit

    Friend WithEvents starttool As New ToolStripButton("Start")
    Friend WithEvents stoptool As New ToolStripButton("Stop")
    ''' <summary>
    ''' Shared, so it outlives the form, like thrWebRead. It has eleven slots, 0 to 10, and each
    ''' holds the webinbox AutoNo its thread reads.
    ''' </summary>
    Shared WebRow(10) As Integer

    Public Sub New()
        MyBase.New("Read From Web", "webinbox", "imeino", "username", "password", "fetchsize", "queuesize", "webdelay", "queuedelay", "channel", "priority")
        ToolStrip1.Items.AddRange(New ToolStripItem() {starttool, stoptool})
    End Sub

    Private Function Running(ByVal i As Integer) As Boolean
        Return thrWebRead(i) IsNot Nothing AndAlso thrWebRead(i).IsAlive
    End Function

    ''' <summary>
    ''' The row is recorded before the thread starts, so Stop can tell which row each slot serves.
    ''' </summary>
    Private Sub StartRow(ByVal i As Integer, ByVal row As Integer)
        WebRow(i) = row
        objWebRead(i) = New WebRead(row)
        thrWebRead(i) = New Thread(AddressOf objWebRead(i).ReadData)
        thrWebRead(i).IsBackground = True
        thrWebRead(i).Start()
    End Sub

    Private Sub starttool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles starttool.Click
        ' An empty txtautono means no row is shown, so there is nothing to start.
        If txtautono.Text = "" Then Exit Sub
        For i As Integer = 0 To 10
            ' A row that already has a running thread is not started twice.
            If Running(i) AndAlso WebRow(i) = CInt(txtautono.Text) Then Exit Sub
        Next
        ' The first free slot is used. If all eleven are busy, nothing starts and nothing is
        ' shown.
        For i As Integer = 0 To 10
            If Not Running(i) Then
                WebReadFlag = False
                StartRow(i, CInt(txtautono.Text))
                ObjMDI.StatusStrip.Items(0).Text = "Web Reading Started."
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' WebReadFlag ends every WebRead thread, so the other rows' threads are started again.
    ''' </summary>
    Private Sub stoptool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles stoptool.Click
        ' Example: slot 0 runs row 4 and slot 1 runs row 7, and row 4 is shown. Both threads are
        ' joined, and only slot 1 is started again with row 7.
        Dim others As New List(Of Integer)
        WebReadFlag = True
        For i As Integer = 0 To 10
            If Running(i) Then
                thrWebRead(i).Join()
                ' Val turns an empty txtautono into 0, so then every joined row is restarted.
                If WebRow(i) <> Val(txtautono.Text) Then others.Add(i)
            End If
        Next
        ' Cleared before the restart, or the restarted threads would see the stop request and end
        ' at once.
        WebReadFlag = False
        For Each i As Integer In others
            StartRow(i, WebRow(i))
        Next
        ObjMDI.StatusStrip.Items(0).Text = "Web Reading Stopped."
    End Sub
End Class
