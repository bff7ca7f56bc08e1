''' <summary>
''' The program's name and version, and whether it is registered.
''' </summary>
Public Class frmAboutUs1
    Inherits System.Windows.Forms.Form

    Friend lblabout As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        Text = "About Us"
        With FileVersionInfo.GetVersionInfo(GetType(frmAboutUs1).Assembly.Location)
            lblabout.Text = .ProductName & vbCrLf & "Version " & .FileVersion & vbCrLf & If(isRegisteredUser, "Registered", "Not Registered")
        End With
        Controls.Add(lblabout)
        Size = New Size(320, 160)
    End Sub
End Class
