' Drives a serial-port device that has a frequency, a duty cycle, a polarity and an on/off output,
' plus peak frequency, peak duty and peak time when its software version is 3.2 or later. At load,
' the COM-port menu is filled; picking an item sets Portname, and Connect opens that port,
' identifies the device and fills the controls through get_params and get_peak_params. Every
' exchange uses the same steps: put a command in cmd, SendSerialData, sp_delay, then
' ReceiveSerialData into rcvdata, which holds text up to a '*'. Replies are parsed through shared
' fields: rcvdata and strsearch must be set before Getstr or Getmode, and strtocnvrt before
' Getswver, Getnum or Getdecnum. The err field carries the last status between all these calls,
' and many steps run only while it is 0.
Option Explicit On
Public Class PwmcControlForm
    ''' <summary>
    ''' Port becomes True when a COM port is picked. connect, polarity, pwmon, peak and digen hold
    ''' the device state as last read or toggled, and the toggle buttons choose which command to
    ''' send from them.
    ''' </summary>
    Dim Port, rng_val, connect, polarity, pwmon, peak, digen As Boolean
    Dim Portname, cmd, rcvdata As String
    ''' <summary>
    ''' err is the shared status code. 0 means the last step succeeded; OpenSerialPort1 sets 1 to 5,
    ''' SendSerialData 1, 2, 3, 10 or 99, ReceiveSerialData 11, 12, 13 or 110, the parsers 10 or 11,
    ''' and the click handlers 6 when the port is closed.
    ''' </summary>
    Dim err, tempvar As Integer
    Dim Num_ports As Integer
    ''' <summary>
    ''' strsearch and strtocnvrt act as the inputs of the parsing functions, so they must be set
    ''' just before each call.
    ''' </summary>
    Dim swver, strsearch, strtocnvrt, tempstr As String
    Dim cur_dir As String = ""
    ''' <summary>
    ''' swvernum is parsed once in Connect; a value of 3.2 or more enables the peak controls in
    ''' Connect and the peak read in Read.
    ''' </summary>
    Dim duty_rd, pduty_rd, ptime_rd, swvernum As Decimal
    Dim strloc, serno, numloc, freq_rd, rng_rd, temptme, pfreq_rd As Integer
    Dim busy As Integer
    Friend yes_click As Boolean = False
    Private textbox1 As TextBox


    ''' <summary>
    ''' These labels are searched for literally in the replies, so the spacing, such as the two
    ''' spaces in freqstr, must match the device's text exactly.
    ''' </summary>
    Const sernostr As String = "Serial Number ="
    Const swverstr As String = "rev"
    Const freqstr As String = "Frequency  ="
    Const dutystr As String = "Duty Cycle ="
    Const modestr As String = "Mode = "

    Private Sub AboutGALLENEXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutGALLENEXToolStripMenuItem.Click
        AboutBox.Show()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        APMPSEL.Close()
        Me.Close()

    End Sub

    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click
        ' An already open port is reused, so pressing Connect again skips the open and goes
        ' straight to identification.
        If SerialPort1.IsOpen Then
        Else
            OpenSerialPort1(Portname)

        End If

        If SerialPort1.IsOpen Then

            Status.Text = "Connecting ..."

            ' Identification command; the 2-second wait gives the device time to send its whole
            ' reply before ReceiveSerialData reads it.
            cmd = Chr(&H49) & vbCr
            ' Pending input is dropped so that the next ReadTo returns this command's reply and
            ' not an earlier one.
            SerialPort1.DiscardInBuffer()

            SendSerialData(cmd)
            sp_delay(2)
            rcvdata = ReceiveSerialData()

            ' An empty reply means ReceiveSerialData failed or timed out; err still holds its code
            ' for the status text until it is reset here.
            If rcvdata = "" Then
                Status.Text = vbCrLf + "Err " + Str(err)
                SerialPort1.Close()
                err = 0
                GoTo Connectwhileend
            Else
                Status.Text = "PWMC205 device found" & vbCrLf
                connect = True

                ' Getstr returns everything after "rev", and Getswver cuts that at the first "(".
                ' For example, " 3.2 (x" becomes " 3.2 ", and Val in Getdecnum gives 3.2.
                strsearch = swverstr
                strtocnvrt = Getstr()


                swver = Getswver()


                strtocnvrt = swver
                swvernum = Getdecnum()



                ' Getnum overwrites the err that Getstr set. If the label is missing, Getstr gives
                ' "", Val gives 0 with err 0, and the serial number shows as 0.
                strsearch = sernostr
                strtocnvrt = Getstr()
                serno = Getnum()

                If err = 0 Then
                    hwinfo.Text = "Serial No. " + Str(serno) + vbCrLf + "S/W Version No. " + swver
                End If


            End If
            ' Each setup command is followed by a read, so its '*'-terminated reply is used up
            ' before get_params asks for the parameters. A skipped read would leave that reply to
            ' be parsed as the parameter list.
            cmd = "S" + vbCr
            SendSerialData(cmd)
            sp_delay(1)
            rcvdata = ReceiveSerialData()

            cmd = "A0" + vbCr
            SendSerialData(cmd)
            sp_delay(1)
            rcvdata = ReceiveSerialData()
            cmd = "M0" + vbCr
            SendSerialData(cmd)
            sp_delay(1)
            rcvdata = ReceiveSerialData()
            get_params()

Connectwhileend:

            If err = 0 Then
                Frequency.Enabled = True
                dutycycle.Enabled = True
                Set_D.Enabled = True
                Set_F.Enabled = True
                Label1.Enabled = True
                Label2.Enabled = True
                Button1.Enabled = True
                Button2.Enabled = True
                ParametersToolStripMenuItem.Enabled = True

            End If

            If swvernum >= 3.2 Then
                peak = True
                pfrequency.Enabled = True
                pdutycycle.Enabled = True
                ptime.Enabled = True
                set_pdc.Enabled = True
                set_pf.Enabled = True
                set_pt.Enabled = True
                Label5.Enabled = True
                Label6.Enabled = True
                Label7.Enabled = True
                Button5.Enabled = True
                Button6.Enabled = True
                get_peak_params()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Time is measured only by the clock's Second field (0 to 59). So dtime 0.5 waits until that
    ''' value changes, which takes anywhere up to 1 s, and dtime 2 waits for a change of 2. At a
    ''' minute boundary, a start of 59 and an end of 0 give 59, and the loop ends. The loop spins on
    ''' the calling (UI) thread.
    ''' </summary>
    Private Sub sp_delay(ByVal dtime As Double)
        Dim startsec, endsec, tmdif As Double
        startsec = System.DateTime.Now.Second

        endsec = System.DateTime.Now.Second
        tmdif = Math.Abs(endsec - startsec)
        Do While tmdif < dtime

            endsec = System.DateTime.Now.Second
            tmdif = Math.Abs(endsec - startsec)

        Loop

    End Sub


    ''' <summary>
    ''' Sets 9600 baud, 8 data bits, no parity and one stop bit. The 4000 ms ReadTimeout bounds
    ''' every ReadTo in ReceiveSerialData. Portname is "None" from load until a menu item is picked.
    ''' </summary>
    Private Sub OpenSerialPort1(ByVal pname As String)

        If pname = "None" Then
            Status.Text = "Invalid COM Port"
        Else
            SerialPort1.BaudRate = 9600
            SerialPort1.Parity = IO.Ports.Parity.None
            SerialPort1.DataBits = 8
            SerialPort1.StopBits = IO.Ports.StopBits.One
            SerialPort1.PortName = pname
            SerialPort1.ReadTimeout = 4000
            Try : SerialPort1.DiscardNull = True : Catch ex As NotImplementedException : End Try 'Mono has no DiscardNull
            Try
                SerialPort1.Open()
            Catch ex As UnauthorizedAccessException
                Status.AppendText(vbCrLf & ex.Message)
                err = 1
            Catch ex As IO.IOException
                Status.AppendText(vbCrLf & ex.Message)
                err = 2

            Catch ex As InvalidOperationException
                Status.AppendText(vbCrLf & ex.Message)
                err = 3
            Catch ex As ArgumentOutOfRangeException
                Status.AppendText(vbCrLf & ex.Message)
                err = 4
            Catch ex As ArgumentException
                Status.AppendText(vbCrLf & ex.Message)
                err = 5


            Finally

            End Try


        End If


    End Sub

    Private Sub SendSerialData(ByVal data As String)

        ' Starts at 99 so that a closed port leaves a nonzero err. The text written is the shared
        ' cmd field, which every caller sets and then passes in.
        err = 99
        ' NewLine does not affect Write; the carriage return that ends a command comes from cmd
        ' itself.
        SerialPort1.NewLine = vbCr

        If SerialPort1.IsOpen Then

            Try
                SerialPort1.Write(cmd)
                err = 0
            Catch ex As AccessViolationException
                Status.AppendText(vbCrLf & ex.Message)
                err = 1

            Catch ex As IO.IOException
                Status.AppendText(vbCrLf & ex.Message)
                err = 2
            Catch ex As TimeoutException
                Status.AppendText(vbCrLf & ex.Message)
                err = 3
            Catch ex As Exception
                Status.AppendText(vbCrLf & ex.Message)
                err = 10
            End Try
        End If

    End Sub


    Private Sub PwmcControlForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If SerialPort1.IsOpen Then

            SerialPort1.Close()
        End If

        APMPSEL.Close()

    End Sub

    Private Sub PwmcControlForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim Count_ports As Integer
        Dim PortNum As String
        Dim i As Integer

        ' Port names go into ListBox1 first and are then copied to the menu in reverse. i from 1
        ' to N takes index N-i, so COM1, COM3, COM4 appear as COM4, COM3, COM1.
        For Each PortNum In My.Computer.Ports.SerialPortNames
            ListBox1.Items.Add(PortNum)
            Count_ports += 1

        Next

        If Count_ports <> 0 Then
            For i = 1 To Count_ports
                COMPortSelectToolStripMenuItem.DropDownItems.Add(ListBox1.Items(Count_ports - i))
            Next
        End If
        ' Num_ports bounds the loop in the port-selection handler.
        Num_ports = COMPortSelectToolStripMenuItem.DropDownItems.Count

        If Count_ports = 0 Then
            Portname = "None"
            Status.AppendText(vbCrLf & "No COM Ports available")
            Status.Text = "No COM Ports available"
        End If
        err = 0
        cmd = vbCr

        Port = False
        ' This overrides any name above, so Connect reports "Invalid COM Port" until a port is
        ' picked from the menu.
        Portname = "None"
        busy = 0
        Frequency.Enabled = False
        ' These limits match the clamps in get_params (1 to 25000) and get_peak_params (100 to
        ' 25000). A NumericUpDown throws when Value is set outside Minimum and Maximum.
        Frequency.Maximum = 25000
        Frequency.Minimum = 1
        Label1.Enabled = False
        Label2.Enabled = False
        dutycycle.Enabled = False
        Set_F.Enabled = False
        Set_D.Enabled = False
        Button1.Enabled = False
        Button2.Enabled = False

        pfrequency.Enabled = False
        pdutycycle.Enabled = False
        pfrequency.Maximum = 25000
        pfrequency.Minimum = 100

        ptime.Enabled = False
        Label5.Enabled = False
        Label6.Enabled = False
        Label7.Enabled = False
        set_pf.Enabled = False
        set_pdc.Enabled = False
        set_pt.Enabled = False
        Button5.Enabled = False
        Button6.Enabled = False
        connect = False
        pwmon = False
        peak = False
        digen = False
        cur_dir = System.IO.Directory.GetCurrentDirectory()

    End Sub

    ''' <summary>
    ''' ReadTo("*") returns the text before the first '*' and consumes the '*'. A timeout after 4 s
    ''' sets err to 13 and returns "", and a closed port returns "" with err 0. Callers treat "" as
    ''' no reply.
    ''' </summary>
    Private Function ReceiveSerialData() As Object
        Dim Bytesread As Integer
        Dim returnStr As String = ""
        Dim returnStr1 As String = ""

        err = 0
        SerialPort1.NewLine = vbCr
        If SerialPort1.IsOpen Then

            Try
                returnStr = SerialPort1.ReadTo("*")
                err = 0
            Catch ex As AccessViolationException
                Status.AppendText(vbCrLf & ex.Message)
                err = 11
            Catch ex As IO.IOException
                Status.AppendText(vbCrLf & ex.Message)
                err = 12
            Catch ex As TimeoutException
                Status.AppendText(vbCrLf & ex.Message)
                err = 13
            Catch ex As Exception
                err = 110
            Finally

                Bytesread = SerialPort1.BytesToRead
                returnStr1 = returnStr1 & returnStr
            End Try

        End If
        Return (returnStr1)

    End Function
    ''' <summary>
    ''' Starts the result offset characters before the end of strsearch. With modestr (7 characters)
    ''' and offset 10, the start is 3 characters before "Mode = "; with offset 0 it is right after
    ''' it. A negative start throws, err becomes 10 and "" is returned; a missing strsearch gives
    ''' the same.
    ''' </summary>
    Private Function Getmode(ByVal offset As Integer)
        Dim tmp As String = ""
        Dim temploc As Integer = 0
        Try
            temploc = rcvdata.IndexOf(strsearch)
            If temploc < 0 Then
                err = 10
                Return (tmp)
            End If
            temploc = temploc + (Len(strsearch) - offset)
            tmp = (rcvdata.Substring(temploc))
            err = 0
        Catch ex As Exception
            Status.AppendText(vbCrLf & ex.Message)
            err = 10
        End Try

        Return (tmp)
    End Function

    ''' <summary>
    ''' Returns everything in rcvdata after strsearch, not just the value. Getnum and Getdecnum rely
    ''' on Val stopping at the first character that cannot be part of a number, so " 1000 ..." gives
    ''' 1000. When strsearch is missing, err becomes 10 and "" is returned.
    ''' </summary>
    Private Function Getstr() As Object
        Dim tmp As String = ""
        Dim temploc As Integer = 0
        Try
            temploc = rcvdata.IndexOf(strsearch)
            If temploc < 0 Then
                err = 10
                Return (tmp)
            End If
            temploc = temploc + Len(strsearch)
            tmp = (rcvdata.Substring(temploc))
            err = 0
        Catch ex As Exception
            Status.AppendText(vbCrLf & ex.Message)
            err = 10
        End Try

        Return (tmp)

    End Function

    Private Function Getswver() As Object
        Dim tmp As String = ""
        Dim strterm As String = "("
        Dim temploc As Integer = 0
        Try

            ' When strtocnvrt has no "(", IndexOf gives -1, Substring throws, and the result is ""
            ' with err 10.
            temploc = strtocnvrt.IndexOf(strterm)
            tmp = (strtocnvrt.Substring(0, temploc))
            err = 0
        Catch ex As Exception
            Status.AppendText(vbCrLf & ex.Message)
            err = 10
        End Try

        Return (tmp)

    End Function
    Private Function Getdecnum() As Object
        Dim temp As Decimal = 0
        Try
            ' Val reads a leading number and stops at the first character that cannot be part of
            ' one. Text with no number gives 0 and err 0, so a missing label reads as 0 rather
            ' than as an error.
            temp = Val(strtocnvrt)
            err = 0
        Catch ex As ArgumentException
            Status.AppendText(vbCrLf & ex.Message)
            err = 11
        End Try

        Return (temp)
    End Function

    Private Function Getnum() As Object
        Dim temp As Integer = 0
        Try
            ' Val returns a Double, and assigning it to an Integer rounds it, so 999.6 becomes
            ' 1000.
            temp = Val(strtocnvrt)
            err = 0
        Catch ex As ArgumentException
            Status.AppendText(vbCrLf & ex.Message)
            err = 11
        End Try

        Return (temp)
    End Function

    Private Sub Set_F_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_F.Click


        If SerialPort1.IsOpen Then
            tempvar = 0
            tempstr = ""

            If connect Then

                ' Format "0" sends a whole number, for example 1000. The reply to this set command
                ' is read and discarded before the read-back.
                cmd = Chr(&H46) & Format(Frequency.Value, "0") + vbCr
                SendSerialData(cmd)
                sp_delay(0.5)


                rcvdata = ReceiveSerialData()

                ' The parameters are read back, so the control shows what the device reports
                ' rather than what was sent.
                cmd = Chr(&H52) & vbCr
                SendSerialData(cmd)
                sp_delay(0.5)

                rcvdata = ReceiveSerialData()

                If rcvdata = "" Then

                    Status.AppendText(vbCrLf + "Err " + Str(err))
                Else

                    strsearch = freqstr
                    strtocnvrt = Getstr()
                    freq_rd = Getnum()

                    If freq_rd < 1 Then
                        freq_rd = 1
                    ElseIf freq_rd > 25000 Then
                        freq_rd = 25000
                    End If

                End If

                ' On an empty reply, freq_rd keeps the last value read, so the control is set back
                ' to it.
                Frequency.Value = freq_rd

            Else
                Status.AppendText(vbCrLf + "Device not available")
            End If

        Else
            err = 6
            Status.AppendText(vbCrLf + "Port not open")
        End If
    End Sub
    ''' <summary>
    ''' Both blocks need err to be 0 on entry; Connect and Read call it after steps that leave err
    ''' at 0.
    ''' </summary>
    Private Sub get_params()
        Dim M As String = ""
        If err = 0 Then
            cmd = Chr(&H52) & vbCr
            SendSerialData(cmd)
            sp_delay(1)
            Status.Text = "Reading parameters."
            rcvdata = ReceiveSerialData()

            If rcvdata = "" Then
                Status.AppendText(vbCrLf + "Err " + Str(err))
            Else
                strsearch = freqstr
                strtocnvrt = Getstr()
                freq_rd = Getnum()

                If freq_rd < 1 Then
                    freq_rd = 1
                ElseIf freq_rd > 25000 Then
                    freq_rd = 25000
                End If

                Frequency.Value = freq_rd

            End If
        End If

        ' err here is 0 after any Getnum, even when the frequency label was missing. In that case
        ' the frequency is read as 0 and clamped to 1.
        If err = 0 Then
            strsearch = dutystr
            strtocnvrt = Getstr()


            duty_rd = Getdecnum()
            dutycycle.Value = duty_rd

            strsearch = modestr
            ' Getmode(10) starts 3 characters before "Mode = ", so the polarity letter sits there.
            ' "L" means low, and the button then offers High. If the label is missing, M stays ""
            ' and polarity becomes True.
            strtocnvrt = Getmode(10)
            If strtocnvrt.Length = 0 Then
            Else
                M = (strtocnvrt.Substring(0, 1))
            End If

            If M = "L" Then
                polarity = False
                Button1.Text = "Set Polarity High"
            Else
                polarity = True
                Button1.Text = "Set Polarity Low"
            End If
            strsearch = modestr
            ' Getmode(0) starts right after "Mode = ", and its first three characters are compared
            ' with "Run". If the label is missing, M still holds the polarity letter, so pwmon
            ' becomes False.
            strtocnvrt = Getmode(0)
            If strtocnvrt.Length = 0 Then
            Else
                M = (strtocnvrt.Substring(0, 3))
            End If
            If M = "Run" Then
                pwmon = True
                Button2.Text = "Turn  PWM OFF"
            Else
                pwmon = False
                Button2.Text = "Turn  PWM ON"

            End If

            Status.Text = "Parameters read."
        End If

    End Sub
    Private Sub get_peak_params()
        Dim M As String = ""
        If err = 0 Then

            ' This read command returns the peak parameters, each labelled with the "PNH" prefix
            ' searched for below.
            cmd = Chr(&H59) & vbCr
            SendSerialData(cmd)
            sp_delay(1)

            rcvdata = ReceiveSerialData()

            If rcvdata = "" Then

                Status.Text = vbCrLf + "Err " + Str(err)
            Else
                strsearch = "PNH Peak Frequency   = "
                strtocnvrt = Getstr()
                pfreq_rd = Getnum()

                ' The lower bound of 100 matches pfrequency.Minimum, so setting Value cannot
                ' throw.
                If pfreq_rd < 100 Then
                    pfreq_rd = 100
                ElseIf pfreq_rd > 25000 Then
                    pfreq_rd = 25000
                End If
                pfrequency.Value = pfreq_rd
            End If
        End If

        If err = 0 Then

            strsearch = "PNH Peak Duty Cycle  ="
            strtocnvrt = Getstr()
            pduty_rd = Getdecnum()
            pdutycycle.Value = pduty_rd
            strsearch = "PNH Peak Time(msec)  ="
            strtocnvrt = Getstr()
            ptime_rd = Getdecnum()
            ptime.Value = ptime_rd

            strsearch = "PNH Mode ="

            ' Getstr returns the whole rest of the reply after the label, so peak becomes False
            ' only when that rest is exactly "OFF".
            M = Getstr()

            If M = "OFF" Then
                Button5.Text = "Peak Enable"
                peak = False
            Else
                Button5.Text = "Peak Disable"
                peak = True
            End If

        End If

    End Sub

    Private Sub Set_D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_D.Click


        If SerialPort1.IsOpen Then


            If connect Then

                ' "##0.0" always sends one decimal place, so 5 goes as "5.0" and 12.5 as "12.5".
                cmd = Chr(&H44) & Format(dutycycle.Value, "##0.0") & vbCr
                SendSerialData(cmd)
                sp_delay(0.5)

                rcvdata = ReceiveSerialData()

                cmd = Chr(&H52) & vbCr
                SendSerialData(cmd)
                sp_delay(0.5)

                rcvdata = ReceiveSerialData()

                If rcvdata = "" Then
                    Status.AppendText(vbCrLf + "Err " + Str(err))
                Else
                    strsearch = dutystr
                    strtocnvrt = Getstr()


                    duty_rd = Getdecnum()
                    dutycycle.Value = duty_rd

                End If
            Else
                Status.Text = vbCrLf + "Device not available"
            End If

        Else
            err = 6
            Status.Text = vbCrLf + "Port not open"
        End If

    End Sub


    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        pgmHelp.Show()

    End Sub

    ''' <summary>
    ''' polarity comes from the last get_params. The flag and the button text flip after the command
    ''' without checking the reply.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SerialPort1.IsOpen Then
            If connect Then
                If polarity Then
                    cmd = Chr(&H50) & Chr(&H30) & vbCr
                    SendSerialData(cmd)
                    sp_delay(0.5)
                    rcvdata = ReceiveSerialData()
                    polarity = False
                    Button1.Text = "Set Polarity High"

                Else
                    cmd = Chr(&H50) & Chr(&H31) & vbCr
                    SendSerialData(cmd)
                    sp_delay(0.5)
                    rcvdata = ReceiveSerialData()
                    polarity = True
                    Button1.Text = "Set Polarity Low"

                End If
            Else
                Status.Text = vbCrLf + "Device not available"
            End If
        Else
            err = 6
            Status.Text = vbCrLf + "Port not open"
        End If

    End Sub

    ''' <summary>
    ''' pwmon comes from the "Run" check in get_params and flips on each click whatever the reply
    ''' says.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If SerialPort1.IsOpen Then
            If connect Then
                If pwmon Then
                    cmd = Chr(&H53) & vbCr
                    SendSerialData(cmd)
                    sp_delay(0.5)
                    rcvdata = ReceiveSerialData()
                    Button2.Text = "Turn  PWM ON"
                    pwmon = False

                Else
                    cmd = Chr(&H45) & vbCr
                    SendSerialData(cmd)
                    sp_delay(0.5)
                    rcvdata = ReceiveSerialData()
                    Button2.Text = "Turn  PWM OFF"
                    pwmon = True
                End If
            Else
                Status.Text = vbCrLf + "Device not available"
            End If
        Else
            err = 6
            Status.Text = vbCrLf + "Port not open"
        End If
    End Sub

    Private Sub set_pf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles set_pf.Click


        If SerialPort1.IsOpen Then
            tempvar = 0
            tempstr = ""

            If connect Then

                ' The frequency is sent as a whole number after a two-character prefix, then read
                ' back from the peak-parameter reply.
                cmd = Chr(&H59) & Chr(&H46) & Format(pfrequency.Value, "0") + vbCr
                SendSerialData(cmd)
                sp_delay(0.5)


                rcvdata = ReceiveSerialData()

                cmd = Chr(&H59) & vbCr
                SendSerialData(cmd)
                sp_delay(0.5)

                rcvdata = ReceiveSerialData()

                If rcvdata = "" Then

                    Status.Text = vbCrLf + "Err " + Str(err)
                Else

                    strsearch = "PNH Peak Frequency   = "
                    strtocnvrt = Getstr()
                    pfreq_rd = Getnum()

                    If pfreq_rd < 100 Then
                        pfreq_rd = 100
                    ElseIf pfreq_rd > 25000 Then
                        pfreq_rd = 25000
                    End If

                End If

                pfrequency.Value = pfreq_rd

            Else
                Status.Text = vbCrLf + "Device not available"
            End If

        Else
            err = 6
            Status.Text = vbCrLf + "Port not open"
        End If
    End Sub

    Private Sub set_pdc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles set_pdc.Click


        If SerialPort1.IsOpen Then


            If connect Then

                ' One decimal place is sent, as in Set_D, and the device's value is read back into
                ' the control.
                cmd = Chr(&H59) & Chr(&H44) & Format(pdutycycle.Value, "##0.0") & vbCr
                SendSerialData(cmd)
                sp_delay(0.5)

                rcvdata = ReceiveSerialData()

                cmd = Chr(&H59) & vbCr
                SendSerialData(cmd)
                sp_delay(0.5)

                rcvdata = ReceiveSerialData()

                If rcvdata = "" Then
                    Status.AppendText(vbCrLf + "Err " + Str(err))
                Else
                    strsearch = "PNH Peak Duty Cycle  ="
                    strtocnvrt = Getstr()
                    pduty_rd = Getdecnum()

                    pdutycycle.Value = pduty_rd

                End If
            Else
                Status.Text = vbCrLf + "Device not available"
            End If

        Else
            err = 6
            Status.Text = vbCrLf + "Port not open"
        End If

    End Sub

    Private Sub set_pt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles set_pt.Click

        If SerialPort1.IsOpen Then


            If connect Then

                ' "###0.0" sends one decimal place, so 250 goes as "250.0".
                cmd = Chr(&H59) & Chr(&H54) & Format(ptime.Value, "###0.0") & vbCr
                SendSerialData(cmd)
                sp_delay(0.5)

                rcvdata = ReceiveSerialData()

                cmd = Chr(&H59) & vbCr
                SendSerialData(cmd)
                sp_delay(0.5)

                rcvdata = ReceiveSerialData()

                If rcvdata = "" Then
                    Status.AppendText(vbCrLf + "Err " + Str(err))
                Else
                    strsearch = "PNH Peak Time(msec)  ="
                    strtocnvrt = Getstr()
                    ptime_rd = Getdecnum()

                    ptime.Value = ptime_rd

                End If
            Else
                Status.Text = vbCrLf + "Device not available"
            End If

        Else
            err = 6
            Status.Text = vbCrLf + "Port not open"
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If SerialPort1.IsOpen Then
            If connect Then
                ' peak follows the PNH Mode reply, read on connect and by Read, and flips with each
                ' click.
                If peak Then
                    cmd = Chr(&H59) & Chr(&H30) & vbCr
                    SendSerialData(cmd)
                    sp_delay(0.5)
                    rcvdata = ReceiveSerialData()
                    Button5.Text = "PEAK Enable"
                    peak = False

                Else
                    cmd = Chr(&H59) & Chr(&H31) & vbCr
                    SendSerialData(cmd)
                    sp_delay(0.5)
                    rcvdata = ReceiveSerialData()
                    Button5.Text = "PEAK Disable"
                    peak = True
                End If
            Else
                Status.Text = vbCrLf + "Device not available"
            End If
        Else
            err = 6
            Status.Text = vbCrLf + "Port not open"
        End If

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If SerialPort1.IsOpen Then
            If connect Then
                ' digen starts False at load and changes only here, so the first click always
                ' sends the enable form of the command.
                If digen Then
                    cmd = Chr(&H4D) & Chr(&H30) & vbCr
                    SendSerialData(cmd)
                    sp_delay(0.5)
                    rcvdata = ReceiveSerialData()
                    Button6.Text = "Digital Input Enable"
                    digen = False

                Else
                    cmd = Chr(&H4D) & Chr(&H31) & vbCr
                    SendSerialData(cmd)
                    sp_delay(0.5)
                    rcvdata = ReceiveSerialData()
                    Button6.Text = "Digital Input Disable"
                    digen = True
                End If
            Else
                Status.Text = vbCrLf + "Device not available"
            End If
        Else
            err = 6
            Status.Text = vbCrLf + "Port not open"
        End If


    End Sub

    Private Sub ReadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadToolStripMenuItem.Click
        If SerialPort1.IsOpen Then
            Me.Focus()
            ' get_params and get_peak_params run only while err is 0.
            err = 0

            ' BytesToRead is converted to Boolean, so any nonzero count drains a pending reply
            ' first. Otherwise get_params would parse that leftover text. If the pending bytes
            ' hold no '*', ReadTo waits up to the 4 s timeout.
            If SerialPort1.BytesToRead Then
                rcvdata = ReceiveSerialData()
            End If
            get_params()

            ' The same version gate as in Connect decides whether peak parameters exist.
            If swvernum >= 3.2 Then
                get_peak_params()

            End If

            If err = 0 Then
                Status.Text = vbCrLf + "Paramters read and updated"

            End If

        End If

    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If SerialPort1.IsOpen Then
            Me.Focus()

            cmd = "CFN" + vbCr
            SendSerialData(cmd)
            sp_delay(0.5)
            rcvdata = ReceiveSerialData()
            ' The outcome depends only on the read after the command; a timeout leaves err at 13.
            If err = 0 Then
                Status.Text = vbCrLf + "Paramters saved"
            Else
                Status.AppendText(vbCrLf + "Err " + Str(err))
            End If

        End If

    End Sub

    Private Sub COMPortSelectToolStripMenuItem_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles COMPortSelectToolStripMenuItem.DropDownItemClicked

        Dim strpname As System.String
        Dim i As Integer

        ' ToolStripItem.ToString returns the item's Text, so items are matched by the displayed
        ' port name. Image 0 marks the chosen port and image 1 the rest. An already open port
        ' stays open, because Connect only opens a port when none is open.
        strpname = e.ClickedItem.Text

        For i = 0 To Num_ports - 1
            If (COMPortSelectToolStripMenuItem.DropDownItems(i).ToString() = strpname) Then
                COMPortSelectToolStripMenuItem.DropDownItems(i).Image = ImageList1.Images(0)
                Port = True
                Portname = strpname

            Else

                COMPortSelectToolStripMenuItem.DropDownItems(i).Image = ImageList1.Images(1)

            End If

        Next

    End Sub
End Class
