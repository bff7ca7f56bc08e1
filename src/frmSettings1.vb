' Loads one row of settings from the settings1 table into the form's text boxes, combos and check
' boxes, and writes them back as a single replacement row. On load, FillValidity fills the
' validity list first so a stored validity text can be shown, then each column is copied, with a
' default used when the column reads empty. Saving fills blank boxes with defaults, swaps the row
' inside a transaction on the shared connection con, and then copies the values into shared
' variables read elsewhere, such as the display counts and the web timeout.
Imports DalsaTra.SMS.Encoder.SMS
Public Class frmSettings1

    Dim DataCodingScheme As ENUM_TP_DCS
    Dim ValidPeriod As ENUM_TP_VPF


    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub frmSettings1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, not only the first, so the form is maximized again each time
        ' it regains focus.
        Me.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' Each entry is the enum's numeric value, a colon, then its name, so the text later saved as
    ''' validity keeps both parts; selecting index 0 makes Maximum the starting choice.
    ''' </summary>
    Private Sub FillValidity()
        cmbvalidity.Items.Clear()
        cmbvalidity.Items.Add(ENUM_TP_VALID_PERIOD.Maximum & ":" & ENUM_TP_VALID_PERIOD.Maximum.ToString)
        cmbvalidity.Items.Add(ENUM_TP_VALID_PERIOD.OneDay & ":" & ENUM_TP_VALID_PERIOD.OneDay.ToString)
        cmbvalidity.Items.Add(ENUM_TP_VALID_PERIOD.OneHour & ":" & ENUM_TP_VALID_PERIOD.OneHour.ToString)
        cmbvalidity.Items.Add(ENUM_TP_VALID_PERIOD.OneWeek & ":" & ENUM_TP_VALID_PERIOD.OneWeek.ToString)
        cmbvalidity.Items.Add(ENUM_TP_VALID_PERIOD.SixHours & ":" & ENUM_TP_VALID_PERIOD.SixHours.ToString)
        cmbvalidity.Items.Add(ENUM_TP_VALID_PERIOD.ThreeHours & ":" & ENUM_TP_VALID_PERIOD.ThreeHours.ToString)
        cmbvalidity.Items.Add(ENUM_TP_VALID_PERIOD.TwelveHours & ":" & ENUM_TP_VALID_PERIOD.TwelveHours.ToString)
        cmbvalidity.SelectedIndex = 0
    End Sub

    Private Sub frmSettings1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FillValidity()
            ' Reads through the shared command com and reader dr on con; only the first row is
            ' used, and if the table is empty the controls keep their designer values and validity
            ' stays on Maximum.
            com = New OleDb.OleDbCommand("select * from settings1", con)
            dr = com.ExecuteReader
            If dr.Read = True Then
                ' A null column gives an empty string through ToString, so each empty column gets
                ' a default instead, such as 500 for rdelay and 0 for sdelay.
                If dr("rdelay").ToString <> "" Then
                    txtdelay.Text = dr("rdelay")
                Else
                    txtdelay.Text = 500
                End If
                If dr("sdelay").ToString <> "" Then
                    txtsdelay.Text = dr("sdelay")
                Else
                    txtsdelay.Text = 0
                End If
                If dr("fpriority").ToString <> "" Then
                    cmbfpriority.Text = dr("fpriority")
                Else
                    ' Load falls back to 50 and 100 for the two priorities, while save fills blank
                    ' priorities with 1.
                    cmbfpriority.Text = 50
                End If
                If dr("apriority").ToString <> "" Then
                    cmbapriority.Text = dr("apriority")
                Else
                    cmbapriority.Text = 100
                End If

                If dr("ATimeout").ToString <> "" Then
                    txtATimeout.Text = dr("ATimeout")
                Else
                    txtATimeout.Text = 0
                End If

                If dr("WebTimeout").ToString <> "" Then
                    txtWebTimeout.Text = dr("WebTimeout")
                Else
                    txtWebTimeout.Text = 0
                End If
                If dr("smscounter").ToString <> "" Then
                    txtsmscounter.Text = dr("smscounter")
                Else
                    txtsmscounter.Text = 0
                End If
                ' The flag columns have no Else branch, so an empty flag leaves the check box in
                ' its designer state.
                If dr("chkauto").ToString <> "" Then
                    chkauto.Checked = dr("chkauto")
                End If
                If dr("ChkPostPaid").ToString <> "" Then
                    ChkPostPaidCounter.Checked = dr("ChkPostPaid")
                End If
                If dr("chksavesent").ToString <> "" Then
                    chksavesent.Checked = dr("chksavesent")
                End If
                If dr("chkimeicount").ToString <> "" Then
                    chkimeicount.Checked = dr("chkimeicount")
                End If
                If dr("ChkQueMsg").ToString <> "" Then
                    chkQueueMessage.Checked = dr("ChkQueMsg")
                End If
                If dr("validity").ToString <> "" Then
                    ' The stored text is the full value:name string that save took from this
                    ' combo's Text.
                    cmbvalidity.Text = dr("validity")
                Else
                    cmbvalidity.SelectedIndex = 0
                End If
                If dr("mesreference").ToString <> "" Then
                    txtmesref.Text = dr("mesreference")
                Else
                    txtmesref.Text = 0
                End If

                If dr("statusreport").ToString <> "" Then
                    chkstatus.Checked = dr("statusreport")
                Else
                    chkstatus.Checked = False
                End If

                If dr("DisplayMsg").ToString <> "" Then
                    cmbDisplyMsg.Text = dr("DisplayMsg")
                Else
                    cmbDisplyMsg.Text = 100
                End If
                ' Checked starts False, so a stored False raises no CheckedChanged; the handler is
                ' called here so that the country code and length boxes follow the flag.
                If dr("PrependCode").ToString <> "" Then
                    chkPreCntrycode.Checked = dr("PrependCode")
                End If
                chkPreCntrycode_CheckedChanged(chkPreCntrycode, EventArgs.Empty)
                txtCountryCode.Text = dr("CountryCode")
                txtPhoneLen.Text = dr("PhoneLength")
            End If
        Catch ex As Exception
            ' Any read or conversion error stops the copy at that column, leaving later controls
            ' unchanged, and is shown in a message box.
            MsgBox(ex.Message, , "Error")
        Finally
            dr.Close()
        End Try
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        ' The button and the toolbar item share one save path.
        savetool1_Click(sender, e)
    End Sub

    Private Sub savetool1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savetool1.Click
        Dim tr As OleDb.OleDbTransaction = Nothing
        Try
            ' Blank boxes are filled with defaults before saving, so the stored row and the form
            ' show the same values; for example an empty read delay becomes 500 and an empty web
            ' timeout 5000.
            If Trim(txtdelay.Text) = "" Then
                txtdelay.Text = 500
            End If
            If Trim(txtsdelay.Text) = "" Then
                txtsdelay.Text = 0
            End If
            If Trim(txtsmscounter.Text) = "" Then
                txtsmscounter.Text = 0
            End If
            If cmbfpriority.Text = "" Then
                cmbfpriority.Text = 1
            End If
            If cmbapriority.Text = "" Then
                cmbapriority.Text = 1
            End If

            If Trim(txtATimeout.Text) = "" Then
                txtATimeout.Text = 0
            End If
            If Trim(txtWebTimeout.Text) = "" Then
                txtWebTimeout.Text = 5000
            End If
            ' The delete runs before the insert so the table ends with one row. Both run in one
            ' transaction, so a failed insert keeps the stored row.
            tr = con.BeginTransaction()
            com = New OleDb.OleDbCommand("delete from settings1", con, tr)
            com.ExecuteNonQuery()
            ' OleDb binds ? placeholders by position, not by the @ names, so the nineteen
            ' parameters below must stay in the table's column order.
            com1 = New OleDb.OleDbCommand("insert into settings1 values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", con, tr)
            com1.Parameters.AddWithValue("@rdelay", txtdelay.Text)
            com1.Parameters.AddWithValue("@sdelay", txtsdelay.Text)
            com1.Parameters.AddWithValue("@fpriority", cmbfpriority.Text)
            com1.Parameters.AddWithValue("@apriority", cmbapriority.Text)
            com1.Parameters.AddWithValue("@smscounter", txtsmscounter.Text)
            com1.Parameters.AddWithValue("@chkauto", chkauto.Checked)
            com1.Parameters.AddWithValue("@chksavesent", chksavesent.Checked)
            com1.Parameters.AddWithValue("@chkimeicount", chkimeicount.Checked)
            com1.Parameters.AddWithValue("@validity", cmbvalidity.Text)
            com1.Parameters.AddWithValue("@mesreference", txtmesref.Text)
            com1.Parameters.AddWithValue("@statusreport", chkstatus.Checked)
            ' An empty selection makes Convert.ToInt32 throw, which skips the insert and goes to
            ' the Catch, where the delete is rolled back.
            com1.Parameters.AddWithValue("@DisplayMsg", Convert.ToInt32(cmbDisplyMsg.Text))
            ' Val reads the leading number and gives 0 for text with none, so a timeout typed as
            ' 12abc is stored as 12.
            com1.Parameters.AddWithValue("@ATimeout", Val(txtATimeout.Text))
            com1.Parameters.AddWithValue("@WebTimeout", txtWebTimeout.Text)
            com1.Parameters.AddWithValue("@ChkPostPaid", ChkPostPaidCounter.Checked)
            com1.Parameters.AddWithValue("@ChkQueMsg", chkQueueMessage.Checked)
            com1.Parameters.AddWithValue("@PrependCode", chkPreCntrycode.Checked)
            com1.Parameters.AddWithValue("@CountryCode", txtCountryCode.Text)
            com1.Parameters.AddWithValue("@PhoneLength", txtPhoneLen.Text)
            com1.ExecuteNonQuery()
            tr.Commit()
            ' Clearing tr after commit keeps the Catch from rolling back a committed transaction
            ' when a later assignment throws.
            tr = Nothing

            ' The saved values are pushed into shared variables so the rest of the program uses
            ' them without rereading the table.
            DailyCount = Val(txtsmscounter.Text)
            ChkPostPaid = ChkPostPaidCounter.Checked
            QueueHttpMessage = chkQueueMessage.Checked
            ChkPrependCode = chkPreCntrycode.Checked
            SaveSent = chksavesent.Checked
            MaintainIMEI = chkimeicount.Checked
            CountryCodes = txtCountryCode.Text
            PhoneLen = txtPhoneLen.Text
            ' One display count feeds all five message counters.
            OutCount = CInt(cmbDisplyMsg.Text)
            InCount = CInt(cmbDisplyMsg.Text)
            SentCount = CInt(cmbDisplyMsg.Text)
            FailCount = CInt(cmbDisplyMsg.Text)
            AutoReplyCount = CInt(cmbDisplyMsg.Text)
            webTimeout = txtWebTimeout.Text
            ' A count of 0 falls back to 100: DisplayMsg 0 is stored as 0, but each counter
            ' becomes 100; likewise a web timeout of 0 becomes 3000.
            If FailCount = 0 Then
                FailCount = 100
            End If
            If InCount = 0 Then
                InCount = 100
            End If
            If SentCount = 0 Then
                SentCount = 100
            End If
            If OutCount = 0 Then
                OutCount = 100
            End If
            If AutoReplyCount = 0 Then
                AutoReplyCount = 100
            End If
            If webTimeout = 0 Then
                webTimeout = 3000
            End If
        Catch ex As Exception
            ' Rollback runs only while the transaction is still open; the counters and web timeout
            ' are reset to 100 and 5000 whether the failure came before or after the commit.
            If tr IsNot Nothing Then tr.Rollback()
            FailCount = 100
            InCount = 100
            SentCount = 100
            OutCount = 100
            AutoReplyCount = 100
            webTimeout = 5000
            MsgBox(ex.Message, , "Error")
            ' Leaving here skips the saved message below.
            Exit Sub
        End Try
        MsgBox("Record Saved.", , "Save")
    End Sub

    ''' <summary>
    ''' The country code and phone length boxes can be edited only while prepending is ticked.
    ''' </summary>
    Private Sub chkPreCntrycode_CheckedChanged(sender As Object, e As EventArgs) Handles chkPreCntrycode.CheckedChanged
        If chkPreCntrycode.Checked = True Then
            txtCountryCode.Enabled = True
            txtPhoneLen.Enabled = True
        Else
            txtCountryCode.Enabled = False
            txtPhoneLen.Enabled = False
        End If
    End Sub
End Class
