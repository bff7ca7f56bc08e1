''' <summary>
''' Maps a detected modem's IMEI to its SIM's mobile number, shown by SMSClass as MobNo.
''' </summary>
Public Class frmSimCardMap
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New("Map SIM Number", "simmap", "IMEINo=ports", "MobileNo")
    End Sub
End Class
