Imports System.Data.OleDb
Imports System.Net
Imports System.Threading

''' <summary>
''' An HttpListener that takes ?username=&amp;password=&amp;mobileno=&amp;message= from the
''' httpusers users and queues the message at priority 1, at once or, when QueueHttpMessage,
''' through ArrayListRequestQueue and thrProcessQ.
''' </summary>
Public Module HttpApi
    ''' <summary>
    ''' Shared by StartHttp, StopHttp and the Listen thread.
    ''' </summary>
    Dim listener As HttpListener

    Public Sub StartHttp(ByVal port As Integer)
        listener = New HttpListener
        ' The + prefix matches any host name on that port.
        listener.Prefixes.Add("http://+:" & port & "/")
        listener.Start()
        ' Listen loops while http_flag is True and ProcessQ while QueueFlag is False; StopHttp
        ' flips both.
        http_flag = True
        QueueFlag = False
        ' Both threads are background threads, so they don't keep the process alive at exit.
        Dim thrListen As New Thread(AddressOf Listen) With {.IsBackground = True}
        thrListen.Start()
        thrProcessQ = New Thread(AddressOf ProcessQ) With {.IsBackground = True}
        thrProcessQ.Start()
    End Sub

    Public Sub StopHttp()
        If Not http_flag Then Exit Sub
        http_flag = False
        QueueFlag = True
        ' Closing the listener makes a waiting GetContext throw, so Listen reaches its loop check
        ' and ends.
        listener.Close()
    End Sub

    Private Sub Listen()
        ' Listen holds its own connection for the whole life of its loop.
        Dim tcon As New OleDbConnection(ConStr)
        tcon.Open()
        While http_flag
            Try
                ' Blocks until a request arrives.
                Dim ctx As HttpListenerContext = listener.GetContext()
                Dim q As Specialized.NameValueCollection = ctx.Request.QueryString
                ' The reply, a refusal or Queued, goes back as the UTF-8 body with the default
                ' status.
                Dim b() As Byte = Text.Encoding.UTF8.GetBytes(Request(tcon, q("username"), q("password"), q("mobileno"), q("message")))
                ctx.Response.OutputStream.Write(b, 0, b.Length)
                ctx.Response.Close()
            Catch ex As Exception
            End Try
        End While
        tcon.Close()
    End Sub

    Private Function Request(ByVal tcon As OleDbConnection, ByVal user As String, ByVal pass As String, ByVal mobile As String, ByVal message As String) As String
        ' Trim turns a missing parameter (Nothing) into "", so it is refused here.
        If Trim(mobile) = "" Or Trim(message) = "" Then Return "Refused: mobileno and message are needed"
        Dim c As New OleDbCommand("select count(*) from httpusers where UserName=? and Password=?", tcon)
        ' Appending "" turns a missing parameter into an empty string before binding.
        c.Parameters.AddWithValue("@UserName", user & "")
        c.Parameters.AddWithValue("@Password", pass & "")
        ' Credentials are checked on every request; at least one matching httpusers row is needed.
        If c.ExecuteScalar = 0 Then Return "Refused: wrong username or password"
        If QueueHttpMessage Then
            ' The lock is shared with ProcessQ, which takes from the front, so queued requests go
            ' out in arrival order.
            SyncLock ArrayListRequestQueue
                ArrayListRequestQueue.Add(New String() {mobile, message})
            End SyncLock
        Else
            GenerateSimple(mobile, message, 1)
        End If
        Return "Queued"
    End Function

    Private Sub ProcessQ()
        While Not QueueFlag
            Dim req() As String = Nothing
            SyncLock ArrayListRequestQueue
                ' One item is taken per lock, and GenerateSimple runs outside it, so Request can
                ' keep adding meanwhile.
                If ArrayListRequestQueue.Count > 0 Then
                    req = ArrayListRequestQueue(0)
                    ArrayListRequestQueue.RemoveAt(0)
                End If
            End SyncLock
            If req Is Nothing Then
                ' An empty queue waits 200 ms before looking again.
                Thread.Sleep(200)
            Else
                GenerateSimple(req(0), req(1), 1)
            End If
        End While
    End Sub
End Module
