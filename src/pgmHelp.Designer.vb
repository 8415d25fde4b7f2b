<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pgmHelp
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
        Me.HelpText = New System.Windows.Forms.TextBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'HelpText
        '
        Me.HelpText.Location = New System.Drawing.Point(12, 12)
        Me.HelpText.Multiline = True
        Me.HelpText.Name = "HelpText"
        Me.HelpText.ReadOnly = True
        Me.HelpText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HelpText.Size = New System.Drawing.Size(430, 250)
        Me.HelpText.TabIndex = 1
        Me.HelpText.TabStop = False
        Me.HelpText.Text = "1. In the Product Selector, click the button of your controller's model." & vbCrLf & _
            "2. Program > COM Port Select: click the serial port the controller is on." & vbCrLf & _
            "3. Program > Connect: the Device Information box shows the serial number and versions, " & _
            "and the controls show the controller's settings." & vbCrLf & _
            "4. Change a setting and send it: Set Parameters (PWMC400), or the Set buttons " & _
            "(PWMC402, PWMC205). Read Parameters, or Parameters > Read, shows the controller's " & _
            "settings again; Parameters > Save stores them in the controller (PWMC400: Set " & _
            "Parameters saves them)." & vbCrLf & _
            "5. PWMC400: Operate leaves configuration mode and opens the Operate window. It reads " & _
            "the duty cycle (analog input) or sets it (serial port). EXIT returns to configuration." & vbCrLf & _
            "6. Program > Exit ends the program."
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(367, 272)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 0
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'pgmHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(454, 307)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.HelpText)
        Me.Name = "pgmHelp"
        Me.Text = "GALLENEX Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpText As System.Windows.Forms.TextBox
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
