Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The HTTP API, driven through MDIParent.
''' </summary>
Public Class HttpApiTests

    ''' <summary>
    ''' StartApi adds the user ann, picks a free port and starts the API on it. It returns a URL
    ''' ending at "password=" so each caller appends its own password and fields.
    ''' </summary>
    Private Shared Function StartApi(ByVal mdi As MDIParent) As String
        mdi.UserManagementToolStripMenuItem.PerformClick()
        Dim u As frmUserManagement = UI.Child(Of frmUserManagement)(mdi)
        UI.AddRow(u, "UserName", "ann", "Password", "secret")
        ' Binding port 0 makes the system pick a free port. The listener is stopped at once so the
        ' API can bind that port.
        Dim t As New TcpListener(IPAddress.Loopback, 0)
        t.Start()
        Dim port As Integer = CType(t.LocalEndpoint, IPEndPoint).Port
        t.Stop()
        mdi.HTTPStartToolStripMenuItem.PerformClick()
        Dim h As frmHttpSettings = UI.Child(Of frmHttpSettings)(mdi)
        UI.Ctl(Of TextBox)(h, "txtPort").Text = port
        h.cmdStart.PerformClick()
        Assert.True(http_flag)
        Return "http://127.0.0.1:" & port & "/?username=ann&password="
    End Function

    ''' <summary>
    ''' The brackets allow the keyword Get as a name. DownloadString returns the response body as
    ''' text.
    ''' </summary>
    Private Shared Function [Get](ByVal url As String) As String
        Return New WebClient().DownloadString(url)
    End Function

    <Fact>
    Public Sub ApiQueuesAtOnceRefusesBadRequestsAndStopFreesPort()
        UI.Run(Sub(mdi)
                   Try
                       Dim url As String = StartApi(mdi)
                       ' The %20 is decoded to a space before storing. Without the queue thread,
                       ' the row is in the outbox as soon as the reply arrives.
                       Assert.Equal("Queued", [Get](url & "secret&mobileno=9000000001&message=hi%20there"))
                       Assert.Equal(1, UI.Count("outbox", "MobileNo='9000000001' and Message='hi there' and Status='Pending'"))
                       Assert.StartsWith("Refused", [Get](url & "wrong&mobileno=9000000002&message=hi"))
                       Assert.StartsWith("Refused", [Get](url & "secret&message=hi"))
                       Assert.Equal(1, UI.Count("outbox"))
                       Dim h As frmHttpSettings = UI.Child(Of frmHttpSettings)(mdi)
                       h.cmdStop.PerformClick()
                       Assert.False(http_flag)
                       ' Binding the same port again succeeds only if the stopped API released it;
                       ' otherwise Start throws.
                       Dim t As New TcpListener(IPAddress.Any, New Uri(url).Port)
                       t.Start()
                       t.Stop()
                   Finally
                       ' StopHttp runs even when a check fails, so no listener stays open into the
                       ' next test.
                       StopHttp()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ApiQueuesThroughQueueThread()
        UI.Run(Sub(mdi)
                   Try
                       mdi.mnusetting.PerformClick()
                       Dim s As frmSettings1 = UI.Child(Of frmSettings1)(mdi)
                       ' With chkQueueMessage on, accepted requests go through thrProcessQ and not
                       ' straight to the outbox.
                       s.chkQueueMessage.Checked = True
                       s.savetool1.PerformClick()
                       Dim url As String = StartApi(mdi)
                       Assert.True(thrProcessQ.IsAlive)
                       Assert.Equal("Queued", [Get](url & "secret&mobileno=9000000003&message=queued"))
                       ' The insert happens later on the queue thread, so the test waits up to 10
                       ' seconds for the row.
                       Assert.True(UI.WaitFor(Function() UI.Count("outbox", "MobileNo='9000000003'") = 1, 10))
                   Finally
                       StopHttp()
                   End Try
                   ' Once HTTP is stopped the queue thread must end within 2 seconds. Join returns
                   ' False on a timeout.
                   Assert.True(thrProcessQ.Join(2000))
               End Sub)
    End Sub
End Class
