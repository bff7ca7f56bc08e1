Imports System.Threading

Public Class frmInboxToDirectory
    Inherits frmDirService

    Public Sub New()
        MyBase.New("Inbox To Directory", "InboxDir", StartInboxDir)
    End Sub

    ''' <summary>
    ''' The flag is cleared before the thread starts, or the new worker would see the old stop
    ''' request. StartInboxDir keeps the running state for the next form.
    ''' </summary>
    Protected Overrides Sub StartWorker(ByVal folder As String)
        InboxDirFlag = False
        objInboxDir = New InboxToDirectory(folder)
        thrInboxDir = New Thread(AddressOf objInboxDir.WriteFiles)
        thrInboxDir.IsBackground = True
        thrInboxDir.Start()
        StartInboxDir = True
    End Sub

    Protected Overrides Sub StopWorker()
        InboxDirFlag = True
        ' Blocks the form until WriteFiles notices the flag and returns.
        thrInboxDir.Join()
        StartInboxDir = False
    End Sub
End Class
