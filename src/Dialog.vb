Imports System.IO
Imports System.Net
Imports Microsoft.Win32

''' <summary>
''' Sends a key to the licence server; only the answer "VALID" stores it and registers
''' the program.
''' </summary>
Public Class Dialog
    Inherits System.Windows.Forms.Form

    Friend txtkey As New TextBox
    ''' <summary>
    ''' WithEvents lets OK_Button_Click attach to this button through its Handles clause.
    ''' </summary>
    Friend WithEvents OK_Button As New Button With {.Text = "Register"}
    ''' <summary>
    ''' Its DialogResult of Cancel closes the form on a click without any handler here.
    ''' </summary>
    Friend Cancel_Button As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Register"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(New Label With {.Text = "Key", .Left = 10, .Top = 15, .AutoSize = True})
        txtkey.SetBounds(60, 12, 300, 22)
        OK_Button.SetBounds(200, 45, 75, 25)
        Cancel_Button.SetBounds(285, 45, 75, 25)
        Controls.AddRange(New Control() {txtkey, OK_Button, Cancel_Button})
        ' These make Enter press Register and Escape press Cancel.
        AcceptButton = OK_Button
        CancelButton = Cancel_Button
        ClientSize = New Size(375, 80)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Surrounding spaces are dropped, so the stored key is exactly the one sent to the server.
        Dim key As String = Trim(txtkey.Text)
        Dim answer As String = AskLicenceServer(key)
        ' The raw answer is shown in every case, so a server or connection error message reaches
        ' the user too.
        MsgBox(answer, MsgBoxStyle.Information, "Register")
        ' Only the exact text VALID counts; any other answer leaves the registry and
        ' isRegisteredUser unchanged.
        If answer = "VALID" Then
            ' CreateSubKey opens the subkey or makes it when absent; ReadRegistration reads this
            ' value back later.
            Using k As RegistryKey = Registry.CurrentUser.CreateSubKey(RegKey)
                k.SetValue("Key", key)
            End Using
            isRegisteredUser = True
        End If
        ' The form closes whether or not the key was accepted.
        Close()
    End Sub
End Class

Public Module Registration
    Public Const RegKey As String = "Software\DalsaTra"

    ''' <summary>
    ''' The licence server's answer for a key, or the connection error.
    ''' </summary>
    Public Function AskLicenceServer(ByVal key As String) As String
        Try
            ' The key is URL-encoded so characters such as & or spaces can't split the query
            ' string.
            Dim req As WebRequest = WebRequest.Create("http://sms-gateway.example:8080/register?key=" & Web.HttpUtility.UrlEncode(key))
            req.Timeout = webTimeout
            Using resp As WebResponse = req.GetResponse()
                Return New StreamReader(resp.GetResponseStream()).ReadToEnd()
            End Using
        Catch ex As WebException When ex.Response IsNot Nothing
            ' A server that answers with an error status still has its body returned, taken from
            ' the WebException's response.
            Using ex.Response
                Return New StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
            End Using
        Catch ex As Exception
            ' Any other failure returns the exception text, which never equals VALID, so callers
            ' treat it as not registered.
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' A stored key counts only while the licence server still accepts it.
    ''' </summary>
    Public Function ReadRegistration() As Boolean
        Dim key As Object
        Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(RegKey)
            ' The null-conditional leaves key Nothing when the subkey doesn't exist.
            key = k?.GetValue("Key")
        End Using
        ' With no stored key, the server isn't asked at all.
        Return key IsNot Nothing AndAlso AskLicenceServer(key) = "VALID"
    End Function

    Public Sub RemoveRegistration()
        Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(RegKey, True)
            ' Passing False keeps DeleteValue quiet when the value is already gone.
            k?.DeleteValue("Key", False)
        End Using
        isRegisteredUser = False
    End Sub
End Module
