Imports NUnit.Framework
Imports DeviceStub

''' <summary>The PWMC402 form (p402) against the PWMC402 stand-in.</summary>
Public Class Pwmc402Tests
    Inherits FormTest
    Private Const Port As String = "/dev/ttyUSB41"
    Private device As Controller

    <SetUp>
    Public Sub OpenForm()
        device = StartDevice("402", Port)
        OpenModel(Forms.APMPSEL.Model402Button)
    End Sub

    Private Sub Connect()
        PickPort(p402.COMPortSelectToolStripMenuItem, Port)
        p402.ConnectToolStripMenuItem.PerformClick()
    End Sub

    <Test>
    Public Sub ConnectOnThePickedPortShowsTheDeviceAndConnectAgainIdentifiesItAgain()
        ' Duty counts tenths of a percent (0 to 1000), so 455 shows as 45.5. 1200 lies within the
        ' 10 to 1500 hertz the Controller accepts.
        device.Frequency = 1200 : device.Duty = 455
        Connect()
        Assert.That(p402.SerialPort1.PortName, [Is].EqualTo(Port))
        ' Unlike the PWMC400 form's text, this one ends without a line break.
        Assert.That(p402.hwinfo.Text, [Is].EqualTo("Serial No.  4321" & vbCrLf & "H/W Version No.  2" & vbCrLf & "S/W Version No.  7"))
        Assert.That(p402.frequency.Value, [Is].EqualTo(1200))
        Assert.That(p402.dutycycle.Value, [Is].EqualTo(45.5D))
        Assert.That(p402.frequency.Enabled And p402.dutycycle.Enabled And p402.ReadToolStripMenuItem.Enabled And p402.SaveToolStripMenuItem.Enabled)
        ' On a second Connect the text has no H/W line, and the frequency shown stays at 1200.
        device.Serial = 88
        p402.ConnectToolStripMenuItem.PerformClick()
        Assert.That(p402.hwinfo.Text, [Is].EqualTo("Serial No.  88" & vbCrLf & "S/W Version No.  7"))
        Assert.That(p402.frequency.Value, [Is].EqualTo(1200))
    End Sub

    <Test>
    Public Sub ConnectWithNoPortPickedShowsTheErrorAndLeavesThePortClosed()
        p402.ConnectToolStripMenuItem.PerformClick()
        StringAssert.StartsWith("Err ", p402.Status.Text)
        Assert.That(p402.SerialPort1.IsOpen Or p402.ReadToolStripMenuItem.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub SetFrequencySendsItAndShowsTheValueReadBack()
        Connect()
        p402.frequency.Value = 777
        p402.Set_F.PerformClick()
        Assert.That(device.Frequency, [Is].EqualTo(777))
        Assert.That(p402.frequency.Value, [Is].EqualTo(777))
    End Sub

    <Test>
    Public Sub SetDutySendsTenthsOfAPercent()
        Connect()
        ' 62.4 % goes to the device as 624 tenths.
        p402.dutycycle.Value = 62.4D
        p402.Set_D.PerformClick()
        Assert.That(device.Duty, [Is].EqualTo(624))
        Assert.That(p402.dutycycle.Value, [Is].EqualTo(62.4D))
    End Sub

    <Test>
    Public Sub ReadShowsTheDevicesNewValues()
        Connect()
        ' Duty 1000 is 100 %. A LoadStatus other than "OK" in the Q reply shows as "Check Load".
        device.Frequency = 30 : device.Duty = 1000 : device.LoadStatus = "Open Load"
        p402.ReadToolStripMenuItem.PerformClick()
        Assert.That(p402.frequency.Value, [Is].EqualTo(30))
        Assert.That(p402.dutycycle.Value, [Is].EqualTo(100))
        Assert.That(p402.Status.Text, [Is].EqualTo("Check Load" & vbCrLf))
        ' The device reports 2000, above the 1500 the Controller accepts for H, and the form shows
        ' 1500, the top of that range.
        device.Frequency = 2000 : device.LoadStatus = ""
        p402.ReadToolStripMenuItem.PerformClick()
        Assert.That(p402.frequency.Value, [Is].EqualTo(1500))
        ' With no reply, Status shows "Err  3" and the frequency keeps its last value.
        device.Unplugged = True
        p402.ReadToolStripMenuItem.PerformClick()
        Assert.That(p402.Status.Text, [Is].EqualTo("Err  3" & vbCrLf))
        Assert.That(p402.frequency.Value, [Is].EqualTo(1500))
    End Sub

    <Test>
    Public Sub SaveKeepsTheCurrentValuesInTheDevice()
        Connect()
        p402.frequency.Value = 640
        p402.Set_F.PerformClick()
        ' Save sends E, which copies the live settings, including the 640 just set, into Saved.
        p402.SaveToolStripMenuItem.PerformClick()
        Assert.That(device.Saved.Frequency, [Is].EqualTo(640))
        Assert.That(p402.Status.Text, [Is].EqualTo("Current Configuration Saved" & vbCrLf))
        device.Unplugged = True
        p402.SaveToolStripMenuItem.PerformClick()
        Assert.That(p402.Status.Text, [Is].EqualTo("Err  3" & vbCrLf))
    End Sub

    <Test>
    Public Sub SetBeforeConnectingSaysPortNotOpen()
        p402.Set_F.PerformClick()
        ' Unlike the PWMC400 form's message, this one ends in a line break.
        Assert.That(p402.Status.Text, [Is].EqualTo("Port not open" & vbCrLf))
        p402.Status.Text = ""
        p402.Set_D.PerformClick()
        Assert.That(p402.Status.Text, [Is].EqualTo("Port not open" & vbCrLf))
    End Sub
End Class
