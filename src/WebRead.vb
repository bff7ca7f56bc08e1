' Polls a web service for outgoing SMS jobs and queues each recipient as a Pending row in the
' outbox table. The constructor loads one webinbox row by its number, with the login, fetch and
' queue sizes, delays, channel and priority. ReadData then loops: it fetches only while that
' channel and priority has room in the outbox, and it sleeps between polls. The shared WebReadFlag
' ends the loop after the current cycle.
Imports System.Data.OleDb

Public Class WebRead

    Dim tcon1 As New OleDbConnection(ConStr)
    Dim tcom1 As OleDbCommand
    Dim tdr1 As OleDbDataReader
    Dim pname, mobid, channel, uname, pword As String
    Dim fsize, qsize, wdelay, qdelay, k, j, fcount, priority As Integer
    Dim bunchs(10), mobs(10) As String
    Dim mobstr, messtr, mob, mob1 As String
    Dim webreq As System.Net.WebRequest
    Dim response As System.Net.HttpWebResponse
    Dim st As System.IO.Stream
    Dim sr As System.IO.StreamReader
    Dim newurl, mainanswer, answer, logindata As String

    Public Sub New(ByVal Number As Integer)
        If tcon1.State = ConnectionState.Open Then tcon1.Close()
        tcon1.Open()
        ' If no row has this number, the settings keep their defaults: Nothing for the strings and
        ' zero for the sizes and delays.
        tcom1 = New OleDbCommand("select * from webinbox where autono=" & Number & " ", tcon1)

        tdr1 = tcom1.ExecuteReader
        If tdr1.Read = True Then
            mobid = tdr1.Item("imeino")
            uname = tdr1.Item("username")
            pword = tdr1.Item("password")
            fsize = tdr1.Item("fetchsize")
            qsize = tdr1.Item("queuesize")
            wdelay = tdr1.Item("webdelay")
            qdelay = tdr1.Item("queuedelay")
            channel = tdr1.Item("channel")
            priority = tdr1.Item("priority")

        End If
        tdr1.Close()
    End Sub

    Public Sub ReadData()
        Dim newmessageID As Integer = -1

        While True
            Try
                tcom1 = New OleDbCommand("select count(*) from outbox where channel=? and priority=" & priority & " ", tcon1)
                tcom1.Parameters.AddWithValue("@channel", channel)
                fcount = tcom1.ExecuteScalar

                ' Fetches only when a full batch fits: with a queue size of 100 and a fetch size
                ' of 20, a poll happens while 80 or fewer rows are queued; otherwise the loop
                ' waits qdelay ms.
                If fcount <= (qsize - fsize) Then
                    newurl = "http://sms-gateway.example:8080/BlackBerryWebSMS/MobileFileCreator.jsp"
                    ' The request body is plain comma-joined text in ASCII, not name=value pairs.
                    logindata = uname & "," & pword & "," & mobid & "," & fsize

                    Dim encoding As New System.Text.ASCIIEncoding()
                    Dim parametersAsBytes() As Byte = encoding.GetBytes(logindata)

                    webreq = System.Net.WebRequest.Create(newurl)

                    webreq.Method = "POST"
                    webreq.ContentType = "application/x-www-form-urlencoded"
                    webreq.ContentLength = parametersAsBytes.Length

                    Dim outStream As IO.Stream = webreq.GetRequestStream()
                    outStream.Write(parametersAsBytes, 0, parametersAsBytes.Length)
                    outStream.Close()

                    response = DirectCast(webreq.GetResponse(), System.Net.HttpWebResponse)

                    st = response.GetResponseStream
                    sr = New System.IO.StreamReader(st)

                    mainanswer = sr.ReadToEnd()

                    sr.Close()
                    response.Close()
                    ' Line breaks are removed so the markers below are found in one continuous
                    ' string.
                    mainanswer = mainanswer.Replace(vbCr, "")
                    mainanswer = mainanswer.Replace(vbLf, "")
                    mainanswer = mainanswer.Replace(vbCrLf, "")
                    mainanswer = Trim(mainanswer)

                    If mainanswer <> "" Then

                        ' Element 0 holds any text before the first marker and is skipped. In a
                        ' bunch "X111,222,,mmsgg=Hello=ENND", the first character is dropped, the
                        ' numbers are "111,222,," and the message is "Hello".
                        bunchs = Split(mainanswer, "STTARTT")
                        For j = 1 To UBound(bunchs)

                            answer = bunchs(j)

                            mobstr = answer.Substring(1, answer.IndexOf("mmsgg=") - 1)
                            messtr = answer.Substring(answer.IndexOf("mmsgg=") + 6)
                            messtr = messtr.Replace("=ENND", "")
                            mobs = mobstr.Split(",")

                            ' The last two comma-separated items are never used as numbers:
                            ' "111,222,," splits into four items, so only 111 and 222 are queued.
                            For k = 0 To UBound(mobs) - 2
                                mob = mobs(k)

                                ' The lock keeps ID allocation and the insert together, so other
                                ' code locking GNo can't take the same outbox number; the insert
                                ' uses the shared con1, not this class's connection.
                                SyncLock GNo
                                    trans = con1.BeginTransaction(IsolationLevel.ReadCommitted)
                                    Try
                                        newmessageID = FindNextANo("outbox")
                                        tcom1 = New OleDbCommand("insert into outbox values(" & newmessageID & ",?,?,'" & Now & "',?," & priority & ",'Pending',0) ", con1, trans)
                                        tcom1.Parameters.AddWithValue("@mobileno", mob)
                                        tcom1.Parameters.AddWithValue("@message", messtr)
                                        tcom1.Parameters.AddWithValue("@channel", channel)
                                        tcom1.ExecuteNonQuery()
                                        trans.Commit()
                                    Catch
                                        trans.Rollback()
                                        ' Rethrowing abandons the rest of this response; the outer
                                        ' catch reports it and polling resumes.
                                        Throw
                                    End Try
                                End SyncLock

                            Next

                        Next

                    Else
                        ' An empty reply waits wdelay ms before the next poll.
                        Threading.Thread.Sleep(wdelay)
                    End If
                Else
                    Threading.Thread.Sleep(qdelay)
                End If

                If WebReadFlag = True Then Exit While

            Catch ex As Exception
                If response IsNot Nothing Then response.Close()
                ' MsgBox blocks this thread until the box is dismissed, so polling pauses
                ' meanwhile.
                MsgBox(ex.ToString & ex.StackTrace)
                If WebReadFlag = True Then Exit While
            End Try
        End While
        tcon1.Close()
    End Sub


End Class
