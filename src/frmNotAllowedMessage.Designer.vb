<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotAllowedMessage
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNotAllowedMessage))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.addtool1 = New System.Windows.Forms.ToolStripButton()
        Me.savetool1 = New System.Windows.Forms.ToolStripButton()
        Me.edittool1 = New System.Windows.Forms.ToolStripButton()
        Me.deletetool1 = New System.Windows.Forms.ToolStripButton()
        Me.canceltool1 = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtmessage = New System.Windows.Forms.TextBox()
        Me.txtautono = New System.Windows.Forms.TextBox()
        Me.lsvnotallowed = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdclose = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addtool1, Me.savetool1, Me.edittool1, Me.deletetool1, Me.canceltool1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1028, 25)
        Me.ToolStrip1.TabIndex = 18
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'addtool1
        '
        Me.addtool1.Image = My.Resources.Resources.Document_Add
        Me.addtool1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.addtool1.Name = "addtool1"
        Me.addtool1.Size = New System.Drawing.Size(51, 22)
        Me.addtool1.Text = "New"
        '
        'savetool1
        '
        Me.savetool1.Image = My.Resources.Resources.Document_Save
        Me.savetool1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.savetool1.Name = "savetool1"
        Me.savetool1.Size = New System.Drawing.Size(51, 22)
        Me.savetool1.Text = "Save"
        '
        'edittool1
        '
        Me.edittool1.Image = My.Resources.Resources.Document_Edit
        Me.edittool1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.edittool1.Name = "edittool1"
        Me.edittool1.Size = New System.Drawing.Size(47, 22)
        Me.edittool1.Text = "Edit"
        '
        'deletetool1
        '
        Me.deletetool1.Image = My.Resources.Resources.Document_Delete
        Me.deletetool1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.deletetool1.Name = "deletetool1"
        Me.deletetool1.Size = New System.Drawing.Size(60, 22)
        Me.deletetool1.Text = "Delete"
        '
        'canceltool1
        '
        Me.canceltool1.Image = My.Resources.Resources.Document_Cancel
        Me.canceltool1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.canceltool1.Name = "canceltool1"
        Me.canceltool1.Size = New System.Drawing.Size(63, 22)
        Me.canceltool1.Text = "Cancel"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 58)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 14)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Message :"
        '
        'txtmessage
        '
        Me.txtmessage.Location = New System.Drawing.Point(108, 55)
        Me.txtmessage.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.txtmessage.MaxLength = 12
        Me.txtmessage.Name = "txtmessage"
        Me.txtmessage.Size = New System.Drawing.Size(150, 22)
        Me.txtmessage.TabIndex = 1
        '
        'txtautono
        '
        Me.txtautono.Location = New System.Drawing.Point(108, 29)
        Me.txtautono.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.txtautono.Name = "txtautono"
        Me.txtautono.Size = New System.Drawing.Size(150, 22)
        Me.txtautono.TabIndex = 0
        '
        'lsvnotallowed
        '
        Me.lsvnotallowed.FullRowSelect = True
        Me.lsvnotallowed.LabelWrap = False
        Me.lsvnotallowed.Location = New System.Drawing.Point(14, 82)
        Me.lsvnotallowed.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.lsvnotallowed.Name = "lsvnotallowed"
        Me.lsvnotallowed.Size = New System.Drawing.Size(616, 491)
        Me.lsvnotallowed.SmallImageList = Me.ImageList1
        Me.lsvnotallowed.TabIndex = 2
        Me.lsvnotallowed.UseCompatibleStateImageBehavior = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "arrow-down.gif")
        Me.ImageList1.Images.SetKeyName(1, "arrow-up.gif")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 32)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 14)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Record No :"
        '
        'cmdclose
        '
        Me.cmdclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdclose.Location = New System.Drawing.Point(288, 576)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(75, 23)
        Me.cmdclose.TabIndex = 27
        Me.cmdclose.Text = "Close"
        '
        'frmNotAllowedMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(1028, 746)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtmessage)
        Me.Controls.Add(Me.txtautono)
        Me.Controls.Add(Me.lsvnotallowed)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNotAllowedMessage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Not Allowed Users"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents addtool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents savetool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents edittool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents deletetool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents canceltool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtmessage As System.Windows.Forms.TextBox
    Friend WithEvents txtautono As System.Windows.Forms.TextBox
    Friend WithEvents lsvnotallowed As System.Windows.Forms.ListView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdclose As System.Windows.Forms.Button
End Class
