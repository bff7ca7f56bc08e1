Imports System.Data.OleDb
Imports System.IO
Imports System.Threading

''' <summary>
''' Every second, writes each Received row numbered above dirsettings' LastInboxNo as a
''' file named by its mobile number (GenerateSMS), then stores the last number written, until
''' InboxDirFlag is set.
''' </summary>
Public Class InboxToDirectory
    Dim tcon As New OleDbConnection(ConStr)
    Dim tcom As OleDbCommand
    Dim tdr As OleDbDataReader
    Dim folder As String

    Public Sub New(ByVal folder As String)
        If Not folder.EndsWith(Path.DirectorySeparatorChar) Then folder &= Path.DirectorySeparatorChar
        Me.folder = folder
    End Sub

    Public Sub WriteFiles()
        tcon.Open()
        While Not InboxDirFlag
            Try
                Dim last As Integer = -1
                tcom = New OleDbCommand("select AutoNo, MobileNo, Message from Received where AutoNo > (select LastInboxNo from dirsettings) order by AutoNo", tcon)
                tdr = tcom.ExecuteReader
                While tdr.Read
                    GenerateSMS(folder, tdr("MobileNo").ToString, tdr("Message").ToString)
                    last = tdr("AutoNo")
                End While
                tdr.Close()
                If last >= 0 Then
                    tcom = New OleDbCommand("update dirsettings set LastInboxNo=?", tcon)
                    tcom.Parameters.AddWithValue("@LastInboxNo", last)
                    tcom.ExecuteNonQuery()
                End If
            Catch ex As Exception
                ProcessLog = ex.Message
            End Try
            Thread.Sleep(1000)
        End While
        tcon.Close()
    End Sub
End Class
