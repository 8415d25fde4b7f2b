Imports NUnit.Framework
Imports DeviceStub

''' <summary>
''' The PWMC205 form (p205) against the PWMC205 stand-in. The form waits 0.5 to 2 s for each
''' command, so a Connect takes several seconds.
''' </summary>
Public Class Pwmc205Tests
    Inherits FormTest
    ''' <summary>
    ''' Each test class links its own port name. PseudoSerialPort's constructor unlinks the name
    ''' before linking it, so every test's new device replaces the previous one under this name.
    ''' </summary>
    Private Const Port As String = "/dev/ttyUSB42"
    Private device As Controller

    ''' <summary>
    ''' Starts the device before the form opens, so its name already exists when PickPort looks for
    ''' it. PickPort clicks nothing when no item's text matches.
    ''' </summary>
    Private Sub Connect(Optional ByVal revision As String = "3.2")
        device = StartDevice("205", Port, revision)
        OpenModel(Forms.APMPSEL.Model205Button)
        PickPort(p205.COMPortSelectToolStripMenuItem, Port)
        p205.ConnectToolStripMenuItem.PerformClick()
    End Sub

    <Test>
    Public Sub ConnectOnThePickedPortShowsTheDeviceAndItsPeakHoldSettings()
        device = StartDevice("205", Port, "3.2")
        device.Frequency = 2500 : device.Duty = 33.3D : device.PolarityHigh = True : device.PwmOn = True
        device.PeakFrequency = 2000 : device.PeakDuty = 90.5D : device.PeakTime = 12.5D : device.PeakOn = True
        OpenModel(Forms.APMPSEL.Model205Button)
        PickPort(p205.COMPortSelectToolStripMenuItem, Port)
        For Each item As ToolStripItem In p205.COMPortSelectToolStripMenuItem.DropDownItems
            Assert.That(item.Image, [Is].Not.Null, item.Text)
        Next
        p205.ConnectToolStripMenuItem.PerformClick()
        Assert.That(p205.SerialPort1.PortName, [Is].EqualTo(Port))
        Assert.That(p205.hwinfo.Text, [Is].EqualTo("Serial No.  4321" & vbCrLf & "S/W Version No.  3.2 "))
        Assert.That(p205.Frequency.Value, [Is].EqualTo(2500))
        Assert.That(p205.dutycycle.Value, [Is].EqualTo(33.3D))
        ' PwmOn was set True above, and the Controller clears it only on S, so this checks that
        ' Connect switched PWM off. DigitalInput starts False and becomes True only on M1.
        Assert.That(device.PwmOn Or device.DigitalInput, [Is].False)
        ' Each button names the opposite of the state read. PolarityHigh gives "Set Polarity Low",
        ' and PWM off gives "Turn  PWM ON", with two spaces.
        Assert.That(p205.Button1.Text, [Is].EqualTo("Set Polarity Low"))
        Assert.That(p205.Button2.Text, [Is].EqualTo("Turn  PWM ON"))
        Assert.That(p205.Set_F.Enabled And p205.Button2.Enabled And p205.ParametersToolStripMenuItem.Enabled)
        Assert.That(p205.set_pf.Enabled And p205.Button5.Enabled And p205.Button6.Enabled)
        ' These come from the Y reply. PeakFrequency is written as a plain number, while PeakDuty
        ' and PeakTime go through Tenths, e.g. "90.5" and "12.5".
        Assert.That(p205.pfrequency.Value, [Is].EqualTo(2000))
        Assert.That(p205.pdutycycle.Value, [Is].EqualTo(90.5D))
        Assert.That(p205.ptime.Value, [Is].EqualTo(12.5D))
        Assert.That(p205.Button5.Text, [Is].EqualTo("Peak Disable"))
    End Sub

    <Test>
    Public Sub ConnectToARevisionBelow32LeavesPeakHoldDisabled()
        Connect("3.1")
        Assert.That(p205.Set_D.Enabled)
        Assert.That(p205.pfrequency.Enabled Or p205.set_pt.Enabled Or p205.Button5.Enabled Or p205.Button6.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub ConnectWithNoPortPickedSaysInvalidComPort()
        device = StartDevice("205", Port)
        OpenModel(Forms.APMPSEL.Model205Button)
        p205.ConnectToolStripMenuItem.PerformClick()
        Assert.That(p205.Status.Text, [Is].EqualTo("Invalid COM Port"))
        Assert.That(p205.SerialPort1.IsOpen Or p205.Set_F.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub SetFrequencyAndSetDutySendThemAndShowTheValuesReadBack()
        Connect()
        ' 12345 lies in the 1 to 25000 range the Controller takes for F, rounded to whole hertz.
        ' 66.6 below lies in the 0 to 100 range for D, kept to one decimal.
        p205.Frequency.Value = 12345
        p205.Set_F.PerformClick()
        Assert.That(device.Frequency, [Is].EqualTo(12345))
        p205.dutycycle.Value = 66.6D
        p205.Set_D.PerformClick()
        Assert.That(device.Duty, [Is].EqualTo(66.6D))
        Assert.That(p205.Frequency.Value, [Is].EqualTo(12345))
        Assert.That(p205.dutycycle.Value, [Is].EqualTo(66.6D))
    End Sub

    <Test>
    Public Sub PolarityPwmAndDigitalInputButtonsSwitchTheDevice()
        Connect()
        p205.Button1.PerformClick()
        p205.Button2.PerformClick()
        ' Button1 sends P1, Button2 sends E and Button6 sends M1. The Controller sets each of
        ' these flags to True only on that command.
        p205.Button6.PerformClick()
        Assert.That(device.PolarityHigh And device.PwmOn And device.DigitalInput)
        Assert.That(p205.Button6.Text, [Is].EqualTo("Digital Input Disable"))
        ' The R reply carries polarity and mode but no digital-input state, so only Button1 and
        ' Button2 are checked after Read.
        p205.ReadToolStripMenuItem.PerformClick()
        Assert.That(p205.Button1.Text, [Is].EqualTo("Set Polarity Low"))
        Assert.That(p205.Button2.Text, [Is].EqualTo("Turn  PWM OFF"))
        p205.Button1.PerformClick()
        p205.Button2.PerformClick()
        p205.Button6.PerformClick()
        Assert.That(device.PolarityHigh Or device.PwmOn Or device.DigitalInput, [Is].False)
        Assert.That(p205.Button1.Text & p205.Button2.Text & p205.Button6.Text, [Is].EqualTo("Set Polarity HighTurn  PWM ONDigital Input Enable"))
    End Sub

    <Test>
    Public Sub PeakHoldButtonsSetTheDevicesPeakValuesAndMode()
        Connect()
        ' Each value lies in the range the Controller accepts: YF 100 to 25000 whole, YD 0 to 100
        ' and YT 0.1 to 5000 to one decimal. A value outside its range gets "Error" and leaves the
        ' device unchanged.
        p205.pfrequency.Value = 5000
        p205.set_pf.PerformClick()
        p205.pdutycycle.Value = 75.5D
        p205.set_pdc.PerformClick()
        p205.ptime.Value = 250.5D
        p205.set_pt.PerformClick()
        Assert.That(device.PeakFrequency & " " & device.PeakDuty & " " & device.PeakTime, [Is].EqualTo("5000 75.5 250.5"))
        Assert.That(p205.pfrequency.Value & " " & p205.pdutycycle.Value & " " & p205.ptime.Value, [Is].EqualTo("5000 75.5 250.5"))
        ' PeakOn starts False, so the button offers enabling. After the click it reads "PEAK
        ' Disable" in capitals, not the "Peak Disable" that Connect and Read give.
        Assert.That(p205.Button5.Text, [Is].EqualTo("Peak Enable"))
        p205.Button5.PerformClick()
        Assert.That(device.PeakOn)
        Assert.That(p205.Button5.Text, [Is].EqualTo("PEAK Disable"))
        p205.Button5.PerformClick()
        Assert.That(device.PeakOn, [Is].False)
    End Sub

    <Test>
    Public Sub ReadShowsTheDevicesNewValuesAndSaveKeepsThem()
        Connect()
        device.Frequency = 9000 : device.Duty = 12.5D : device.PolarityHigh = True : device.PwmOn = True
        device.PeakFrequency = 300 : device.PeakOn = True
        p205.ReadToolStripMenuItem.PerformClick()
        Assert.That(p205.Status.Text, [Is].EqualTo(vbCrLf & "Paramters read and updated"))
        Assert.That(p205.Frequency.Value & " " & p205.dutycycle.Value & " " & p205.pfrequency.Value, [Is].EqualTo("9000 12.5 300"))
        Assert.That(p205.Button1.Text & p205.Button2.Text & p205.Button5.Text, [Is].EqualTo("Set Polarity LowTurn  PWM OFFPeak Disable"))
        p205.SaveToolStripMenuItem.PerformClick()
        Assert.That(p205.Status.Text, [Is].EqualTo(vbCrLf & "Paramters saved"))
        ' Saved is a MemberwiseClone taken when CFN arrives, so it keeps these values even if the
        ' device's fields change afterwards.
        Assert.That(device.Saved.Frequency & " " & device.Saved.PeakFrequency, [Is].EqualTo("9000 300"))
        ' While Unplugged, Answer returns an empty string, so the save gets no reply and Status
        ' ends in "Err  13".
        device.Unplugged = True
        p205.SaveToolStripMenuItem.PerformClick()
        StringAssert.EndsWith(vbCrLf & "Err  13", p205.Status.Text)
    End Sub

    <Test>
    Public Sub SetAndToggleButtonsSayPortNotOpenAfterAConnectThatGotNoReply()
        ' The constructor creates the link, so the port can be picked. Without Start, no Serve
        ' loop reads the master end, so every command goes unanswered.
        Dim silent As New PseudoSerialPort(Port, New Controller("205", 1, 1, "3.2")) ' never started, so never answers
        OpenModel(Forms.APMPSEL.Model205Button)
        PickPort(p205.COMPortSelectToolStripMenuItem, Port)
        p205.ConnectToolStripMenuItem.PerformClick()
        Assert.That(p205.SerialPort1.IsOpen, [Is].False)
        For Each button As Button In {p205.Set_F, p205.Set_D, p205.Button1, p205.Button2}
            ' Cleared first, so that a message left by Connect or the previous button cannot
            ' satisfy EndsWith.
            p205.Status.Text = ""
            button.PerformClick()
            StringAssert.EndsWith(vbCrLf & "Port not open", p205.Status.Text, button.Name)
        Next
    End Sub
End Class
