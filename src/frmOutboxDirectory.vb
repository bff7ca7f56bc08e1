Imports System.Threading

Public Class frmOutboxDirectory
    Inherits frmDirService

    Public Sub New()
        MyBase.New("Outbox From Directory", "OutboxDir", StartOutboxDir)
    End Sub

    Protected Overrides Sub StartWorker(ByVal folder As String)
        ' The flag is cleared before the thread starts, or the new reader would end at once.
        ' StartOutboxDir keeps the state for the next form.
        dOutFlag = False
        objDOutbox = New DirOutboxClass(folder)
        thrDOutbox = New Thread(AddressOf objDOutbox.ReadFiles)
        thrDOutbox.IsBackground = True
        thrDOutbox.Start()
        StartOutboxDir = True
    End Sub

    Protected Overrides Sub StopWorker()
        dOutFlag = True
        ' Waits for ReadFiles to see dOutFlag and return before Start can be used again.
        thrDOutbox.Join()
        StartOutboxDir = False
    End Sub
End Class
