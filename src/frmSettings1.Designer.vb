<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtdelay = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.savetool1 = New System.Windows.Forms.ToolStripButton()
        Me.cmbfpriority = New System.Windows.Forms.ComboBox()
        Me.cmbapriority = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdclose = New System.Windows.Forms.Button()
        Me.cmdsave = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtsdelay = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkstatus = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtmesref = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbvalidity = New System.Windows.Forms.ComboBox()
        Me.txtsmscounter = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkauto = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chksavesent = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkimeicount = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbDisplyMsg = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtATimeout = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtWebTimeout = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ChkPostPaidCounter = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkQueueMessage = New System.Windows.Forms.CheckBox()
        Me.Grp = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkPreCntrycode = New System.Windows.Forms.CheckBox()
        Me.txtCountryCode = New System.Windows.Forms.TextBox()
        Me.txtPhoneLen = New System.Windows.Forms.TextBox()
        Me.lblPhnoLen = New System.Windows.Forms.Label()
        Me.lblCntrycode = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Grp.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtdelay
        '
        Me.txtdelay.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdelay.Location = New System.Drawing.Point(192, 44)
        Me.txtdelay.Name = "txtdelay"
        Me.txtdelay.Size = New System.Drawing.Size(61, 22)
        Me.txtdelay.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(73, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 14)
        Me.Label5.TabIndex = 292
        Me.Label5.Text = "Read SMS Delay:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.savetool1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1028, 25)
        Me.ToolStrip1.TabIndex = 293
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'savetool1
        '
        Me.savetool1.Image = My.Resources.Resources.Document_Save
        Me.savetool1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.savetool1.Name = "savetool1"
        Me.savetool1.Size = New System.Drawing.Size(51, 22)
        Me.savetool1.Text = "Save"
        '
        'cmbfpriority
        '
        Me.cmbfpriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfpriority.FormattingEnabled = True
        Me.cmbfpriority.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbfpriority.Location = New System.Drawing.Point(192, 104)
        Me.cmbfpriority.Name = "cmbfpriority"
        Me.cmbfpriority.Size = New System.Drawing.Size(49, 21)
        Me.cmbfpriority.TabIndex = 2
        '
        'cmbapriority
        '
        Me.cmbapriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbapriority.FormattingEnabled = True
        Me.cmbapriority.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbapriority.Location = New System.Drawing.Point(192, 133)
        Me.cmbapriority.Name = "cmbapriority"
        Me.cmbapriority.Size = New System.Drawing.Size(49, 21)
        Me.cmbapriority.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(61, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 14)
        Me.Label1.TabIndex = 296
        Me.Label1.Text = "Forwarder Priority:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(63, 135)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 14)
        Me.Label2.TabIndex = 297
        Me.Label2.Text = "AutoReply Priority:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(259, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 14)
        Me.Label3.TabIndex = 298
        Me.Label3.Text = "MiliSecond"
        '
        'cmdclose
        '
        Me.cmdclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdclose.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.Location = New System.Drawing.Point(344, 515)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(75, 23)
        Me.cmdclose.TabIndex = 13
        Me.cmdclose.Text = "Close"
        '
        'cmdsave
        '
        Me.cmdsave.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdsave.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.Location = New System.Drawing.Point(165, 515)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(75, 23)
        Me.cmdsave.TabIndex = 12
        Me.cmdsave.Text = "Save"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(259, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 14)
        Me.Label4.TabIndex = 301
        Me.Label4.Text = "MiliSecond"
        '
        'txtsdelay
        '
        Me.txtsdelay.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsdelay.Location = New System.Drawing.Point(192, 74)
        Me.txtsdelay.Name = "txtsdelay"
        Me.txtsdelay.Size = New System.Drawing.Size(61, 22)
        Me.txtsdelay.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(73, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 14)
        Me.Label6.TabIndex = 300
        Me.Label6.Text = "Send SMS Delay:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkstatus)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtmesref)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cmbvalidity)
        Me.GroupBox1.Location = New System.Drawing.Point(115, 396)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(292, 106)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "PDU Mode Settings"
        '
        'chkstatus
        '
        Me.chkstatus.AutoSize = True
        Me.chkstatus.Location = New System.Drawing.Point(151, 83)
        Me.chkstatus.Name = "chkstatus"
        Me.chkstatus.Size = New System.Drawing.Size(15, 14)
        Me.chkstatus.TabIndex = 11
        Me.chkstatus.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(46, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 14)
        Me.Label9.TabIndex = 303
        Me.Label9.Text = "Status Report:"
        '
        'txtmesref
        '
        Me.txtmesref.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmesref.Location = New System.Drawing.Point(151, 49)
        Me.txtmesref.Name = "txtmesref"
        Me.txtmesref.Size = New System.Drawing.Size(61, 22)
        Me.txtmesref.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(10, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(135, 14)
        Me.Label8.TabIndex = 302
        Me.Label8.Text = "Message Reference:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(44, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 14)
        Me.Label7.TabIndex = 299
        Me.Label7.Text = "Validity Period:"
        '
        'cmbvalidity
        '
        Me.cmbvalidity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbvalidity.FormattingEnabled = True
        Me.cmbvalidity.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbvalidity.Location = New System.Drawing.Point(151, 19)
        Me.cmbvalidity.Name = "cmbvalidity"
        Me.cmbvalidity.Size = New System.Drawing.Size(129, 21)
        Me.cmbvalidity.TabIndex = 9
        '
        'txtsmscounter
        '
        Me.txtsmscounter.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsmscounter.Location = New System.Drawing.Point(192, 251)
        Me.txtsmscounter.Name = "txtsmscounter"
        Me.txtsmscounter.Size = New System.Drawing.Size(84, 22)
        Me.txtsmscounter.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(59, 254)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(127, 14)
        Me.Label10.TabIndex = 304
        Me.Label10.Text = "Daily SMS Counter:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(282, 251)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 14)
        Me.Label11.TabIndex = 305
        Me.Label11.Text = "(0 means No Limit)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(215, 311)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(142, 14)
        Me.Label12.TabIndex = 312
        Me.Label12.Text = "Auto Start Everything"
        Me.Label12.Visible = False
        '
        'chkauto
        '
        Me.chkauto.AutoSize = True
        Me.chkauto.Location = New System.Drawing.Point(194, 311)
        Me.chkauto.Name = "chkauto"
        Me.chkauto.Size = New System.Drawing.Size(15, 14)
        Me.chkauto.TabIndex = 5
        Me.chkauto.UseVisualStyleBackColor = True
        Me.chkauto.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(215, 333)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(138, 14)
        Me.Label13.TabIndex = 314
        Me.Label13.Text = "Save Sent Messages"
        '
        'chksavesent
        '
        Me.chksavesent.AutoSize = True
        Me.chksavesent.Location = New System.Drawing.Point(194, 333)
        Me.chksavesent.Name = "chksavesent"
        Me.chksavesent.Size = New System.Drawing.Size(15, 14)
        Me.chksavesent.TabIndex = 6
        Me.chksavesent.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(215, 355)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(134, 14)
        Me.Label14.TabIndex = 316
        Me.Label14.Text = "Maintain IMEI Count"
        '
        'chkimeicount
        '
        Me.chkimeicount.AutoSize = True
        Me.chkimeicount.Location = New System.Drawing.Point(194, 355)
        Me.chkimeicount.Name = "chkimeicount"
        Me.chkimeicount.Size = New System.Drawing.Size(15, 14)
        Me.chkimeicount.TabIndex = 7
        Me.chkimeicount.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(62, 224)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 14)
        Me.Label15.TabIndex = 318
        Me.Label15.Text = "Display Messages:"
        '
        'cmbDisplyMsg
        '
        Me.cmbDisplyMsg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDisplyMsg.FormattingEnabled = True
        Me.cmbDisplyMsg.Items.AddRange(New Object() {"50", "100", "200", "300", "400", "500", "600", "700", "800", "900", "1000", "5000", "10000", "20000"})
        Me.cmbDisplyMsg.Location = New System.Drawing.Point(191, 222)
        Me.cmbDisplyMsg.Name = "cmbDisplyMsg"
        Me.cmbDisplyMsg.Size = New System.Drawing.Size(113, 21)
        Me.cmbDisplyMsg.TabIndex = 317
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(368, 165)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(125, 14)
        Me.Label16.TabIndex = 321
        Me.Label16.Text = "(0 means No Limit)"
        '
        'txtATimeout
        '
        Me.txtATimeout.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtATimeout.Location = New System.Drawing.Point(192, 162)
        Me.txtATimeout.Name = "txtATimeout"
        Me.txtATimeout.Size = New System.Drawing.Size(109, 22)
        Me.txtATimeout.TabIndex = 319
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(53, 163)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(133, 14)
        Me.Label17.TabIndex = 320
        Me.Label17.Text = "Auto Reply Timeout:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(306, 165)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 14)
        Me.Label18.TabIndex = 322
        Me.Label18.Text = "Minutes"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(306, 195)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 14)
        Me.Label19.TabIndex = 326
        Me.Label19.Text = "MiliSecond"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(384, 195)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(125, 14)
        Me.Label20.TabIndex = 325
        Me.Label20.Text = "(0 means No Limit)"
        '
        'txtWebTimeout
        '
        Me.txtWebTimeout.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWebTimeout.Location = New System.Drawing.Point(191, 192)
        Me.txtWebTimeout.Name = "txtWebTimeout"
        Me.txtWebTimeout.Size = New System.Drawing.Size(109, 22)
        Me.txtWebTimeout.TabIndex = 323
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(53, 195)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(133, 14)
        Me.Label21.TabIndex = 324
        Me.Label21.Text = "Web Reply Timeout:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(215, 281)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(66, 14)
        Me.Label22.TabIndex = 328
        Me.Label22.Text = "Post Paid"
        '
        'ChkPostPaidCounter
        '
        Me.ChkPostPaidCounter.AutoSize = True
        Me.ChkPostPaidCounter.Location = New System.Drawing.Point(194, 281)
        Me.ChkPostPaidCounter.Name = "ChkPostPaidCounter"
        Me.ChkPostPaidCounter.Size = New System.Drawing.Size(15, 14)
        Me.ChkPostPaidCounter.TabIndex = 327
        Me.ChkPostPaidCounter.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(215, 376)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(147, 14)
        Me.Label23.TabIndex = 330
        Me.Label23.Text = "Queue Http Messages"
        '
        'chkQueueMessage
        '
        Me.chkQueueMessage.AutoSize = True
        Me.chkQueueMessage.Location = New System.Drawing.Point(194, 376)
        Me.chkQueueMessage.Name = "chkQueueMessage"
        Me.chkQueueMessage.Size = New System.Drawing.Size(15, 14)
        Me.chkQueueMessage.TabIndex = 329
        Me.chkQueueMessage.UseVisualStyleBackColor = True
        '
        'Grp
        '
        Me.Grp.Controls.Add(Me.Label26)
        Me.Grp.Controls.Add(Me.Label25)
        Me.Grp.Controls.Add(Me.Label24)
        Me.Grp.Controls.Add(Me.chkPreCntrycode)
        Me.Grp.Controls.Add(Me.txtCountryCode)
        Me.Grp.Controls.Add(Me.txtPhoneLen)
        Me.Grp.Controls.Add(Me.lblPhnoLen)
        Me.Grp.Controls.Add(Me.lblCntrycode)
        Me.Grp.Location = New System.Drawing.Point(534, 44)
        Me.Grp.Name = "Grp"
        Me.Grp.Size = New System.Drawing.Size(432, 131)
        Me.Grp.TabIndex = 304
        Me.Grp.TabStop = False
        Me.Grp.Text = "Prepend Country Code"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(61, 29)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(102, 14)
        Me.Label24.TabIndex = 332
        Me.Label24.Text = "Prepend Code:"
        '
        'chkPreCntrycode
        '
        Me.chkPreCntrycode.AutoSize = True
        Me.chkPreCntrycode.Location = New System.Drawing.Point(169, 30)
        Me.chkPreCntrycode.Name = "chkPreCntrycode"
        Me.chkPreCntrycode.Size = New System.Drawing.Size(15, 14)
        Me.chkPreCntrycode.TabIndex = 331
        Me.chkPreCntrycode.UseVisualStyleBackColor = True
        '
        'txtCountryCode
        '
        Me.txtCountryCode.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCountryCode.Location = New System.Drawing.Point(169, 50)
        Me.txtCountryCode.Name = "txtCountryCode"
        Me.txtCountryCode.Size = New System.Drawing.Size(115, 22)
        Me.txtCountryCode.TabIndex = 304
        '
        'txtPhoneLen
        '
        Me.txtPhoneLen.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhoneLen.Location = New System.Drawing.Point(169, 77)
        Me.txtPhoneLen.Name = "txtPhoneLen"
        Me.txtPhoneLen.Size = New System.Drawing.Size(115, 22)
        Me.txtPhoneLen.TabIndex = 10
        '
        'lblPhnoLen
        '
        Me.lblPhnoLen.AutoSize = True
        Me.lblPhnoLen.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhnoLen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhnoLen.Location = New System.Drawing.Point(10, 80)
        Me.lblPhnoLen.Name = "lblPhnoLen"
        Me.lblPhnoLen.Size = New System.Drawing.Size(153, 14)
        Me.lblPhnoLen.TabIndex = 302
        Me.lblPhnoLen.Text = "Phone Number Length:"
        '
        'lblCntrycode
        '
        Me.lblCntrycode.AutoSize = True
        Me.lblCntrycode.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCntrycode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCntrycode.Location = New System.Drawing.Point(64, 53)
        Me.lblCntrycode.Name = "lblCntrycode"
        Me.lblCntrycode.Size = New System.Drawing.Size(99, 14)
        Me.lblCntrycode.TabIndex = 299
        Me.lblCntrycode.Text = "Country Code:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(290, 53)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(125, 14)
        Me.Label25.TabIndex = 333
        Me.Label25.Text = "e.g. (+91 for india)"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(290, 80)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(116, 14)
        Me.Label26.TabIndex = 334
        Me.Label26.Text = "e.g. (10 for india)"
        '
        'frmSettings1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(1028, 746)
        Me.ControlBox = False
        Me.Controls.Add(Me.Grp)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.chkQueueMessage)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.ChkPostPaidCounter)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtWebTimeout)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtATimeout)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cmbDisplyMsg)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.chkimeicount)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.chksavesent)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.chkauto)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtsmscounter)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtsdelay)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbapriority)
        Me.Controls.Add(Me.cmbfpriority)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtdelay)
        Me.Controls.Add(Me.Label5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Settings"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Grp.ResumeLayout(False)
        Me.Grp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtdelay As System.Windows.Forms.TextBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents savetool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbfpriority As System.Windows.Forms.ComboBox
    Friend WithEvents cmbapriority As System.Windows.Forms.ComboBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents txtsdelay As System.Windows.Forms.TextBox
    Private WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbvalidity As System.Windows.Forms.ComboBox
    Friend WithEvents chkstatus As System.Windows.Forms.CheckBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents txtmesref As System.Windows.Forms.TextBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents txtsmscounter As System.Windows.Forms.TextBox
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkauto As System.Windows.Forms.CheckBox
    Private WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chksavesent As System.Windows.Forms.CheckBox
    Private WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkimeicount As System.Windows.Forms.CheckBox
    Private WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbDisplyMsg As System.Windows.Forms.ComboBox
    Private WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents txtATimeout As System.Windows.Forms.TextBox
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents txtWebTimeout As System.Windows.Forms.TextBox
    Private WithEvents Label21 As System.Windows.Forms.Label
    Private WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ChkPostPaidCounter As System.Windows.Forms.CheckBox
    Private WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkQueueMessage As System.Windows.Forms.CheckBox
    Friend WithEvents Grp As System.Windows.Forms.GroupBox
    Private WithEvents txtPhoneLen As System.Windows.Forms.TextBox
    Private WithEvents lblPhnoLen As System.Windows.Forms.Label
    Private WithEvents lblCntrycode As System.Windows.Forms.Label
    Private WithEvents txtCountryCode As System.Windows.Forms.TextBox
    Private WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents chkPreCntrycode As System.Windows.Forms.CheckBox
    Private WithEvents Label26 As System.Windows.Forms.Label
    Private WithEvents Label25 As System.Windows.Forms.Label
End Class
