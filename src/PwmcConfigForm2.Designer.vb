<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PwmcConfigForm2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PwmcConfigForm2))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COMPortSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OperateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutGALLENEXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Freqlabel = New System.Windows.Forms.Label()
        Me.dutylabel = New System.Windows.Forms.Label()
        Me.frequency = New System.Windows.Forms.NumericUpDown()
        Me.dutycycle = New System.Windows.Forms.NumericUpDown()
        Me.Status = New System.Windows.Forms.TextBox()
        Me.Statlabel = New System.Windows.Forms.Label()
        Me.hwinfo = New System.Windows.Forms.TextBox()
        Me.Device = New System.Windows.Forms.Label()
        Me.Set_F = New System.Windows.Forms.Button()
        Me.Set_D = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.frequency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dutycycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgramToolStripMenuItem, Me.OperateToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(420, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ProgramToolStripMenuItem
        '
        Me.ProgramToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripMenuItem, Me.COMPortSelectToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ProgramToolStripMenuItem.Name = "ProgramToolStripMenuItem"
        Me.ProgramToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ProgramToolStripMenuItem.Text = "Program"
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        Me.ConnectToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ConnectToolStripMenuItem.Text = "Connect"
        '
        'COMPortSelectToolStripMenuItem
        '
        Me.COMPortSelectToolStripMenuItem.Name = "COMPortSelectToolStripMenuItem"
        Me.COMPortSelectToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.COMPortSelectToolStripMenuItem.Text = "COM Port Select"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'OperateToolStripMenuItem
        '
        Me.OperateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadToolStripMenuItem, Me.SaveToolStripMenuItem})
        Me.OperateToolStripMenuItem.Enabled = False
        Me.OperateToolStripMenuItem.Name = "OperateToolStripMenuItem"
        Me.OperateToolStripMenuItem.Size = New System.Drawing.Size(81, 20)
        Me.OperateToolStripMenuItem.Text = "Parameters "
        '
        'ReadToolStripMenuItem
        '
        Me.ReadToolStripMenuItem.Enabled = False
        Me.ReadToolStripMenuItem.Name = "ReadToolStripMenuItem"
        Me.ReadToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.ReadToolStripMenuItem.Text = "Read"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Enabled = False
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.AboutGALLENEXToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.AboutToolStripMenuItem.Text = "Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShowShortcutKeys = False
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ContentsToolStripMenuItem.Text = "View Help"
        '
        'AboutGALLENEXToolStripMenuItem
        '
        Me.AboutGALLENEXToolStripMenuItem.Name = "AboutGALLENEXToolStripMenuItem"
        Me.AboutGALLENEXToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AboutGALLENEXToolStripMenuItem.Text = "About GALLENEX"
        '
        'SerialPort1
        '
        Me.SerialPort1.ReadTimeout = 2500
        '
        'Freqlabel
        '
        Me.Freqlabel.AutoSize = True
        Me.Freqlabel.Location = New System.Drawing.Point(223, 43)
        Me.Freqlabel.Name = "Freqlabel"
        Me.Freqlabel.Size = New System.Drawing.Size(57, 13)
        Me.Freqlabel.TabIndex = 1
        Me.Freqlabel.Text = "Frequency"
        '
        'dutylabel
        '
        Me.dutylabel.AutoSize = True
        Me.dutylabel.Location = New System.Drawing.Point(223, 136)
        Me.dutylabel.Name = "dutylabel"
        Me.dutylabel.Size = New System.Drawing.Size(58, 13)
        Me.dutylabel.TabIndex = 2
        Me.dutylabel.Text = "Duty Cycle"
        '
        'frequency
        '
        Me.frequency.Location = New System.Drawing.Point(226, 60)
        Me.frequency.Maximum = New Decimal(New Integer() {1500, 0, 0, 0})
        Me.frequency.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.frequency.Name = "frequency"
        Me.frequency.Size = New System.Drawing.Size(120, 20)
        Me.frequency.TabIndex = 3
        Me.frequency.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'dutycycle
        '
        Me.dutycycle.DecimalPlaces = 1
        Me.dutycycle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dutycycle.Location = New System.Drawing.Point(226, 153)
        Me.dutycycle.Name = "dutycycle"
        Me.dutycycle.Size = New System.Drawing.Size(120, 20)
        Me.dutycycle.TabIndex = 4
        '
        'Status
        '
        Me.Status.AcceptsReturn = True
        Me.Status.Location = New System.Drawing.Point(32, 152)
        Me.Status.Multiline = True
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Status.Size = New System.Drawing.Size(155, 81)
        Me.Status.TabIndex = 8
        '
        'Statlabel
        '
        Me.Statlabel.AutoSize = True
        Me.Statlabel.Location = New System.Drawing.Point(29, 136)
        Me.Statlabel.Name = "Statlabel"
        Me.Statlabel.Size = New System.Drawing.Size(37, 13)
        Me.Statlabel.TabIndex = 9
        Me.Statlabel.Text = "Status"
        '
        'hwinfo
        '
        Me.hwinfo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.hwinfo.Location = New System.Drawing.Point(32, 59)
        Me.hwinfo.Multiline = True
        Me.hwinfo.Name = "hwinfo"
        Me.hwinfo.Size = New System.Drawing.Size(144, 67)
        Me.hwinfo.TabIndex = 10
        '
        'Device
        '
        Me.Device.AutoSize = True
        Me.Device.Location = New System.Drawing.Point(29, 43)
        Me.Device.Name = "Device"
        Me.Device.Size = New System.Drawing.Size(96, 13)
        Me.Device.TabIndex = 11
        Me.Device.Text = "Device Information"
        '
        'Set_F
        '
        Me.Set_F.Location = New System.Drawing.Point(226, 86)
        Me.Set_F.Name = "Set_F"
        Me.Set_F.Size = New System.Drawing.Size(104, 24)
        Me.Set_F.TabIndex = 12
        Me.Set_F.Text = "Set Frequency"
        Me.Set_F.UseVisualStyleBackColor = True
        '
        'Set_D
        '
        Me.Set_D.Location = New System.Drawing.Point(226, 179)
        Me.Set_D.Name = "Set_D"
        Me.Set_D.Size = New System.Drawing.Size(104, 24)
        Me.Set_D.TabIndex = 13
        Me.Set_D.Text = "Set Duty"
        Me.Set_D.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(32, 106)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(165, 56)
        Me.ListBox1.TabIndex = 14
        Me.ListBox1.Visible = False
        '
        'PwmcConfigForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 256)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Set_D)
        Me.Controls.Add(Me.Set_F)
        Me.Controls.Add(Me.Device)
        Me.Controls.Add(Me.hwinfo)
        Me.Controls.Add(Me.Statlabel)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.dutycycle)
        Me.Controls.Add(Me.frequency)
        Me.Controls.Add(Me.dutylabel)
        Me.Controls.Add(Me.Freqlabel)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "PwmcConfigForm2"
        Me.Text = "PWMC402 User Control Interface"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.frequency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dutycycle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents COMPortSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OperateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutGALLENEXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Freqlabel As System.Windows.Forms.Label
    Friend WithEvents dutylabel As System.Windows.Forms.Label
    Friend WithEvents frequency As System.Windows.Forms.NumericUpDown
    Friend WithEvents dutycycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents ReadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Status As System.Windows.Forms.TextBox
    Friend WithEvents Statlabel As System.Windows.Forms.Label
    Friend WithEvents hwinfo As System.Windows.Forms.TextBox
    Friend WithEvents Device As System.Windows.Forms.Label
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Set_F As System.Windows.Forms.Button
    Friend WithEvents Set_D As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox

End Class
