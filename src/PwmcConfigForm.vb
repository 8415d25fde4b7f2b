''' <summary>
''' Drives a serial-connected PWM controller from a Windows form: the user picks a COM port from a
''' menu, Connect opens it and puts the device into configuration mode, and the form then reads and
''' writes settings as text commands ending in a carriage return. Each exchange follows one pattern:
''' a command is placed in cmd and sent, ReceiveSerialData reads the reply up to the "&gt;" prompt
''' into rcvdata, Getstr finds a key such as "hertz=" in that reply, and Getnum turns the text after
''' the key into a number. The fields cmd, rcvdata, strsearch, strtocnvrt, substr and err are shared
''' scratch state for these helpers, so strsearch must be set before Getstr and strtocnvrt before
''' Getnum. err holds the outcome of the latest step only, and later steps check it to decide
''' whether to go on.
''' </summary>
Public Class PwmcConfigForm
    Inherits system.windows.forms.Form
    Private Port As Boolean
    ''' <summary>
    ''' Set True only after the model string is found in the reply to "I"; Button1 and Button2 will
    ''' not talk to the device until then.
    ''' </summary>
    Private connect As Boolean
    Friend cmd As String
    Friend rcvdata As String
    ''' <summary>
    ''' Stays "None" until a port is picked from the COM menu, and Connect refuses that value with
    ''' err 5.
    ''' </summary>
    Friend Portname As String
    Private cur_dir As String = ""
    ''' <summary>
    ''' Codes set in this form: 1 to 5 from opening the port, 3 also for a read timeout, 6 for port
    ''' not open, 10 for a missing key or other failure, and 11 for a failed conversion. Each helper
    ''' overwrites it.
    ''' </summary>
    Private err As Integer
    Friend strsearch As String
    Friend strtocnvrt As String
    Friend substr As String
    Private strloc As Integer
    Private serno As Integer
    Private hwver As Integer
    Private swver As Integer
    Private numloc As Integer
    Private freq_rd As Integer
    Private temprb As Integer
    ''' <summary>
    ''' Count of COM menu entries, used as the loop bound when a port is picked.
    ''' </summary>
    Private Num_ports As Integer
    ''' <summary>
    ''' Decimal so that dividing the raw duty by 50 keeps the fraction, e.g. 1234 / 50 = 24.68.
    ''' </summary>
    Private duty_rd As Decimal
    Friend yes_click As Boolean = False
    Friend analogctl As Boolean
    Private textbox1 As TextBox
    'Device string parameters
    Public Const sernostr As String = "ser no="
    ''' <summary>
    ''' Each key ends in "=", so the text Getstr returns starts directly at the value.
    ''' </summary>
    Public Const hwverstr As String = "hw="
    Public Const swverstr As String = "sw="
    Public Const freqstr As String = "hertz="
    Public Const anastr As String = "analog ="
    Public Const exstr As String = "ext enl="
    Public Const outstr As String = "out act="
    ''' <summary>
    ''' Reply values 10 and 50 select their own radio buttons in read_params; any other value
    ''' selects DC05per.
    ''' </summary>
    Public Const drstr As String = "dutyres="
    Public Const dutystr As String = "Duty="
    ''' <summary>
    ''' Searched in replies to "C1" or a bare carriage return to confirm that configuration mode is
    ''' active.
    ''' </summary>
    Public Const cmode As String = "Config"
    Public Const pwmmodel As String = "PWMC400"
    Public Const errcmd As String = "Error"
    Private Sub AboutGALLENEXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutGALLENEXToolStripMenuItem.Click
        AboutBox.Show()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        APMPSEL.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' If the port is closed it is opened first. In both branches the handler sends "C1" and reads
    ''' until the reply contains "Config", then sends "I" and reads until the model string appears.
    ''' Only after that does it parse serial number and versions, enable Operate and load the
    ''' settings.
    ''' </summary>
    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click
        err = 0
        If (SerialPort1.IsOpen = False) Then
            If (Portname = "None") Then
                err = 5
                Status.Text = "Invalid Serial Port"
            Else
                Status.Text = "Connecting ..."
                OpenSerialPort1(Portname)
            End If

            ' A failed open leaves err non-zero, so the whole exchange is skipped.
            If (err = 0) Then
                substr = ""
                cmd = "C1" + vbCr
                SendSerialData(cmd)
                ' Getstr's err 10 for a reply without "Config" is reset by the next successful
                ' read, so such a reply only causes another read. The loop ends on a match or on a
                ' failed read, such as a 500 ms timeout with err 3.
                Do While substr = ""
                    rcvdata = ReceiveSerialData()
                    If err <> 0 Then
                        Exit Do
                    End If
                    strsearch = cmode
                    substr = Getstr()
                Loop
                If (err = 0) Then
                    substr = ""
                    cmd = "I" + vbCr
                    SendSerialData(cmd)
                    Do While substr = ""
                        rcvdata = ReceiveSerialData()
                        If err <> 0 Then
                            Exit Do
                        End If
                        strsearch = pwmmodel
                        substr = Getstr()
                    Loop
                    ' An empty reply here means the last read failed, and the loop was left
                    ' through err.
                    If rcvdata = "" Then
                        Status.AppendText("Err " + Str(err))
                    Else
                        Status.Text() = "PWMC400 device found" + vbCrLf
                        connect = True
                        'Get serial no, hardware and software version number
                        strsearch = sernostr
                        ' Val in Getnum reads only the leading number of the rest of the reply,
                        ' e.g. "ser no=1234 hw=2" gives 1234.
                        strtocnvrt = Getstr()
                        serno = Getnum()
                        strsearch = hwverstr
                        strtocnvrt = Getstr()
                        hwver = Getnum()
                        strsearch = swverstr
                        strtocnvrt = Getstr()
                        swver = Getnum()
                        If (err = 0) Then
                            hwinfo.Text = "Serial No. " & Str(serno) & vbCrLf & "H/W Version No. " & Str(hwver) & vbCrLf & "S/W Version No. " & Str(swver) & vbCrLf
                            Me.OperateToolStripMenuItem1.Enabled = True
                            read_params()
                            ' read_params already ends with Getduty when err stays 0; this repeats
                            ' the duty read when SI is selected.
                            If SI.Checked = True Then
                                Getduty()
                            End If
                        End If
                    End If
                Else
                    ' Config mode was not confirmed, so the port is closed and err cleared, and
                    ' the next Connect starts again from a closed port.
                    SerialPort1.Close()
                    err = 0
                End If
            End If
        Else
            ' Bytes left over from earlier traffic are read off first so they are not matched
            ' against the "Config" search.
            If (SerialPort1.BytesToRead <> 0) Then
                rcvdata = ReceiveSerialData()
            End If
            substr = ""
            cmd = "C1" + vbCr
            SendSerialData(cmd)
            Do While substr = ""
                rcvdata = ReceiveSerialData()
                If err <> 0 Then
                    Exit Do
                End If
                strsearch = cmode
                substr = Getstr()
            Loop
            substr = ""
            cmd = "I" + vbCr
            SendSerialData(cmd)
            Do While substr = ""
                rcvdata = ReceiveSerialData()
                If err <> 0 Then
                    Exit Do
                End If
                strsearch = pwmmodel
                substr = Getstr()
            Loop
            ' Same parsing as the closed-port branch, except that a missing reply appends the
            ' error on a new line.
            If rcvdata = "" Then
                Status.AppendText(vbCrLf + "Err " + Str(err))
            Else
                Status.Text() = "PWMC400 device found" + vbCrLf
                connect = True
                'Get serial no, hardware and software version number
                strsearch = sernostr
                strtocnvrt = Getstr()
                serno = Getnum()
                strsearch = hwverstr
                strtocnvrt = Getstr()
                hwver = Getnum()
                strsearch = swverstr
                strtocnvrt = Getstr()
                swver = Getnum()
                If (err = 0) Then
                    hwinfo.Text = "Serial No. " & Str(serno) & vbCrLf & "H/W Version No. " & Str(hwver) & vbCrLf & "S/W Version No. " & Str(swver) & vbCrLf
                    Me.OperateToolStripMenuItem1.Enabled = True
                    read_params()
                    If SI.Checked = True Then
                        Getduty()
                    End If
                End If
            End If
        End If
    End Sub
    ' Open the serial port communication to the PWMC 400 which was selected by user from serial port menu
    Public Sub OpenSerialPort1(ByVal pname As String)
        ' 9600 baud, no parity, 8 data bits, 1 stop bit.
        SerialPort1.BaudRate = 9600
        SerialPort1.Parity = IO.Ports.Parity.None
        SerialPort1.DataBits = 8
        SerialPort1.StopBits = IO.Ports.StopBits.One
        SerialPort1.PortName = pname
        ' Bounds every ReadTo; a timeout raises TimeoutException, which ReceiveSerialData maps to
        ' err 3.
        SerialPort1.ReadTimeout = 500
        Try
            SerialPort1.Open()
        Catch UnAuth As UnauthorizedAccessException
            Status.Text = UnAuth.Message
            err = 1
        Catch IOEx As System.IO.IOException
            Status.Text = IOEx.Message
            err = 2
        Catch InEx As InvalidOperationException
            Status.Text = InEx.Message
            err = 3
        Catch argExpn As ArgumentOutOfRangeException
            Status.Text = argExpn.Message
            err = 4
        Catch argExpt As ArgumentException
            Status.Text = argExpt.Message
            err = 5
        Finally
        End Try

    End Sub
    ' Send data over serial link
    Friend Sub SendSerialData(ByVal data As String)
        ' Write does not append NewLine, so each command string carries its own vbCr.
        SerialPort1.NewLine = vbCr

        ' With the port closed nothing is sent and err keeps its previous value.
        If (SerialPort1.IsOpen = True) Then
            Try
                SerialPort1.Write(cmd)
                err = 0
            Catch AccessEx As AccessViolationException
                Status.Text = AccessEx.Message
                err = 1
            Catch IOEx As System.IO.IOException
                Status.Text = IOEx.Message
                err = 2
            Catch ex As Exception
                Status.Text = ex.Message
                err = 10
            End Try
        End If

    End Sub

    Private Sub PwmcConfigForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the port releases it so another program can open it.
        If (SerialPort1.IsOpen = True) Then
            SerialPort1.Close()
        End If
        APMPSEL.Close()
    End Sub
    ''' <summary>
    ''' Fills the COM menu from the system's serial port names and sets the control ranges that the
    ''' read-back clamps rely on.
    ''' </summary>
    Private Sub PwmcConfigForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' set serial port data structures
        Dim num As Integer = 0
        Dim i As Integer
        Dim port_name As String

        err = 0
        For Each port_name In My.Computer.Ports.SerialPortNames
            ListBox1.Items.Add(port_name)
            num = num + 1
        Next
        If (num <> 0) Then
            For i = 1 To num
                ' Adds the names in reverse: with num = 3, i = 1, 2, 3 adds ListBox1 items 2, 1,
                ' 0.
                COMPortSelectToolStripMenuItem.DropDownItems.Add(ListBox1.Items(num - i))
            Next
        End If
        Num_ports = COMPortSelectToolStripMenuItem.DropDownItems.Count
        If (num = 0) Then
            Portname = "None"
            Status.AppendText(vbCrLf + "No COM Ports available")
            Status.Text = "No COM Ports available"
        End If
        ' Reset in every case, so a port must be picked from the menu before Connect will open
        ' anything.
        Portname = "None"
        cmd = vbCr
        ' The 2 to 1000 range matches the clamp in Getfreq, and 0 to 100 for Startduty matches
        ' Getduty's 0 to 5000 clamp divided by 50.
        frequency.Maximum = 1000
        frequency.Minimum = 2
        Startduty.Maximum = 100
        Startduty.Minimum = 0
        connect = False
        cur_dir = System.IO.Directory.GetCurrentDirectory()
    End Sub
    ' Receive serial data returned by the PWMC 400
    Friend Function ReceiveSerialData() As Object
        ' ReadTo consumes the ">" prompt and drops it, so the result is the device text before it.
        ' On any exception msg stays "", and a closed port also gives "". Callers treat an empty
        ' reply as a failure.
        Dim Mesg As String = ""
        Dim msg As String = ""
        Dim numb_chars As Integer
        SerialPort1.NewLine = vbCr
        If (SerialPort1.IsOpen = True) Then
            Try
                msg = SerialPort1.ReadTo(">")
                err = 0
            Catch AccessEx As System.AccessViolationException
                Status.Text = AccessEx.Message
                err = 1
            Catch TimeEx As TimeoutException
                Status.Text = TimeEx.Message
                err = 3
            Catch ex As Exception
                Status.Text = ex.Message
                err = 10
            End Try
            numb_chars = SerialPort1.BytesToRead
            Mesg = Mesg + msg
        End If
        Return Mesg
    End Function
    ''' <summary>
    ''' Finds the key in strsearch inside rcvdata and returns all text after it, e.g. "hertz="
    ''' in "...hertz=400 ..." gives "400 ...". If the key is missing or an exception is raised,
    ''' the result is "" and err is 10.
    ''' </summary>
    Friend Function Getstr() As Object
        Dim strsubstr As String = ""
        strloc = 0
        Try
            strloc = Me.rcvdata.IndexOf(strsearch)
            If strloc < 0 Then
                err = 10
                Return ""
            End If
            ' Skips past the key, e.g. in "x hw=3" IndexOf("hw=") is 2, plus 3 gives 5, and
            ' Substring(5) is "3".
            strloc = strloc + Len(strsearch)
            strsubstr = rcvdata.Substring(strloc)
            err = 0
        Catch ex As Exception
            Status.Text = ex.Message
            err = 10
            strsubstr = ""
        End Try
        Return strsubstr
    End Function
    ''' <summary>
    ''' Val reads leading numeric text and stops at the first other character, so "400 analog" gives
    ''' 400 and "" gives 0. A missing key therefore reads as 0 with err reset to 0, and the Double
    ''' result is converted to Integer.
    ''' </summary>
    Friend Function Getnum() As Object
        Dim numval As Integer = 0
        Try
            numval = Val(strtocnvrt)
            err = 0
        Catch ex As Exception
            Status.Text = ex.Message
            err = 11
        End Try
        Return numval
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Button1 Click sets operatinal parameters to values in form.
        If (SerialPort1.IsOpen = True) Then
            If (connect = True) Then
                cmd = vbCr
                SendSerialData(cmd)
                rcvdata = ReceiveSerialData()
                strsearch = cmode
                substr = Getstr()
                ' No reply to the bare carriage return means config mode has to be entered
                ' again. The "C1" reply is read off before the next command.
                If rcvdata = "" Then
                    cmd = "C1" + vbCr
                    SendSerialData(cmd)
                    rcvdata = ReceiveSerialData()
                End If

                ' Str puts a leading space before non-negative numbers, so 400 Hz is sent as "H
                ' 400".
                cmd = "H" + Str(frequency.Value) + vbCr
                SendSerialData(cmd)
                rcvdata = ReceiveSerialData()
                ' Resolution codes: DC1per sends 50, DC05per sends 25, and otherwise (DC02per) 10.
                ' These are the dutyres values that read_params maps back.
                If DC1per.Checked = True Then
                    cmd = "V" & "50" + vbCr
                    SendSerialData(cmd)
                    rcvdata = ReceiveSerialData()
                ElseIf DC05per.Checked = True Then
                    cmd = "V" & "25" + vbCr
                    SendSerialData(cmd)
                    rcvdata = ReceiveSerialData()
                Else
                    cmd = "V" & "10" + vbCr
                    SendSerialData(cmd)
                    rcvdata = ReceiveSerialData()
                End If
                If AI.Checked = True Then
                    cmd = "A1" + vbCr
                    SendSerialData(cmd)
                    rcvdata = ReceiveSerialData()
                Else
                    cmd = "A0" + vbCr
                    SendSerialData(cmd)
                    rcvdata = ReceiveSerialData()
                End If
                If OUTNORM.Checked = True Then
                    cmd = "P0" + vbCr
                    SendSerialData(cmd)
                    rcvdata = ReceiveSerialData()
                Else
                    cmd = "P1" + vbCr
                    SendSerialData(cmd)
                    rcvdata = ReceiveSerialData()
                End If
                If EXIACT.Checked = True Then
                    cmd = "X1" + vbCr
                    SendSerialData(cmd)
                    rcvdata = ReceiveSerialData()
                Else
                    cmd = "X0" + vbCr
                    SendSerialData(cmd)
                    rcvdata = ReceiveSerialData()
                End If
                If SI.Checked = True Then
                    ' Startduty is a percentage scaled by 50, e.g. 40 is sent as "D 2000" and 100
                    ' as "D 5000". Getduty divides by the same factor.
                    cmd = "D" + Str(Startduty.Value * 50) + vbCr
                    SendSerialData(cmd)
                    rcvdata = ReceiveSerialData()
                End If
                ' "E" is sent after every setting. Each read resets err, so the status message
                ' reflects only this last exchange.
                cmd = "E" + vbCr
                SendSerialData(cmd)
                rcvdata = ReceiveSerialData()
                If (err = 0) Then
                    Status.Text() = "PWMC400 Configuration saved"
                Else
                    Status.Text() = "err" + Str(err)
                End If
            Else
                Status.Text() = "Device not available"
            End If
        Else
            ' 6 marks that the port was not open.
            err = 6
            Status.Text() = "Port not open"
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Button2 Click reads device parameters and sets response on control
        If (SerialPort1.IsOpen = True) Then
            If (connect = True) Then
                cmd = vbCr
                SendSerialData(cmd)
                rcvdata = ReceiveSerialData()
                strsearch = cmode
                substr = Getstr()
                ' Same probe as in Button1: with no reply to the bare carriage return, config mode
                ' is entered again before reading.
                If rcvdata = "" Then
                    cmd = "C1" + vbCr
                    SendSerialData(cmd)
                    rcvdata = ReceiveSerialData()
                End If
                ' read_params does nothing if err is already non-zero at this point.
                read_params()
            Else
                Status.Text() = "Device not available"
            End If
        Else
            err = 6
            Status.Text() = "Port not open"
        End If
    End Sub
    ''' <summary>
    ''' SI and AI are kept exclusive by hand, and the start duty can be edited only in SI mode,
    ''' matching read_params.
    ''' </summary>
    Private Sub SI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SI.Click
        SI.Checked = True
        AI.Checked = False
        Startduty.ReadOnly = False
    End Sub
    ''' <summary>
    ''' Sends "Q" once; the single reply holds all the setting keys, and each is parsed from it in
    ''' turn, so rcvdata must not be replaced until Getfreq has run.
    ''' </summary>
    Private Sub read_params()
        If (err = 0) Then
            cmd = "Q" + vbCr
            SendSerialData(cmd)
            rcvdata = ReceiveSerialData()
            If rcvdata = "" Then
                Status.Text() = "err" + Str(err)
            Else
                strsearch = anastr
                strtocnvrt = Getstr()
                temprb = Getnum()
                ' analog 0, or a missing key that Val reads as 0, selects SI; any other value
                ' selects AI.
                If temprb = 0 Then
                    AI.Checked = False
                    SI.Checked = True
                    Startduty.ReadOnly = False
                Else
                    AI.Checked = True
                    SI.Checked = False
                    Startduty.ReadOnly = True
                End If
                strsearch = drstr
                strtocnvrt = Getstr()
                temprb = Getnum()
                ' dutyres 10 selects DC02per and 50 selects DC1per; anything else, including 25,
                ' selects DC05per.
                If temprb = 10 Then
                    DC1per.Checked = False
                    DC02per.Checked = True
                    DC05per.Checked = False
                ElseIf temprb = 50 Then
                    DC1per.Checked = True
                    DC02per.Checked = False
                    DC05per.Checked = False
                Else
                    DC1per.Checked = False
                    DC02per.Checked = False
                    DC05per.Checked = True
                End If
                strsearch = outstr
                strtocnvrt = Getstr()
                temprb = Getnum()
                ' out act 0 means normal output; any other value means reversed.
                If temprb = 0 Then
                    OUTNORM.Checked = True
                    OUTREV.Checked = False
                Else
                    OUTNORM.Checked = False
                    OUTREV.Checked = True
                End If
                strsearch = exstr
                strtocnvrt = Getstr()
                temprb = Getnum()
                ' Only ext enl 1 counts as active; anything else, including a missing key, shows
                ' inactive.
                If temprb = 1 Then
                    EXIACT.Checked = True
                    EXIINACT.Checked = False
                Else
                    EXIACT.Checked = False
                    EXIINACT.Checked = True
                End If
                ' Getfreq parses "hertz=" from the same "Q" reply and sends no command of its own.
                If (err = 0) Then
                    Getfreq()
                    frequency.Enabled = True
                End If
            End If
            If (err = 0) Then
                ' Duty is read with a separate "D" exchange, so it runs after the "Q" reply has
                ' been fully used.
                Getduty()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each radio group is kept exclusive by its click handlers setting all of its buttons at once.
    ''' </summary>
    Private Sub DC1per_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DC1per.Click
        DC1per.Checked = True
        DC02per.Checked = False
        DC05per.Checked = False
    End Sub

    Private Sub DC05per_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DC05per.Click
        DC1per.Checked = False
        DC02per.Checked = False
        DC05per.Checked = True
    End Sub

    Private Sub DC02per_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DC02per.Click
        DC1per.Checked = False
        DC02per.Checked = True
        DC05per.Checked = False
    End Sub

    Private Sub OUTNORM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OUTNORM.Click
        OUTNORM.Checked = True
        OUTREV.Checked = False
    End Sub

    Private Sub OUTREV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OUTREV.Click
        OUTNORM.Checked = False
        OUTREV.Checked = True
    End Sub

    Private Sub EXIACT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXIACT.Click
        EXIACT.Checked = True
        EXIINACT.Checked = False
    End Sub

    Private Sub EXIINACT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXIINACT.Click
        EXIACT.Checked = False
        EXIINACT.Checked = True
    End Sub

    Private Sub AI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AI.Click
        AI.Checked = True
        SI.Checked = False
        Startduty.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Re-enters config mode if the bare carriage return gets no reply, reads the analog flag into
    ''' analogctl, then sends "c0" before showing Operate and hiding this form.
    ''' </summary>
    Private Sub OperateToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OperateToolStripMenuItem1.Click
        cmd = vbCr
        SendSerialData(cmd)
        rcvdata = ReceiveSerialData()
        strsearch = cmode
        substr = Getstr()
        If rcvdata = "" Then
            cmd = "C1" + vbCr
            SendSerialData(cmd)
            rcvdata = ReceiveSerialData()
        End If
        cmd = "Q" + vbCr
        SendSerialData(cmd)
        rcvdata = ReceiveSerialData()
        strsearch = anastr
        strtocnvrt = Getstr()
        temprb = Getnum()
        ' Only exactly 1 counts as analog here, while read_params treats any non-zero value as
        ' analog.
        If temprb = 1 Then
            analogctl = True
        Else
            analogctl = False
        End If
        cmd = "c0" + vbCr
        SendSerialData(cmd)
        rcvdata = ReceiveSerialData()
        Operate.Show()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' "D" with no argument queries the duty. The raw value is clamped to 0..5000 and divided by 50
    ''' to get percent, e.g. 6000 is clamped to 5000 and gives 100, and 1234 gives 24.68.
    ''' </summary>
    Private Sub Getduty()
        cmd = "D" + vbCr
        SendSerialData(cmd)
        rcvdata = ReceiveSerialData()
        If rcvdata = "" Then
            Status.Text() = "err" + Str(err)
        Else
            strsearch = dutystr
            strtocnvrt = Getstr()
            duty_rd = Getnum()
            If (duty_rd < 0) Then
                duty_rd = 0
            ElseIf (duty_rd > 5000) Then
                duty_rd = 5000
            End If
            duty_rd = duty_rd / 50
            Startduty.Value = duty_rd
        End If
    End Sub
    ''' <summary>
    ''' Sends no command and parses the current rcvdata, so it must run while that still holds the
    ''' "Q" reply. The value is clamped to 2..1000 because the control rejects values outside the
    ''' range set in Load, e.g. 0 becomes 2.
    ''' </summary>
    Private Sub Getfreq()
        strsearch = freqstr
        strtocnvrt = Getstr()
        freq_rd = Getnum()
        If freq_rd < 2 Then
            freq_rd = 2
        ElseIf freq_rd > 1000 Then
            freq_rd = 1000
        End If
        frequency.Value = freq_rd
        frequency.Refresh()
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        pgmHelp.Show()
    End Sub

    ''' <summary>
    ''' Compares each menu entry's text with the clicked item, marks the match with image 0 and the
    ''' rest with image 1, and records the match as Portname for Connect.
    ''' </summary>
    Private Sub COMPortSelectToolStripMenuItem_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles COMPortSelectToolStripMenuItem.DropDownItemClicked
        Dim str1 As String
        Dim i As Integer

        str1 = e.ClickedItem.Text
        For i = 0 To Num_ports - 1
            If COMPortSelectToolStripMenuItem.DropDownItems(i).ToString = str1 Then
                COMPortSelectToolStripMenuItem.DropDownItems(i).Image = ImageList1.Images(0)
                Port = True
                Portname = str1
            Else
                COMPortSelectToolStripMenuItem.DropDownItems(i).Image = ImageList1.Images(1)
            End If

        Next
    End Sub

End Class
