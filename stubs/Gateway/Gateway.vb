' Stand-in for the HTTP SMS gateway, on 127.0.0.1:8080 and the code's host name.
' Arguments: user, password, data folder (sent.log, incoming\, web\).
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web

Module Gateway
    Dim user, pass, dir As String

    Sub Main(ByVal args() As String)
        user = args(0)
        pass = args(1)
        dir = args(2)
        Directory.CreateDirectory(Path.Combine(dir, "incoming"))
        Directory.CreateDirectory(Path.Combine(dir, "web"))
        Dim l As New HttpListener
        For Each h In {"127.0.0.1", "sms-gateway.example", "www.sms-gateway.example"}
            l.Prefixes.Add("http://" & h & ":8080/")
        Next
        l.Start()
        Console.WriteLine("gateway on 8080")
        While True
            Dim c As HttpListenerContext = l.GetContext()
            Dim answer As String = ""
            Try
                answer = Handle(c.Request)
            Catch ex As Exception
                c.Response.StatusCode = 500
                answer = ex.Message
            End Try
            Dim b() As Byte = Encoding.UTF8.GetBytes(answer)
            c.Response.OutputStream.Write(b, 0, b.Length)
            c.Response.Close()
        End While
    End Sub

    Function Handle(ByVal r As HttpListenerRequest) As String
        Dim q = r.QueryString
        Select Case r.Url.AbsolutePath.ToLower
            Case "/send"
                ' ?user=&password=&to=&text=
                If q("user") <> user OrElse q("password") <> pass Then Return "ERROR: invalid user or password"
                File.AppendAllText(Path.Combine(dir, "sent.log"), q("to") & vbTab & q("text").Replace(vbLf, " ") & vbLf)
                Return "SENT: message accepted"
            Case "/inbox"
                ' ?user=&password=&last=N: one "number<TAB>text" line for each queued message after the first N.
                ' A queued file holds the sender's number on its first line and the text below it.
                If q("user") <> user OrElse q("password") <> pass Then Return "ERROR: invalid user or password"
                Dim sb As New StringBuilder
                For Each f In Queued("incoming").Skip(Val(q("last")))
                    Dim t() As String = File.ReadAllText(f).Split(New Char() {vbLf}, 2)
                    sb.Append(t(0).Trim & vbTab & t(1).Trim.Replace(vbCr, "").Replace(vbLf, " ") & vbLf)
                Next
                Return sb.ToString
            Case "/blackberrywebsms/mobilefilecreator.jsp"
                ' Body "user,password,mobid,fetchsize": up to fetchsize queued bunches, each handed out once.
                ' A queued file holds comma-separated numbers on its first line and the text below it.
                Dim p() As String = New StreamReader(r.InputStream).ReadToEnd.Split(","c)
                If p.Length < 4 OrElse p(0) <> user OrElse p(1) <> pass Then Return ""
                Dim sb As New StringBuilder
                For Each f In Queued("web").Take(Val(p(3)))
                    Dim t() As String = File.ReadAllText(f).Split(New Char() {vbLf}, 2)
                    sb.Append("STTARTT:" & t(0).Trim & "," & Path.GetFileNameWithoutExtension(f) & ",mmsgg=" & t(1).Trim & "=ENND" & vbLf)
                    File.Delete(f)
                Next
                Return sb.ToString
            Case "/register"
                Return "REFUSED: licence key not accepted"
        End Select
        Return "ERROR: unknown request"
    End Function

    Function Queued(ByVal folder As String) As IEnumerable(Of String)
        Return Directory.GetFiles(Path.Combine(dir, folder)).OrderBy(Function(f) f)
    End Function
End Module
