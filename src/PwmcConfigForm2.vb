Imports System.IO.Ports
Imports System.IO

''' <summary>
''' Main form. Each exchange with the controller is a one-letter command ending in a carriage
''' return. The reply is read up to the device's "&gt;" prompt.
''' </summary>
Public Class PwmcConfigForm2
    Public Const sernostr As String = "ser no="
    Public Const hwverstr As String = "hw="
    Public Const swverstr As String = "sw="
    Public Const freqstr As String = "Freq="
    Public Const frqstr As String = "freq ="
    Public Const dcstr As String = "duty ="
    Public Const dutystr As String = "Duty="
    Public Const statstr As String = "Status ="
    Public Const okstr As String = "OK"
    Public Const fusestr As String = "Check Fuse"
    Public Const loadstr As String = "Open Load"
    Dim Port As Boolean
    Dim rng_val, connect As Boolean
    ''' <summary>
    ''' rcvdata, strsearch and strtocnvrt carry the reply and search text into Getstr and Getnum, so
    ''' each parse step must set them before the call.
    ''' </summary>
    Dim Portname, cmd, rcvdata As String, cur_dir As String = ""
    ''' <summary>
    ''' err holds the code from the latest step: 1-5 on open, 1-3 on send or receive, 6 port not
    ''' open, 10 text not extracted, 11 not converted. Each successful step resets it to 0, so a
    ''' check sees only the most recent step.
    ''' </summary>
    Dim err, stat, Num_ports As Integer
    Dim strsearch, strtocnvrt As String
    Dim strloc, serno, hwver, swver As Integer
    Dim numloc, freq_rd, duty_rd As Integer
    Dim rng_rd As Integer
    Friend yes_click As Boolean = False
    Private textbox1 As System.Windows.Forms.TextBox

    Private Sub AboutGALLENEXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutGALLENEXToolStripMenuItem.Click
        AboutBox.Show()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        APMPSEL.Close()
        Me.Close()
    End Sub
    'This routine checks for a comm port and establishes a connection
    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click
        If (Me.SerialPort1.IsOpen = False) Then
            Status.Text = "Connecting ..."
            OpenSerialPort1(Portname)
            ' "I" asks for identity. The reply carries "ser no=", "hw=" and "sw=" fields.
            cmd = "I" & vbCr
            SendSerialData(cmd)
            ' An empty reply means the port did not open or ReadTo timed out; err then holds the
            ' cause.
            rcvdata = ReceiveSerialData()  'Gets a response; if none then no comm
            If rcvdata = "" Then
                Status.Text = "Err " & Str(err)
                SerialPort1.Close()
                ' Cleared so the next attempt starts with no error code.
                err = 0
            Else
                Status.Text = "PWMC402 device found" & vbCrLf
                connect = True
                strsearch = sernostr
                strtocnvrt = Getstr()
                serno = Getnum()
                strsearch = hwverstr
                strtocnvrt = Getstr()
                hwver = Getnum()
                strsearch = swverstr
                strtocnvrt = Getstr()
                swver = Getnum()
                ' err here is the value left by the last Getnum call.
                If err = 0 Then
                    hwinfo.Text = "Serial No. " & Str(serno) & vbCrLf & "H/W Version No. " & Str(hwver) & vbCrLf & "S/W Version No. " & Str(swver)
                    get_params()
                    Me.OperateToolStripMenuItem.Enabled = True
                    Me.ReadToolStripMenuItem.Enabled = True
                    Me.SaveToolStripMenuItem.Enabled = True
                End If
            End If
        Else
            ' The port is already open. Controls go back to their minimums and any pending reply
            ' is drained before identifying again.
            frequency.Value = 10
            dutycycle.Value = 0
            If SerialPort1.BytesToRead <> 0 Then
                rcvdata = ReceiveSerialData()
            End If
            ' If nothing was pending, rcvdata still holds the last reply, so an earlier successful
            ' exchange lets this path query again.
            If rcvdata = "" Then
                Status.Text = "Err " & Str(err) & vbCrLf
            Else
                cmd = "I" & vbCr
                SendSerialData(cmd)
                rcvdata = ReceiveSerialData()  'Gets a response; if none then no comm
                If rcvdata = "" Then
                    Status.Text = "Err " & Str(err) & vbCrLf
                Else
                    Status.Text = "PWMC402 device found" & vbCrLf
                    connect = True
                    strsearch = sernostr
                    strtocnvrt = Getstr()
                    serno = Getnum()
                    strsearch = swverstr
                    strtocnvrt = Getstr()
                    swver = Getnum()
                    If err = 0 Then
                        ' This path parses no "hw=" field, so no hardware version is shown.
                        hwinfo.Text = "Serial No. " & Str(serno) & vbCrLf & "S/W Version No. " & Str(swver)
                        get_params()
                        Me.OperateToolStripMenuItem.Enabled = True
                        Me.ReadToolStripMenuItem.Enabled = True
                        Me.SaveToolStripMenuItem.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub
    'This routine establishes a COM Port
    Public Sub OpenSerialPort1(ByVal pname As String)
        ' 9600 baud, no parity, 8 data bits, 1 stop bit. The 500 ms timeout replaces the
        ' designer's 2500 ms and bounds each ReadTo.
        Me.SerialPort1.BaudRate = 9600
        Me.SerialPort1.Parity = Parity.None
        Me.SerialPort1.DataBits = 8
        Me.SerialPort1.StopBits = StopBits.One
        Me.SerialPort1.PortName = pname
        Me.SerialPort1.ReadTimeout = 500
        ' The ArgumentOutOfRangeException handler must stay ahead of the ArgumentException one. It
        ' derives from it and would otherwise never be reached.
        Try
            Me.SerialPort1.Open()
        Catch ex As UnauthorizedAccessException
            'Permission to communicate with the serial port was denied by
            'an access control list.
            Me.Status.Text = ex.Message & vbCrLf
            err = 1
        Catch ex As System.IO.IOException
            'The serial port object could not be initialized with the serial
            'port specified in the PortName property.
            Me.Status.Text = ex.Message & vbCrLf
            err = 2
        Catch ex As System.InvalidOperationException
            'The serial port is not in a valid state.
            Me.Status.Text = ex.Message & vbCrLf
            err = 3
        Catch ex As System.ArgumentOutOfRangeException
            'The Timeout value is less than or equal to zero or greater
            'than Integer.MaxValue.
            Me.Status.Text = ex.Message & vbCrLf
            err = 4
        Catch ex As System.ArgumentException
            'The file type of the serial port is not supported.
            Me.Status.Text = ex.Message & vbCrLf
            err = 5
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' The text written is Me.cmd, so callers set cmd first.
    ''' </summary>
    Public Sub SendSerialData(ByVal data As String)
        ' Write does not append NewLine, so every command carries its own carriage return.
        Me.SerialPort1.NewLine = vbCr
        ' With the port closed nothing is sent and err is left as it was.
        If SerialPort1.IsOpen Then
            Try
                Me.SerialPort1.Write(Me.cmd)
                err = 0
            Catch ex As System.AccessViolationException
                'An attempt was made to access address outside the acceptable
                'range of the central processor unit (CPU)
                Me.Status.Text = ex.Message & vbCrLf
                err = 1
            Catch ex As System.IO.IOException
                'The specified port in not open in PortName property.
                Me.Status.Text = ex.Message & vbCrLf
                err = 2
            End Try
        End If
    End Sub
    Private Sub PwmcConfigForm2_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Check that the serial port object is currently open
        If SerialPort1.IsOpen = True Then
            SerialPort1.Close() 'Close port if open when form is closed
        End If
        APMPSEL.Close()
    End Sub
    'Upon form load, this routine constructs the menu for COM ports
    Private Sub PwmcConfigForm2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        err = 0
        Dim port_count As Integer
        ' Names are collected in the hidden ListBox1, then added to the menu last to first. For
        ' example, COM1, COM3 appear as COM3, COM1.
        For Each sp As String In My.Computer.Ports.SerialPortNames
            ListBox1.Items.Add(sp)
            port_count += 1
        Next
        If port_count <> 0 Then
            For i As Integer = 1 To port_count
                Me.COMPortSelectToolStripMenuItem.DropDownItems.Add(Me.ListBox1.Items(port_count - i))
            Next
        End If
        ' Num_ports bounds the search in the COM port menu handler.
        Num_ports = Me.COMPortSelectToolStripMenuItem.DropDownItems.Count
        If port_count = 0 Then
            Portname = "None"
            Status.AppendText(vbCrLf & "No COM Ports available")
            Status.Text = "No COM Ports available"
        End If
        err = 0
        Port = False
        ' Portname is reset here even when ports exist, so Connect needs a port picked from the
        ' menu first.
        Portname = "None"
        cmd = vbCr
        frequency.Enabled = False
        frequency.Maximum = 1500
        frequency.Minimum = 10
        dutycycle.Enabled = False
        connect = False
        stat = 0                    'If stat = 0, all ok; 1, check fuse; 2 check load
        cur_dir = Directory.GetCurrentDirectory()
    End Sub
    'This routine Receives serial data and returns a character set
    ' If none found, it returns a null
    Public Function ReceiveSerialData() As Object
        Dim bytes As Integer
        Dim outstr As String = ""
        Dim instr As String = ""

        Me.SerialPort1.NewLine = vbCr
        If Me.SerialPort1.IsOpen Then
            Try
                instr = SerialPort1.ReadTo(">")    'Receives till a ">" is encountered
                err = 0
            Catch ex As System.AccessViolationException
                'An attempt was made to access address outside the acceptable
                'range of the central processor unit (CPU)
                Me.Status.Text = ex.Message & vbCrLf
                err = 1
            Catch ex As System.IO.IOException
                'The specified port in not open in PortName property.
                Me.Status.Text = ex.Message & vbCrLf
                err = 2
            Catch ex As System.TimeoutException
                'The function exceeded the processing time.
                Me.Status.Text = ex.Message & vbCrLf
                err = 3
            End Try
            bytes = Me.SerialPort1.BytesToRead
            outstr = outstr + instr
        End If

        Return outstr
    End Function
    'This routine extracts a string given a search string
    Private Function Getstr() As Object
        Dim outstr As String = ""
        Dim temploc As Integer

        Try
            temploc = Me.rcvdata.IndexOf(strsearch)
            If temploc < 0 Then
                'The search string is not in the reply.
                err = 10
                Return outstr
            End If
            temploc += Len(strsearch)
            outstr = Me.rcvdata.Substring(temploc)
            err = 0
        Catch ex As Exception
            'The function is unable to extract the string.
            Me.Status.Text = ex.Message & vbCrLf
            err = 10
        End Try

        Return outstr
    End Function
    'This routine converts a given string into an integer
    Private Function Getnum() As Object
        Dim outval As Integer = 0

        Try
            outval = Val(Me.strtocnvrt)
            err = 0
        Catch ex As System.ArgumentException
            'The given string can not be converted
            Me.Status.Text = ex.Message & vbCrLf
            err = 11
        End Try

        Return outval
    End Function

    'These routines are the Menu routines
    Private Sub ReadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadToolStripMenuItem.Click
        If SerialPort1.IsOpen Then
            Status.Focus()
            get_params()
        End If
    End Sub
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If SerialPort1.IsOpen Then
            cmd = "E" & vbCr
            SendSerialData(cmd)
            rcvdata = ReceiveSerialData()
            If err = 0 Then
                Me.Status.Text = "Current Configuration Saved" & vbCrLf
            Else
                Status.Text = "Err " & Str(err) & vbCrLf
            End If
        Else
            err = 6
            Status.Text = "Port not open" & vbCrLf
        End If
    End Sub


    'Start of code to write parameters

    Private Sub Set_F_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_F.Click
        If SerialPort1.IsOpen Then
            If (connect = True) Then    'This only sets a parameter when a device is available
                ' Frequency 250 sends "H250". The bare "H" that follows reads back the value the
                ' device applied, labelled "Freq=".
                cmd = "H" & Format(frequency.Value, "0") & vbCr 'Frequency is requested in integer Hz
                SendSerialData(cmd)
                rcvdata = ReceiveSerialData()
                cmd = "H" & vbCr
                SendSerialData(cmd)
                rcvdata = ReceiveSerialData()
                If rcvdata = "" Then
                    Status.Text = "Err " & Str(err) & vbCrLf
                Else
                    strsearch = freqstr
                    strtocnvrt = Getstr()
                    freq_rd = Getnum()
                    ' Clamped to the control's 10-1500 range, because setting Value outside
                    ' Minimum or Maximum throws.
                    If freq_rd < 10 Then
                        freq_rd = 10
                    ElseIf freq_rd > 1500 Then
                        freq_rd = 1500
                    End If
                    frequency.Value = freq_rd
                End If
            Else
                Status.Text = "Device not available" & vbCrLf
            End If
        Else
            err = 6
            Status.Text = "Port not open" & vbCrLf
        End If
    End Sub

    'End of routines that send parameters
    'Start of routines that read parameters
    'Freq set directly to the integer value
    'Duty set to the integer value; but it is often a fractional value

    Private Sub get_params()
        Dim status_string As String = ""

        If SerialPort1.IsOpen Then
            ' The "Q" reply uses the labels "duty =", "freq =" and "Status =", which differ from
            ' the "Freq=" label in the "H" reply.
            cmd = "Q" & vbCr
            SendSerialData(cmd)
            rcvdata = ReceiveSerialData()
            If rcvdata = "" Then
                Status.Text = "Err " & Str(err) & vbCrLf
            Else
                strsearch = dcstr
                strtocnvrt = Getstr()
                ' Duty arrives in tenths of a percent: 455 means 45.5%. A 0 or 1000 while the control
                ' held another value means the device clamped the output.
                duty_rd = Getnum()
                If duty_rd = 0 And dutycycle.Value * 10 <> 0 Then
                    Status.Text = "Output forced to 0%" & vbCrLf
                    ' "/" is floating division, so 455 / 10 gives 45.5, not 45.
                    dutycycle.Value = duty_rd / 10
                ElseIf duty_rd = 1000 And dutycycle.Value * 10 <> 1000 Then
                    Status.Text = "Output forced to 100%" & vbCrLf
                    dutycycle.Value = duty_rd / 10
                Else
                    dutycycle.Value = duty_rd / 10
                End If
                dutycycle.Refresh()
                strsearch = frqstr
                strtocnvrt = Getstr()
                freq_rd = Getnum()
                ' Values outside 10-1500 are held to the control's Minimum or Maximum.
                If freq_rd < 10 Then
                    frequency.Value = 10
                ElseIf freq_rd > 1500 Then
                    frequency.Value = 1500
                Else
                    frequency.Value = freq_rd
                End If
                strsearch = statstr
                strtocnvrt = Getstr()
                ' Skips the one character after "Status =". The lengths 2, 9 and 10 match "OK", "Open
                ' Load" and "Check Fuse"; Mid takes what there is of a shorter text.
                status_string = Mid(strtocnvrt, 2, 2)
                If status_string = okstr Then
                    stat = 0
                Else
                    status_string = Mid(strtocnvrt, 2, 9)
                    If status_string = loadstr Then
                        stat = 2
                    Else
                        status_string = Mid(strtocnvrt, 2, 10)
                        If status_string = fusestr Then
                            stat = 1
                        End If
                    End If
                End If
                If stat = 1 Then
                    Status.Text = "Check Fuse" & vbCrLf
                ElseIf stat = 2 Then
                    Status.Text = "Check Load" & vbCrLf
                Else
                    Status.Text = "Parameters read and updated" & vbCrLf
                End If
            End If
        Else
            err = 6
            Status.Text = "Port not open" & vbCrLf
        End If
        ' The controls are enabled only if the last step left err at 0.
        If err = 0 Then
            frequency.Enabled = True
            dutycycle.Enabled = True
        End If
    End Sub

    Private Sub Set_D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_D.Click
        If SerialPort1.IsOpen Then
            If (connect = True) Then    'This only sets a parameter when a device is available
                ' 45.5% is sent as "D455". The control holds tenths, so the "0" format yields an
                ' exact integer.
                cmd = "D" & Format(dutycycle.Value * 10, "0") & vbCr 'Duty cycle is requested in integer
                SendSerialData(cmd)
                rcvdata = ReceiveSerialData()
                ' The read-back runs only if the set command's exchange left err at 0.
                If err = 0 Then
                    cmd = "Q" & vbCr
                    SendSerialData(cmd)
                    rcvdata = ReceiveSerialData()
                    If rcvdata = "" Then
                        Status.Text = "Err " & Str(err) & vbCrLf
                    Else
                        strsearch = dcstr
                        strtocnvrt = Getstr()
                        duty_rd = Getnum()
                        If duty_rd = 0 And dutycycle.Value * 10 <> 0 Then
                            Status.Text = "Output forced to 0%" & vbCrLf
                            dutycycle.Value = duty_rd / 10
                        ElseIf duty_rd = 1000 And dutycycle.Value * 10 <> 1000 Then
                            Status.AppendText("Output forced to 100%" & vbCrLf)
                            Status.Text = "Output forced to 100%" & vbCrLf
                            dutycycle.Value = duty_rd / 10
                        Else
                            dutycycle.Value = duty_rd / 10
                        End If
                    End If
                End If
            Else
                Status.Text = "Device not available" & vbCrLf
            End If
        Else
            err = 6
            Status.Text = "Port not open" & vbCrLf
        End If
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        pgmHelp.Show()
    End Sub

    'This routine selects the COM port clicked in the menu
    Private Sub COMPortSelectToolStripMenuItem_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles COMPortSelectToolStripMenuItem.DropDownItemClicked
        ' Items are plain strings, so an item's ToString matches the clicked text. The loop stops
        ' at the first match, leaving Portname set to that port.
        Dim item_str As String
        item_str = e.ClickedItem.Text
        For i As Integer = 0 To Num_ports - 1
            If Me.COMPortSelectToolStripMenuItem.DropDownItems(i).ToString() = item_str Then
                Port = True
                Portname = item_str
                Exit For
            Else
                Portname = "none"
            End If
        Next
    End Sub
End Class
