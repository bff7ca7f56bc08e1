Imports System.IO

''' <summary>
''' Base of the folder services: the folder's dirsettings column, Save, Start and
''' Stop. Start refuses a folder that does not exist.
''' </summary>
Public MustInherit Class frmDirService
    Inherits frmRowSettings

    Friend WithEvents cmdstart As New Button With {.Text = "Start"}
    Friend WithEvents cmdstop As New Button With {.Text = "Stop"}

    Public Sub New(ByVal caption As String, ByVal field As String, ByVal running As Boolean)
        MyBase.New(caption, "dirsettings", field)
        cmdstart.SetBounds(130, 70, 80, 25)
        cmdstop.SetBounds(220, 70, 80, 25)
        Controls.Add(cmdstart)
        Controls.Add(cmdstop)
        ShowState(running)
    End Sub

    Private Sub ShowState(ByVal running As Boolean)
        cmdstart.Enabled = Not running
        cmdstop.Enabled = running
    End Sub

    Private Sub cmdstart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdstart.Click
        Dim folder As String = Trim(Boxes(0).Text)
        If Not Directory.Exists(folder) Then
            MsgBox("The folder """ & folder & """ does not exist.", MsgBoxStyle.Exclamation, "Folder")
            Exit Sub
        End If
        StartWorker(folder)
        ShowState(True)
        ObjMDI.StatusStrip.Items(0).Text = Text & " Started"
    End Sub

    Private Sub cmdstop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdstop.Click
        StopWorker()
        ShowState(False)
        ObjMDI.StatusStrip.Items(0).Text = Text & " Stopped"
    End Sub

    Protected MustOverride Sub StartWorker(ByVal folder As String)

    ''' <summary>
    ''' Sets the worker's flag and waits for it to end, so a new Start never runs beside it.
    ''' </summary>
    Protected MustOverride Sub StopWorker()
End Class
