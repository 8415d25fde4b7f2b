Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PwmcControlForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PwmcControlForm))
        Me.Frequency = New System.Windows.Forms.NumericUpDown
        Me.dutycycle = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.hwinfo = New System.Windows.Forms.TextBox
        Me.Status = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.COMPortSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutGALLENEXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Set_F = New System.Windows.Forms.Button
        Me.Set_D = New System.Windows.Forms.Button
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.set_pt = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.ptime = New System.Windows.Forms.NumericUpDown
        Me.pdutycycle = New System.Windows.Forms.NumericUpDown
        Me.pfrequency = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.set_pdc = New System.Windows.Forms.Button
        Me.set_pf = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.Frequency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dutycycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ptime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdutycycle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pfrequency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frequency
        '
        Me.Frequency.Location = New System.Drawing.Point(12, 34)
        Me.Frequency.Maximum = New Decimal(New Integer() {25000, 0, 0, 0})
        Me.Frequency.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Frequency.Name = "Frequency"
        Me.Frequency.Size = New System.Drawing.Size(113, 20)
        Me.Frequency.TabIndex = 0
        Me.Frequency.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'dutycycle
        '
        Me.dutycycle.DecimalPlaces = 1
        Me.dutycycle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dutycycle.Location = New System.Drawing.Point(12, 114)
        Me.dutycycle.Name = "dutycycle"
        Me.dutycycle.Size = New System.Drawing.Size(112, 20)
        Me.dutycycle.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Frequency"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Duty Cycle"
        '
        'hwinfo
        '
        Me.hwinfo.Location = New System.Drawing.Point(29, 64)
        Me.hwinfo.Multiline = True
        Me.hwinfo.Name = "hwinfo"
        Me.hwinfo.ReadOnly = True
        Me.hwinfo.Size = New System.Drawing.Size(155, 50)
        Me.hwinfo.TabIndex = 4
        '
        'Status
        '
        Me.Status.Location = New System.Drawing.Point(29, 143)
        Me.Status.Multiline = True
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Status.Size = New System.Drawing.Size(154, 140)
        Me.Status.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Device Information"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Status"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgramToolStripMenuItem, Me.ParametersToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(620, 24)
        Me.MenuStrip1.TabIndex = 8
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
        'ParametersToolStripMenuItem
        '
        Me.ParametersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadToolStripMenuItem, Me.SaveToolStripMenuItem})
        Me.ParametersToolStripMenuItem.Enabled = False
        Me.ParametersToolStripMenuItem.Name = "ParametersToolStripMenuItem"
        Me.ParametersToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.ParametersToolStripMenuItem.Text = "Parameters"
        '
        'ReadToolStripMenuItem
        '
        Me.ReadToolStripMenuItem.Name = "ReadToolStripMenuItem"
        Me.ReadToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.ReadToolStripMenuItem.Text = "Read"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.AboutGALLENEXToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ContentsToolStripMenuItem.Text = "View Help"
        '
        'AboutGALLENEXToolStripMenuItem
        '
        Me.AboutGALLENEXToolStripMenuItem.Name = "AboutGALLENEXToolStripMenuItem"
        Me.AboutGALLENEXToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AboutGALLENEXToolStripMenuItem.Text = "About GALLENEX"
        '
        'Set_F
        '
        Me.Set_F.Location = New System.Drawing.Point(12, 60)
        Me.Set_F.Name = "Set_F"
        Me.Set_F.Size = New System.Drawing.Size(104, 24)
        Me.Set_F.TabIndex = 9
        Me.Set_F.Text = "Set Frequency"
        Me.Set_F.UseVisualStyleBackColor = True
        '
        'Set_D
        '
        Me.Set_D.Location = New System.Drawing.Point(12, 140)
        Me.Set_D.Name = "Set_D"
        Me.Set_D.Size = New System.Drawing.Size(104, 24)
        Me.Set_D.TabIndex = 10
        Me.Set_D.Text = "Set Duty"
        Me.Set_D.UseVisualStyleBackColor = True
        '
        'SerialPort1
        '
        Try : Me.SerialPort1.DiscardNull = True : Catch ex As System.NotImplementedException : End Try 'Mono has no DiscardNull
        Me.SerialPort1.ReadTimeout = 2000
        Me.SerialPort1.WriteTimeout = 2000
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 180)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(68, 40)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Set Polarity High"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(99, 180)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(68, 40)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "Turn  PWM ON"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(29, 121)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(167, 30)
        Me.ListBox1.TabIndex = 13
        Me.ListBox1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.set_pt)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.ptime)
        Me.GroupBox1.Controls.Add(Me.pdutycycle)
        Me.GroupBox1.Controls.Add(Me.pfrequency)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.set_pdc)
        Me.GroupBox1.Controls.Add(Me.set_pf)
        Me.GroupBox1.Location = New System.Drawing.Point(416, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 243)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Peak/Hold Controls"
        '
        'set_pt
        '
        Me.set_pt.Location = New System.Drawing.Point(136, 130)
        Me.set_pt.Name = "set_pt"
        Me.set_pt.Size = New System.Drawing.Size(36, 24)
        Me.set_pt.TabIndex = 12
        Me.set_pt.Text = "Set"
        Me.set_pt.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 114)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "PeakTime (ms)"
        '
        'ptime
        '
        Me.ptime.DecimalPlaces = 1
        Me.ptime.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ptime.Location = New System.Drawing.Point(12, 130)
        Me.ptime.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.ptime.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ptime.Name = "ptime"
        Me.ptime.Size = New System.Drawing.Size(107, 20)
        Me.ptime.TabIndex = 10
        Me.ptime.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'pdutycycle
        '
        Me.pdutycycle.DecimalPlaces = 1
        Me.pdutycycle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.pdutycycle.Location = New System.Drawing.Point(13, 82)
        Me.pdutycycle.Name = "pdutycycle"
        Me.pdutycycle.Size = New System.Drawing.Size(107, 20)
        Me.pdutycycle.TabIndex = 9
        '
        'pfrequency
        '
        Me.pfrequency.Location = New System.Drawing.Point(13, 34)
        Me.pfrequency.Maximum = New Decimal(New Integer() {25000, 0, 0, 0})
        Me.pfrequency.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.pfrequency.Name = "pfrequency"
        Me.pfrequency.Size = New System.Drawing.Size(111, 20)
        Me.pfrequency.TabIndex = 8
        Me.pfrequency.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Peak Duty Cycle"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Peak Frequency"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(98, 180)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(74, 40)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "Digital Input Enable"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(17, 180)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(68, 40)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "PEAK Enable"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'set_pdc
        '
        Me.set_pdc.Location = New System.Drawing.Point(136, 78)
        Me.set_pdc.Name = "set_pdc"
        Me.set_pdc.Size = New System.Drawing.Size(36, 24)
        Me.set_pdc.TabIndex = 3
        Me.set_pdc.Text = "Set"
        Me.set_pdc.UseVisualStyleBackColor = True
        '
        'set_pf
        '
        Me.set_pf.Location = New System.Drawing.Point(136, 34)
        Me.set_pf.Name = "set_pf"
        Me.set_pf.Size = New System.Drawing.Size(36, 24)
        Me.set_pf.TabIndex = 2
        Me.set_pf.Text = "Set"
        Me.set_pf.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Set_D)
        Me.GroupBox2.Controls.Add(Me.Set_F)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.dutycycle)
        Me.GroupBox2.Controls.Add(Me.Frequency)
        Me.GroupBox2.Location = New System.Drawing.Point(199, 40)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(190, 243)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "PWM Controls"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "check.gif")
        Me.ImageList1.Images.SetKeyName(1, "blank.gif")
        '
        'PwmcControlForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 302)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.hwinfo)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "PwmcControlForm"
        Me.Text = "PWMC205 User Control Interface"
        CType(Me.Frequency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dutycycle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ptime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdutycycle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pfrequency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Frequency As System.Windows.Forms.NumericUpDown
    Friend WithEvents dutycycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents hwinfo As System.Windows.Forms.TextBox
    Friend WithEvents Status As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents COMPortSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutGALLENEXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Set_F As System.Windows.Forms.Button
    Friend WithEvents Set_D As System.Windows.Forms.Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents pdutycycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents pfrequency As System.Windows.Forms.NumericUpDown
    Friend WithEvents set_pt As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ptime As System.Windows.Forms.NumericUpDown
    Friend WithEvents set_pdc As System.Windows.Forms.Button
    Friend WithEvents set_pf As System.Windows.Forms.Button
    Friend WithEvents ReadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
