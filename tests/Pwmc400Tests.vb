Imports NUnit.Framework
Imports DeviceStub

''' <summary>The PWMC400 form (p400) and its Operate window against the PWMC400 stand-in.</summary>
Public Class Pwmc400Tests
    Inherits FormTest
    Private Const Port As String = "/dev/ttyUSB40"
    Private device As Controller

    ''' <summary>
    ''' NUnit runs the base class's SetUp first, so NewForms has already replaced p400 before this
    ''' opens it.
    ''' </summary>
    <SetUp>
    Public Sub OpenForm()
        device = StartDevice("400", Port)
        OpenModel(Forms.APMPSEL.Model400Button)
    End Sub

    Private Sub Connect()
        PickPort(p400.COMPortSelectToolStripMenuItem, Port)
        p400.ConnectToolStripMenuItem.PerformClick()
    End Sub

    <Test>
    Public Sub PickingAPortSetsItAndMarksEveryPort()
        PickPort(p400.COMPortSelectToolStripMenuItem, Port)
        Assert.That(p400.Portname, [Is].EqualTo(Port))
        For Each item As ToolStripItem In p400.COMPortSelectToolStripMenuItem.DropDownItems
            Assert.That(item.Image, [Is].Not.Null, item.Text)
        Next
    End Sub

    <Test>
    Public Sub ConnectShowsTheDeviceAndItsSettingsAndReconnectReadsThemAgain()
        ' Duty counts fiftieths of a percent (0 to 5000 for 0 to 100 %), so 1250 shows as 25 in
        ' Startduty. A DutyResolution of 10 is 0.2 %, hence DC02per is checked.
        device.Frequency = 450 : device.AnalogSource = True : device.DutyResolution = 10
        device.ReverseOutput = True : device.ExternalEnable = True : device.Duty = 1250
        Connect()
        Assert.That(p400.Status.Text, [Is].EqualTo("PWMC400 device found" & vbCrLf))
        ' 4321, 2 and "7" are StartDevice's serial, hardware and default software. Unlike the
        ' PWMC402 form's text, this one has an H/W line and ends in a line break.
        Assert.That(p400.hwinfo.Text, [Is].EqualTo("Serial No.  4321" & vbCrLf & "H/W Version No.  2" & vbCrLf & "S/W Version No.  7" & vbCrLf))
        Assert.That(p400.frequency.Value, [Is].EqualTo(450))
        Assert.That(p400.AI.Checked And p400.DC02per.Checked And p400.OUTREV.Checked And p400.EXIACT.Checked)
        Assert.That(p400.Startduty.Value, [Is].EqualTo(25))
        Assert.That(p400.OperateToolStripMenuItem1.Enabled)
        ' These are changed between connects, so the second Connect must read the device again. A
        ' resolution of 25 maps to DC05per, and analog off maps to SI, which leaves Startduty
        ' editable.
        device.Serial = 77 : device.AnalogSource = False : device.DutyResolution = 25
        p400.ConnectToolStripMenuItem.PerformClick()
        StringAssert.StartsWith("Serial No.  77" & vbCrLf, p400.hwinfo.Text)
        Assert.That(p400.SI.Checked And p400.DC05per.Checked And Not p400.Startduty.ReadOnly)
    End Sub

    <Test>
    Public Sub ConnectWithNoPortPickedOrAnotherModelOnThePortFindsNoPwmc400()
        ' With no port picked, nothing reaches the device. ConfigMode stays False because the
        ' Controller sets it only on C1.
        p400.ConnectToolStripMenuItem.PerformClick()
        Assert.That(p400.Status.Text, [Is].EqualTo("Invalid Serial Port"))
        Assert.That(p400.SerialPort1.IsOpen, [Is].False)
        Assert.That(device.ConfigMode, [Is].False)
        ' Relinks the same name to a PWMC402. That device answers a bare carriage return with
        ' "Error" and identifies itself as PWMC402, so the form must not report a PWMC400.
        StartDevice("402", Port)
        Connect()
        Assert.That(p400.Status.Text, [Does].Not.Contain("PWMC400 device found"))
        Assert.That(p400.SerialPort1.IsOpen Or p400.OperateToolStripMenuItem1.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub SetParametersSendsTheFormsValuesAndSavesThem()
        Connect()
        ' 750 is within the 2 to 1000 hertz the Controller accepts for H. 37.5 % becomes Duty 1875
        ' (37.5 × 50), and DC05per maps to resolution 25.
        p400.frequency.Value = 750
        p400.SI.PerformClick()
        p400.Startduty.Value = 37.5D
        p400.DC05per.PerformClick()
        p400.OUTREV.PerformClick()
        p400.EXIINACT.PerformClick()
        p400.Button1.PerformClick()
        Assert.That(p400.Status.Text, [Is].EqualTo("PWMC400 Configuration saved"))
        ' Both the live state and Saved are checked. Saved is copied when E arrives, so every
        ' setting must reach the device before the save.
        For Each state As Controller In {device, device.Saved}
            Assert.That(state.Frequency, [Is].EqualTo(750))
            Assert.That(state.Duty, [Is].EqualTo(1875))
            Assert.That(state.DutyResolution, [Is].EqualTo(25))
            Assert.That(state.AnalogSource Or Not state.ReverseOutput Or state.ExternalEnable, [Is].False)
        Next
        ' Out of config mode, the Controller gives no reply to a bare carriage return. The next
        ' Set and Read therefore check that the form still reaches such a device, and 999 is set
        ' in between so the Read must fetch it.
        device.ConfigMode = False
        p400.Button1.PerformClick()
        device.Frequency = 999
        p400.Button2.PerformClick()
        Assert.That(p400.frequency.Value, [Is].EqualTo(999))
        ' With no reply at all, Set leaves "err 3" in lower case with one space, unlike the
        ' PWMC402 form's "Err  3".
        device.Unplugged = True
        p400.Button1.PerformClick()
        Assert.That(p400.Status.Text, [Is].EqualTo("err 3"))
    End Sub

    <Test>
    Public Sub ReadParametersShowsTheDevicesNewSettings()
        Connect()
        device.Frequency = 999 : device.AnalogSource = True : device.DutyResolution = 50
        ' Duty 100 is 2 % (100 / 50), and resolution 50 is 1 %, hence DC1per is checked.
        device.ReverseOutput = True : device.Duty = 100
        p400.Button2.PerformClick()
        Assert.That(p400.frequency.Value, [Is].EqualTo(999))
        Assert.That(p400.AI.Checked And p400.DC1per.Checked And p400.OUTREV.Checked)
        Assert.That(p400.Startduty.Value, [Is].EqualTo(2))
        device.ConfigMode = False : device.Frequency = 500
        p400.Button2.PerformClick()
        Assert.That(p400.frequency.Value, [Is].EqualTo(500))
    End Sub

    <Test>
    Public Sub SetAndReadBeforeConnectingSayPortNotOpen()
        p400.Button1.PerformClick()
        Assert.That(p400.Status.Text, [Is].EqualTo("Port not open"))
        ' Cleared between the clicks, so the second message can only come from Read.
        p400.Status.Text = ""
        p400.Button2.PerformClick()
        Assert.That(p400.Status.Text, [Is].EqualTo("Port not open"))
    End Sub

    <Test>
    Public Sub EachRadioButtonSetsItsGroup()
        ' Needs no device. Each click must check its own button and clear the others in its group,
        ' and AI makes Startduty read-only while SI frees it.
        p400.SI.PerformClick()
        Assert.That(p400.SI.Checked And Not p400.AI.Checked And Not p400.Startduty.ReadOnly)
        p400.AI.PerformClick()
        Assert.That(p400.AI.Checked And Not p400.SI.Checked And p400.Startduty.ReadOnly)
        p400.DC02per.PerformClick()
        Assert.That(p400.DC02per.Checked And Not p400.DC1per.Checked And Not p400.DC05per.Checked)
        p400.DC1per.PerformClick()
        Assert.That(p400.DC1per.Checked And Not p400.DC02per.Checked And Not p400.DC05per.Checked)
        p400.OUTREV.PerformClick()
        Assert.That(p400.OUTREV.Checked And Not p400.OUTNORM.Checked)
        p400.OUTNORM.PerformClick()
        Assert.That(p400.OUTNORM.Checked And Not p400.OUTREV.Checked)
        p400.EXIINACT.PerformClick()
        Assert.That(p400.EXIINACT.Checked And Not p400.EXIACT.Checked)
        p400.EXIACT.PerformClick()
        Assert.That(p400.EXIACT.Checked And Not p400.EXIINACT.Checked)
    End Sub

    <Test>
    Public Sub OperateInAnalogModeReadsTheDutyAndExitReturnsToConfiguration()
        device.AnalogSource = True : device.Duty = 1250
        Connect()
        p400.OperateToolStripMenuItem1.PerformClick()
        Dim operate As Operate = Forms.Operate
        Assert.That(operate.Visible And Not p400.Visible And Not device.ConfigMode)
        Assert.That(operate.Label1.Text, [Is].EqualTo("PWMC400 Analog Control Mode"))
        ' The displayed duty has a leading space. Duty 1250 gives 25, and 2525 later gives 50.5
        ' (2525 / 50).
        Assert.That(operate.a_duty.Text, [Is].EqualTo(" 25"))
        device.Duty = 2525
        operate.Button1.PerformClick()
        Assert.That(operate.a_duty.Text, [Is].EqualTo(" 50.5"))
        operate.Button2.PerformClick()
        ' Exit must leave the device in config mode, and in the Controller only C1 sets ConfigMode
        ' to True.
        Assert.That(p400.Visible And operate.IsDisposed And device.ConfigMode)
        device.ConfigMode = False
        p400.OperateToolStripMenuItem1.PerformClick()
        ' My.Forms makes a new Operate after the last one was disposed, so the mode label and duty
        ' are read from the device again.
        Assert.That(Forms.Operate.Label1.Text, [Is].EqualTo("PWMC400 Analog Control Mode"))
        Assert.That(Forms.Operate.a_duty.Text, [Is].EqualTo(" 50.5"))
    End Sub

    <Test>
    Public Sub OperateInSerialModeSetsTheDuty()
        Connect()
        p400.OperateToolStripMenuItem1.PerformClick()
        Dim operate As Operate = Forms.Operate
        Assert.That(operate.Label1.Text, [Is].EqualTo("PWMC400 RS232 Control Mode"))
        ' 50 comes from the Duty of 2500 that every new PWMC400 Controller holds (2500 / 50). The
        ' 37.5 set below arrives as 1875.
        Assert.That(operate.dutyset.Value, [Is].EqualTo(50))
        operate.dutyset.Value = 37.5D
        operate.Button1.PerformClick()
        Assert.That(device.Duty, [Is].EqualTo(1875))
    End Sub
End Class
