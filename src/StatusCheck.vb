' Reads a delivery-report text file once, turns each data line into a message ID and a status
' code, and marks the matching pending rows of the Sent table as DELIVERED, SENT or UNKNOWN. The
' constructor opens the connection and stores the path. StartCheckReportStatus makes one pass over
' the file, pausing 500 ms per line, and then closes the connection. The shared StatusCheckFlag
' can stop the pass early, and the pass sets it itself when it finishes.
Imports System.Data.OleDb

''' <summary>
''' Check Report Status.
''' </summary>
Public Class StatusCheck
    Dim tcon1 As New OleDbConnection(ConStr)
    Dim tcom1 As OleDbCommand
    Dim tdr1 As OleDbDataReader
    Dim pname, mobid, channel, uname, pword As String
    Dim txtfilepath As String
    Dim reportData() As String
    Dim singleReport() As String
    Dim fileData As String

    ''' <summary>
    ''' Constructor 
    ''' </summary>
    Public Sub New(ByVal StatusFilepath As String)
        ' The connection stays open until the check ends and serves every query of it.
        If tcon1.State = ConnectionState.Open Then tcon1.Close()
        tcon1.Open()
        txtfilepath = StatusFilepath
    End Sub

    ''' <summary>
    ''' Start to Check Report Status
    ''' </summary>
    Public Sub StartCheckReportStatus()
        While True
            Try
                Dim sFile As New IO.FileInfo(txtfilepath)
                If sFile.Exists = True Then
                    Dim oRead As IO.StreamReader = New IO.StreamReader(txtfilepath)
                    fileData = oRead.ReadToEnd()
                    oRead.Close()
                End If

                fileData = fileData.Replace(vbNewLine, vbLf) 'Need to replace with Linux New line alone bcz Status File will be Saved in UNIX style

                ' Shrinks runs of spaces, longest first, so that columns are split by one space
                ' and the field positions stay fixed; for example, 15 spaces become 8 after the
                ' first replace, 2 after the second, and 1 at the end.
                fileData = fileData.Replace("        ", " ").Replace("       ", " ").Replace("      ", " ").Replace("     ", " ").Replace("    ", " ").Replace("   ", " ").Replace("  ", " ")

                reportData = fileData.Split(vbLf)

                For i As Integer = 0 To reportData.Length - 1
                    Dim msgID, status As String
                    Try
                        ' Comparing to Nothing in VB tests for an empty string, so blank lines,
                        ' such as the one after a trailing newline, are skipped; the first line is
                        ' never processed.
                        If reportData(i).Trim <> Nothing Then
                            If i = 0 Then Continue For
                            singleReport = reportData(i).Replace(vbTab, " ").Split(" ")

                            ' Field 7 is the status code and field 6 is the message ID followed by
                            ' a bracketed part, so "123(x)" gives the ID "123". A line with fewer
                            ' than eight fields or no "(" throws here, is logged by the inner
                            ' catch, and the loop goes on to the next line.
                            status = singleReport(7).Trim()
                            msgID = singleReport(6).Trim.Substring(0, singleReport(6).Trim.IndexOf("("))

                            If IsNumeric(msgID) = False Then Continue For

                            If msgID <> Nothing And Not msgID.ToLower.Contains("null") Then
                                If status = "2" Then 'Delivered ne 2, Sent means ne 1, else Unknown..
                                    status = "DELIVERED"
                                ElseIf status = "1" Then
                                    status = "SENT"
                                Else
                                    status = "UNKNOWN"
                                End If

                                tcom1 = New OleDbCommand("SELECT * FROM Sent WHERE AutoNo=" & msgID.Trim + " and StatusReport='Pending'", tcon1)
                                tdr1 = tcom1.ExecuteReader

                                If tdr1.Read = True Then
                                    ' The reader is closed first because the connection can't run
                                    ' another command while a reader is open on it.
                                    tdr1.Close()
                                    Try
                                        trans2 = tcon1.BeginTransaction(IsolationLevel.ReadCommitted)

                                        tcom1 = New OleDbCommand("UPDATE Sent SET StatusReport='" & status & "' WHERE AutoNo=" & msgID & " and MobileNo=?", tcon1, trans2)
                                        tcom1.Parameters.AddWithValue("@MobileNo", singleReport(3).Trim)
                                        tcom1.ExecuteNonQuery()

                                        trans2.Commit()
                                    Catch ex As Exception
                                        trans2.Rollback()
                                        ' Errors are put at the front of SMSLog(1), so the newest
                                        ' comes first; appending "" turns Nothing into text before
                                        ' Insert.
                                        SMSLog(1) = (SMSLog(1) & "").Insert(0, "Exception in StatusCheck: " & ex.Message & ex.StackTrace)
                                    End Try
                                Else
                                    tdr1.Close()
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        SMSLog(1) = (SMSLog(1) & "").Insert(0, "Exception in StatusCheck: " & ex.Message & ex.StackTrace)
                    End Try

                    Threading.Thread.Sleep(500)
                    If StatusCheckFlag = True Then Exit While
                Next

                ' Setting the flag after a full pass makes the check run only once, so the next
                ' line always leaves the loop.
                StatusCheckFlag = True

                If StatusCheckFlag = True Then Exit While
            Catch ex As Exception
                ' This is reached, for example, when the file is missing: fileData is still
                ' Nothing and Replace throws, so the loop waits 500 ms and reads again until the
                ' flag is set.
                Threading.Thread.Sleep(500)
                If StatusCheckFlag = True Then Exit While
            End Try
        End While
        tcon1.Close()
    End Sub

End Class
