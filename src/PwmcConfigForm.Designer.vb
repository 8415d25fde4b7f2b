<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PwmcConfigForm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PwmcConfigForm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.COMPortSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OperateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutGALLENEXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.frequency = New System.Windows.Forms.NumericUpDown
        Me.AI = New System.Windows.Forms.RadioButton
        Me.SI = New System.Windows.Forms.RadioButton
        Me.rangesel = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Startduty = New System.Windows.Forms.NumericUpDown
        Me.Status = New System.Windows.Forms.TextBox
        Me.Statlabel = New System.Windows.Forms.Label
        Me.outtype = New System.Windows.Forms.GroupBox
        Me.OUTNORM = New System.Windows.Forms.RadioButton
        Me.OUTREV = New System.Windows.Forms.RadioButton
        Me.dutyres = New System.Windows.Forms.GroupBox
        Me.DC02per = New System.Windows.Forms.RadioButton
        Me.DC1per = New System.Windows.Forms.RadioButton
        Me.DC05per = New System.Windows.Forms.RadioButton
        Me.exinputen = New System.Windows.Forms.GroupBox
        Me.EXIACT = New System.Windows.Forms.RadioButton
        Me.EXIINACT = New System.Windows.Forms.RadioButton
        Me.hwinfo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuStrip1.SuspendLayout()
        CType(Me.frequency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.rangesel.SuspendLayout()
        CType(Me.Startduty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.outtype.SuspendLayout()
        Me.dutyres.SuspendLayout()
        Me.exinputen.SuspendLayout()
        Me.SuspendLayout()
        'MenuStrip1
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgramToolStripMenuItem, Me.OperateToolStripMenuItem1, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(553, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        'ProgramToolStripMenuItem
        Me.ProgramToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripMenuItem, Me.COMPortSelectToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ProgramToolStripMenuItem.Name = "ProgramToolStripMenuItem"
        Me.ProgramToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ProgramToolStripMenuItem.Text = "Program"
        'ConnectToolStripMenuItem
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        Me.ConnectToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ConnectToolStripMenuItem.Text = "Connect/Reconnect"
        'COMPortSelectToolStripMenuItem
        Me.COMPortSelectToolStripMenuItem.Name = "COMPortSelectToolStripMenuItem"
        Me.COMPortSelectToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.COMPortSelectToolStripMenuItem.Text = "COM Port Select"
        'ExitToolStripMenuItem
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        'OperateToolStripMenuItem1
        Me.OperateToolStripMenuItem1.Enabled = False
        Me.OperateToolStripMenuItem1.Name = "OperateToolStripMenuItem1"
        Me.OperateToolStripMenuItem1.Size = New System.Drawing.Size(61, 20)
        Me.OperateToolStripMenuItem1.Text = "Operate"
        'AboutToolStripMenuItem
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.AboutGALLENEXToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.ShowShortcutKeys = False
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.AboutToolStripMenuItem.Text = "Help"
        'ContentsToolStripMenuItem
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShowShortcutKeys = False
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ContentsToolStripMenuItem.Text = "View Help"
        'AboutGALLENEXToolStripMenuItem
        Me.AboutGALLENEXToolStripMenuItem.Name = "AboutGALLENEXToolStripMenuItem"
        Me.AboutGALLENEXToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AboutGALLENEXToolStripMenuItem.Text = "About GALLENEX"
        'SerialPort1
        Me.SerialPort1.ReadTimeout = 1000
        Me.SerialPort1.WriteTimeout = 1000
        'frequency
        Me.frequency.Location = New System.Drawing.Point(381, 66)
        Me.frequency.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.frequency.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.frequency.Name = "frequency"
        Me.frequency.Size = New System.Drawing.Size(106, 20)
        Me.frequency.TabIndex = 3
        Me.frequency.Value = New Decimal(New Integer() {2, 0, 0, 0})
        'AI
        Me.AI.AutoCheck = False
        Me.AI.AutoSize = True
        Me.AI.Checked = True
        Me.AI.Location = New System.Drawing.Point(21, 19)
        Me.AI.Name = "AI"
        Me.AI.Size = New System.Drawing.Size(85, 17)
        Me.AI.TabIndex = 5
        Me.AI.TabStop = True
        Me.AI.Text = "Analog Input"
        Me.AI.UseVisualStyleBackColor = True
        'SI
        Me.SI.AutoCheck = False
        Me.SI.AutoSize = True
        Me.SI.Location = New System.Drawing.Point(21, 42)
        Me.SI.Name = "SI"
        Me.SI.Size = New System.Drawing.Size(73, 17)
        Me.SI.TabIndex = 6
        Me.SI.Text = "Serial Port"
        Me.SI.UseVisualStyleBackColor = True
        'rangesel
        Me.rangesel.Controls.Add(Me.Label3)
        Me.rangesel.Controls.Add(Me.Startduty)
        Me.rangesel.Controls.Add(Me.AI)
        Me.rangesel.Controls.Add(Me.SI)
        Me.rangesel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rangesel.Location = New System.Drawing.Point(212, 50)
        Me.rangesel.Name = "rangesel"
        Me.rangesel.Size = New System.Drawing.Size(142, 102)
        Me.rangesel.TabIndex = 7
        Me.rangesel.TabStop = False
        Me.rangesel.Text = "Command Source"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(38, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Initial Duty"
        'Startduty
        Me.Startduty.DecimalPlaces = 1
        Me.Startduty.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Startduty.Location = New System.Drawing.Point(39, 74)
        Me.Startduty.Name = "Startduty"
        Me.Startduty.ReadOnly = True
        Me.Startduty.Size = New System.Drawing.Size(87, 20)
        Me.Startduty.TabIndex = 7
        'Status
        Me.Status.BackColor = System.Drawing.SystemColors.Control
        Me.Status.Location = New System.Drawing.Point(36, 149)
        Me.Status.Multiline = True
        Me.Status.Name = "Status"
        Me.Status.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Status.Size = New System.Drawing.Size(155, 73)
        Me.Status.TabIndex = 8
        'Statlabel
        Me.Statlabel.AutoSize = True
        Me.Statlabel.Location = New System.Drawing.Point(35, 131)
        Me.Statlabel.Name = "Statlabel"
        Me.Statlabel.Size = New System.Drawing.Size(37, 13)
        Me.Statlabel.TabIndex = 9
        Me.Statlabel.Text = "Status"
        'outtype
        Me.outtype.Controls.Add(Me.OUTNORM)
        Me.outtype.Controls.Add(Me.OUTREV)
        Me.outtype.ForeColor = System.Drawing.SystemColors.ControlText
        Me.outtype.Location = New System.Drawing.Point(380, 92)
        Me.outtype.Name = "outtype"
        Me.outtype.Size = New System.Drawing.Size(143, 70)
        Me.outtype.TabIndex = 12
        Me.outtype.TabStop = False
        Me.outtype.Text = "Output"
        'OUTNORM
        Me.OUTNORM.AutoCheck = False
        Me.OUTNORM.AutoSize = True
        Me.OUTNORM.Checked = True
        Me.OUTNORM.Location = New System.Drawing.Point(21, 19)
        Me.OUTNORM.Name = "OUTNORM"
        Me.OUTNORM.Size = New System.Drawing.Size(58, 17)
        Me.OUTNORM.TabIndex = 5
        Me.OUTNORM.TabStop = True
        Me.OUTNORM.Text = "Normal"
        Me.OUTNORM.UseVisualStyleBackColor = True
        'OUTREV
        Me.OUTREV.AutoCheck = False
        Me.OUTREV.AutoSize = True
        Me.OUTREV.Location = New System.Drawing.Point(21, 42)
        Me.OUTREV.Name = "OUTREV"
        Me.OUTREV.Size = New System.Drawing.Size(98, 17)
        Me.OUTREV.TabIndex = 6
        Me.OUTREV.Text = "Reverse Acting"
        Me.OUTREV.UseVisualStyleBackColor = True
        'dutyres
        Me.dutyres.Controls.Add(Me.DC02per)
        Me.dutyres.Controls.Add(Me.DC1per)
        Me.dutyres.Controls.Add(Me.DC05per)
        Me.dutyres.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dutyres.Location = New System.Drawing.Point(212, 163)
        Me.dutyres.Name = "dutyres"
        Me.dutyres.Size = New System.Drawing.Size(143, 87)
        Me.dutyres.TabIndex = 13
        Me.dutyres.TabStop = False
        Me.dutyres.Text = "Duty Cycle Resolution"
        'DC02per
        Me.DC02per.AutoCheck = False
        Me.DC02per.AutoSize = True
        Me.DC02per.Location = New System.Drawing.Point(40, 64)
        Me.DC02per.Name = "DC02per"
        Me.DC02per.Size = New System.Drawing.Size(48, 17)
        Me.DC02per.TabIndex = 7
        Me.DC02per.Text = "0.2%"
        Me.DC02per.UseVisualStyleBackColor = True
        'DC1per
        Me.DC1per.AutoCheck = False
        Me.DC1per.AutoSize = True
        Me.DC1per.Checked = True
        Me.DC1per.Location = New System.Drawing.Point(40, 19)
        Me.DC1per.Name = "DC1per"
        Me.DC1per.Size = New System.Drawing.Size(39, 17)
        Me.DC1per.TabIndex = 5
        Me.DC1per.TabStop = True
        Me.DC1per.Text = "1%"
        Me.DC1per.UseVisualStyleBackColor = True
        'DC05per
        Me.DC05per.AutoCheck = False
        Me.DC05per.AutoSize = True
        Me.DC05per.Location = New System.Drawing.Point(40, 42)
        Me.DC05per.Name = "DC05per"
        Me.DC05per.Size = New System.Drawing.Size(51, 17)
        Me.DC05per.TabIndex = 6
        Me.DC05per.Text = "0.5 %"
        Me.DC05per.UseVisualStyleBackColor = True
        'exinputen
        Me.exinputen.Controls.Add(Me.EXIACT)
        Me.exinputen.Controls.Add(Me.EXIINACT)
        Me.exinputen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.exinputen.Location = New System.Drawing.Point(380, 180)
        Me.exinputen.Name = "exinputen"
        Me.exinputen.Size = New System.Drawing.Size(142, 70)
        Me.exinputen.TabIndex = 8
        Me.exinputen.TabStop = False
        Me.exinputen.Text = "External Enable Input"
        'EXIACT
        Me.EXIACT.AutoCheck = False
        Me.EXIACT.AutoSize = True
        Me.EXIACT.Checked = True
        Me.EXIACT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EXIACT.Location = New System.Drawing.Point(21, 19)
        Me.EXIACT.Name = "EXIACT"
        Me.EXIACT.Size = New System.Drawing.Size(55, 17)
        Me.EXIACT.TabIndex = 5
        Me.EXIACT.TabStop = True
        Me.EXIACT.Text = "Active"
        Me.EXIACT.UseVisualStyleBackColor = True
        'EXIINACT
        Me.EXIINACT.AutoCheck = False
        Me.EXIINACT.AutoSize = True
        Me.EXIINACT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EXIINACT.Location = New System.Drawing.Point(21, 42)
        Me.EXIINACT.Name = "EXIINACT"
        Me.EXIINACT.Size = New System.Drawing.Size(63, 17)
        Me.EXIINACT.TabIndex = 6
        Me.EXIINACT.Text = "Inactive"
        Me.EXIINACT.UseVisualStyleBackColor = True
        'hwinfo
        Me.hwinfo.BackColor = System.Drawing.SystemColors.Control
        Me.hwinfo.Location = New System.Drawing.Point(38, 69)
        Me.hwinfo.Multiline = True
        Me.hwinfo.Name = "hwinfo"
        Me.hwinfo.Size = New System.Drawing.Size(153, 52)
        Me.hwinfo.TabIndex = 14
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Device Information"
        'Button1
        Me.Button1.Location = New System.Drawing.Point(242, 274)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 35)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "Set Parameters"
        Me.Button1.UseVisualStyleBackColor = True
        'Button2
        Me.Button2.Location = New System.Drawing.Point(401, 274)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(86, 35)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Read Parameters"
        Me.Button2.UseVisualStyleBackColor = True
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(378, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Frequency"
        'ListBox1
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(38, 238)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(153, 30)
        Me.ListBox1.TabIndex = 19
        Me.ListBox1.Visible = False
        'ImageList1
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "check.gif")
        Me.ImageList1.Images.SetKeyName(1, "blank.gif")
        'PwmcConfigForm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(553, 328)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.frequency)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.hwinfo)
        Me.Controls.Add(Me.exinputen)
        Me.Controls.Add(Me.dutyres)
        Me.Controls.Add(Me.outtype)
        Me.Controls.Add(Me.Statlabel)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.rangesel)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "PwmcConfigForm"
        Me.Text = "PWMC400L User Control Interface"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.frequency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.rangesel.ResumeLayout(False)
        Me.rangesel.PerformLayout()
        CType(Me.Startduty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.outtype.ResumeLayout(False)
        Me.outtype.PerformLayout()
        Me.dutyres.ResumeLayout(False)
        Me.dutyres.PerformLayout()
        Me.exinputen.ResumeLayout(False)
        Me.exinputen.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents COMPortSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutGALLENEXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents frequency As System.Windows.Forms.NumericUpDown
    Friend WithEvents AI As System.Windows.Forms.RadioButton
    Friend WithEvents SI As System.Windows.Forms.RadioButton
    Friend WithEvents rangesel As System.Windows.Forms.GroupBox
    Friend WithEvents Status As System.Windows.Forms.TextBox
    Friend WithEvents Statlabel As System.Windows.Forms.Label
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents outtype As System.Windows.Forms.GroupBox
    Friend WithEvents OUTNORM As System.Windows.Forms.RadioButton
    Friend WithEvents OUTREV As System.Windows.Forms.RadioButton
    Friend WithEvents dutyres As System.Windows.Forms.GroupBox
    Friend WithEvents DC02per As System.Windows.Forms.RadioButton
    Friend WithEvents DC1per As System.Windows.Forms.RadioButton
    Friend WithEvents DC05per As System.Windows.Forms.RadioButton
    Friend WithEvents exinputen As System.Windows.Forms.GroupBox
    Friend WithEvents EXIACT As System.Windows.Forms.RadioButton
    Friend WithEvents EXIINACT As System.Windows.Forms.RadioButton
    Friend WithEvents hwinfo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents OperateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Startduty As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class
