''' <summary>
''' Reads and sets a duty value over the serial link that p400 owns, using p400.analogctl at load to
''' choose between a read-only display and an editable control. Each exchange sets p400.cmd, sends
''' it, stores the reply in p400.rcvdata, and then sets p400.strsearch to "Duty=" before Getstr and
''' Getnum parse it. Those steps must run in that order.
''' </summary>
Public NotInheritable Class Operate
#Region "Variables"
    ''' <summary>
    ''' Duty read back from the device, divided by 50 and clamped to 0..100, so a raw 2500 becomes
    ''' 50.
    ''' </summary>
    Dim duty_rd As Decimal
    ''' <summary>
    ''' Raw value for the set command, the dutyset value times 50, so 40 gives 2000.
    ''' </summary>
    Dim dutynum As Decimal
    ''' <summary>
    ''' True means Button1 only reads and displays the duty, and False means Button1 writes dutyset
    ''' to the device.
    ''' </summary>
    Dim mode As Boolean
    Dim operr As Boolean
#End Region

    Private Sub Operate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If p400.analogctl Then
            Label1.Text = "PWMC400 Analog Control Mode"
            Button1.Text = "READ"
            dutyset.Visible = False
            a_duty.Visible = True
            mode = True
        Else
            Label1.Text = "PWMC400 RS232 Control Mode"
            Button1.Text = "SET"
            dutyset.Visible = True
            a_duty.Visible = False
            mode = False
        End If
        p400.cmd = "D" & vbCr
        p400.SendSerialData(p400.cmd)
        p400.rcvdata = p400.ReceiveSerialData()
        p400.strsearch = "Duty="
        p400.strtocnvrt = p400.Getstr
        duty_rd = p400.Getnum()
        ' The raw reading is 50 times the displayed value, and clamping keeps negative or
        ' oversized replies within 0..100.
        duty_rd /= 50
        If duty_rd < 0 Then
            duty_rd = 0
        ElseIf duty_rd > 100 Then
            duty_rd = 100
        End If

        If mode Then
            a_duty.Text = Str(duty_rd)
        Else
            dutyset.Value = duty_rd
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        p400.cmd = "C1" & vbCr  'to manual mode
        p400.SendSerialData(p400.cmd)
        p400.rcvdata = p400.ReceiveSerialData
        ' p400 is shown again before this form closes, so the user goes back to it.
        p400.Show()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If mode Then
            p400.cmd = "D" & vbCr
            p400.SendSerialData(p400.cmd)
            p400.rcvdata = p400.ReceiveSerialData()
            p400.strsearch = "Duty="
            p400.strtocnvrt = p400.Getstr
            If p400.strtocnvrt = "" Then  'flag that strings are not always synchronized in the Visual Basic serial port control!!!
                ' Only one retry is made, and the second result is used whatever it holds.
                p400.cmd = "D" & vbCr
                p400.SendSerialData(p400.cmd)
                p400.rcvdata = p400.ReceiveSerialData()
                p400.strsearch = "Duty="
                p400.strtocnvrt = p400.Getstr
            End If
            duty_rd = p400.Getnum()
            duty_rd /= 50
            If duty_rd < 0 Then
                duty_rd = 0
            ElseIf duty_rd > 100 Then
                duty_rd = 100
            End If
            a_duty.Text = Str(duty_rd)
        Else
            ' This is the reverse of the read scaling. Str puts a leading space before
            ' non-negative numbers, so 40 sends "D 2000" followed by a carriage return.
            dutynum = dutyset.Value * 50
            p400.cmd = "D" & Str(dutynum) & vbCr
            p400.SendSerialData(p400.cmd)
            p400.rcvdata = p400.ReceiveSerialData()
        End If

    End Sub
End Class
