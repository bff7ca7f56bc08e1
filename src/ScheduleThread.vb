Imports System.Data.OleDb
Imports System.Threading

''' <summary>
''' About once a second, moves the due schedulesms rows to outbox, until scheduleflag.
''' </summary>
Public Class ScheduleThread
    ''' <summary>
    ''' Its own connection, opened once when Schedule starts and closed after the loop ends, kept
    ''' apart from the shared con that the forms use.
    ''' </summary>
    Dim tcon1 As New OleDbConnection(ConStr)

    Public Sub Schedule()
        tcon1.Open()
        While Not scheduleflag
            Try
                Dim due As New List(Of Object())
                ' Every row is read, but only rows whose ScheduleDtTime has passed are kept in
                ' due, and the reader is closed before any delete runs on this connection.
                Dim tcom1 As New OleDbCommand("select AutoNo, MobileNo, Message, ScheduleDtTime, Priority from schedulesms", tcon1)
                Dim tdr1 As OleDbDataReader = tcom1.ExecuteReader
                While tdr1.Read
                    ' Each due entry holds AutoNo, mobile, message and priority. Val turns a blank
                    ' or non-numeric priority into 0.
                    If CDate(tdr1(3)) <= Now Then due.Add(New Object() {tdr1(0), tdr1(1).ToString, tdr1(2).ToString, Val(tdr1(4).ToString)})
                End While
                tdr1.Close()
                For Each row As Object() In due
                    GenerateSimple(row(1), row(2), row(3))
                    tcom1 = New OleDbCommand("delete from schedulesms where AutoNo=?", tcon1)
                    tcom1.Parameters.AddWithValue("@AutoNo", row(0))
                    tcom1.ExecuteNonQuery()
                Next
            Catch ex As Exception
                ' A failure ends only this pass. Its message is put on top of SMSLog(0), and the
                ' loop tries again after the sleep.
                SMSLog(0) = "Exception in Schedule: " & ex.Message & vbCrLf & SMSLog(0)
            End Try
            Thread.Sleep(1000)
        End While
        tcon1.Close()
    End Sub
End Class
