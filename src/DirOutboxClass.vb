Imports System.IO
Imports System.Threading

''' <summary>
''' Every second, queues each file of the folder (name without extension = mobile number,
''' text = message) and deletes it, until dOutFlag is set.
''' </summary>
Public Class DirOutboxClass
    Dim folder As String

    Public Sub New(ByVal folder As String)
        Me.folder = folder
    End Sub

    Public Sub ReadFiles()
        While Not dOutFlag
            Try
                For Each f As String In Directory.GetFiles(folder)
                    GenerateSimple(Path.GetFileNameWithoutExtension(f), File.ReadAllText(f).Trim(), 1)
                    File.Delete(f)
                Next
            Catch ex As Exception
                ProcessLog = ex.Message
            End Try
            Thread.Sleep(1000)
        End While
    End Sub
End Class
