<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class APMPSEL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(APMPSEL))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Model205Button = New System.Windows.Forms.Button()
        Me.Model402Button = New System.Windows.Forms.Button()
        Me.Model400Button = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Model205Button)
        Me.GroupBox1.Controls.Add(Me.Model402Button)
        Me.GroupBox1.Controls.Add(Me.Model400Button)
        Me.GroupBox1.Location = New System.Drawing.Point(52, 71)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(298, 99)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Product Selector"
        '
        'Model205Button
        '
        Me.Model205Button.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Model205Button.Location = New System.Drawing.Point(33, 30)
        Me.Model205Button.Name = "Model205Button"
        Me.Model205Button.Size = New System.Drawing.Size(54, 48)
        Me.Model205Button.TabIndex = 8
        Me.Model205Button.Text = "Model 205"
        Me.Model205Button.UseVisualStyleBackColor = False
        '
        'Model402Button
        '
        Me.Model402Button.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Model402Button.Location = New System.Drawing.Point(218, 30)
        Me.Model402Button.Name = "Model402Button"
        Me.Model402Button.Size = New System.Drawing.Size(54, 48)
        Me.Model402Button.TabIndex = 7
        Me.Model402Button.Text = "Model 402"
        Me.Model402Button.UseVisualStyleBackColor = False
        '
        'Model400Button
        '
        Me.Model400Button.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Model400Button.Location = New System.Drawing.Point(125, 30)
        Me.Model400Button.Name = "Model400Button"
        Me.Model400Button.Size = New System.Drawing.Size(54, 48)
        Me.Model400Button.TabIndex = 6
        Me.Model400Button.Text = "Model 400"
        Me.Model400Button.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(52, 194)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(298, 37)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.Text = "Select the appropriate button to launch the control application for your product." & _
            ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(92, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(298, 18)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Example Controls, Inc."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(52, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(34, 31)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'APMPSEL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 258)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "APMPSEL"
        Me.Text = "GALLENEX Product Selector"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Model402Button As System.Windows.Forms.Button
    Friend WithEvents Model400Button As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Model205Button As System.Windows.Forms.Button
End Class
