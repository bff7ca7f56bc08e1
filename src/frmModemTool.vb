''' <summary>
''' Base of the modem tool forms: a running channel to choose, an optional input, a
''' button and the answer. Act runs on the chosen channel; none chosen is refused.
''' </summary>
Public MustInherit Class frmModemTool
    Inherits System.Windows.Forms.Form
    Friend cmbchannel As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Left = 110, .Top = 10, .Width = 300}
    Friend txtinput As New TextBox With {.Left = 110, .Top = 40, .Width = 300}
    Friend WithEvents cmdrun As New Button With {.Left = 420, .Top = 38, .Width = 100}
    Friend txtanswer As New TextBox With {.Left = 10, .Top = 75, .Width = 510, .Height = 200, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}

    Public Sub New(ByVal caption As String, ByVal inputName As String, ByVal input As String, ByVal button As String)
        Text = caption
        cmdrun.Text = button
        txtinput.Text = input
        ' An empty inputName hides the box, and its label is then blank, so the tool sends Act
        ' only the preset input.
        txtinput.Visible = inputName <> ""
        Controls.AddRange({New Label With {.Text = "Channel", .Left = 10, .Top = 13}, New Label With {.Text = inputName, .Left = 10, .Top = 43}, cmbchannel, txtinput, cmdrun, txtanswer})
        ' Lists only channels 1 to 10 whose thread is alive. The list is taken when the form
        ' opens, so a channel that stops later still appears.
        For i As Integer = 1 To 10
            ' The item text "i - PortName" lets the click recover i: Val("3 - COM5") stops at the
            ' dash and gives 3.
            If thrSMSCall(i) IsNot Nothing AndAlso thrSMSCall(i).IsAlive Then cmbchannel.Items.Add(i & " - " & objSMSCallClass(i).PortName)
        Next
        Size = New Size(550, 330)
    End Sub

    Protected MustOverride Function Act(ByVal channel As SMSClass, ByVal input As String) As String

    Private Sub cmdrun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdrun.Click
        If cmbchannel.SelectedIndex < 0 Then
            MsgBox("Please choose a running channel.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        Try
            Cursor = Cursors.WaitCursor
            ' Act runs on the form's thread, so the form waits for the modem's answer. Any
            ' exception is shown instead of the answer.
            txtanswer.Text = Act(objSMSCallClass(Val(cmbchannel.Text)), Trim(txtinput.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error")
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
