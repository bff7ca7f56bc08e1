''' <summary>
''' Hands frmFolder the caption Schedule Entries, the schedulesms table and OutCount.
''' </summary>
Public Class frmSchedule
    Inherits frmFolder

    Public Sub New()
        MyBase.New("Schedule Entries", "schedulesms", OutCount)
    End Sub
End Class
