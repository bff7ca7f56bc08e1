Imports System.Data.OleDb
Imports System.Net
Imports System.Threading
Imports System.Web

''' <summary>
''' Polls InURL every InDelay ms for the messages after the first InLastCount, each a
''' "number TAB text" line, and stores them in Received as 'New', until incomingflag.
''' </summary>
Public Class ReadInbox
    ''' <summary>
    ''' Opened by ReadData and used for every insert until the loop ends.
    ''' </summary>
    Dim tcon1 As New OleDbConnection(ConStr)

    Public Sub ReadData()
        tcon1.Open()
        While Not incomingflag
            Try
                ' The placeholders are filled on each pass, so the growing InLastCount asks only
                ' for lines after those already stored.
                Dim u As String = InURL.Replace("<username>", HttpUtility.UrlEncode(InUName)).Replace("<password>", HttpUtility.UrlEncode(InPWord)).Replace("<lastcount>", InLastCount)
                Dim answer As String = New WebClient().DownloadString(u)
                For Each line As String In answer.Split(vbLf)
                    Dim p() As String = line.Split(New Char() {vbTab}, 2)
                    ' A line without a tab, such as the empty piece after a trailing line feed, is
                    ' skipped and not counted.
                    If p.Length < 2 Then Continue For
                    ' The two 'Web' values fill the columns where modem rows keep channel and
                    ' IMEI.
                    Dim tcom1 As New OleDbCommand("insert into Received values(?,?,?,?,'Web','Web','New')", tcon1)
                    tcom1.Parameters.AddWithValue("@AutoNo", FindNextANo("Received"))
                    tcom1.Parameters.AddWithValue("@MobileNo", p(0))
                    tcom1.Parameters.AddWithValue("@Message", p(1))
                    tcom1.Parameters.AddWithValue("@CreatedDtTime", CStr(Now))
                    tcom1.ExecuteNonQuery()
                    ' Counted per stored line, so if a later insert throws, the lines already
                    ' stored aren't fetched again.
                    InLastCount += 1
                Next
            Catch ex As Exception
                ' The error goes on the front of SMSLog(0), and the loop waits and tries again.
                SMSLog(0) = "Exception in ReadInbox: " & ex.Message & vbCrLf & SMSLog(0)
            End Try
            Thread.Sleep(InDelay)
        End While
        tcon1.Close()
    End Sub
End Class
