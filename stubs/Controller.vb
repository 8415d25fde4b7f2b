' Stand-in for the PWMC400, PWMC402 and PWMC205 controllers (devices), not the real firmware: it
' keeps a controller's settings and answers each command line of shared/device-protocol.md from
' them, so that what is set is what is read back.
Imports System.Globalization

Public Class Controller
    Public ReadOnly Model As String
    Public Serial As Integer
    Public Hardware As Integer
    Public Software As String
    Public Frequency As Decimal
    Public Duty As Decimal
    Public DutyResolution As Decimal = 50
    Public AnalogSource As Boolean
    Public ReverseOutput As Boolean
    Public ExternalEnable As Boolean
    Public ConfigMode As Boolean
    Public LoadStatus As String = "OK"
    Public PolarityHigh As Boolean
    Public PwmOn As Boolean
    Public DigitalInput As Boolean
    Public PeakOn As Boolean
    Public PeakFrequency As Decimal = 1000
    Public PeakDuty As Decimal = 80
    Public PeakTime As Decimal = 10
    ''' <summary>While set, no command is answered, as with the cable pulled.</summary>
    Public Unplugged As Boolean
    ''' <summary>The settings as they stood at the last save command (E or CFN).</summary>
    Public Saved As Controller

    Public Sub New(ByVal model As String, ByVal serial As Integer, ByVal hardware As Integer, ByVal software As String)
        Me.Model = model
        Me.Serial = serial
        Me.Hardware = hardware
        Me.Software = software
        Select Case model
            Case "400" : Frequency = 100 : Duty = 2500
            Case "402" : Frequency = 250 : Duty = 500
            Case "205" : Frequency = 1000 : Duty = 50
            Case Else : Throw New ArgumentException("model must be 400, 402 or 205")
        End Select
    End Sub

    ''' <summary>
    ''' The whole reply to one command (sent without its carriage return); "" for no reply, as a
    ''' PWMC400 gives to a bare carriage return out of config mode.
    ''' </summary>
    Public Function Answer(ByVal command As String) As String
        SyncLock Me
            If Unplugged OrElse (Model = "400" AndAlso command = "" AndAlso Not ConfigMode) Then Return ""
            Select Case Model
                Case "400" : Return Answer400(command) & vbCrLf & ">"
                Case "402" : Return Answer402(command) & vbCrLf & ">"
                Case Else : Return Answer205(command) & "*"
            End Select
        End SyncLock
    End Function

    Private Function Answer400(ByVal c As String) As String
        Select Case c.ToUpper()
            Case "" : Return "Config"
            Case "C1" : ConfigMode = True : Return "Config"
            Case "C0" : ConfigMode = False : Return ""
            Case "I" : Return "PWMC400 ser no=" & Serial & " hw=" & Hardware & " sw=" & Software
            Case "Q"
                Return "analog =" & Flag(AnalogSource) & vbCrLf & "dutyres=" & DutyResolution & vbCrLf & "out act=" & Flag(ReverseOutput) &
                    vbCrLf & "ext enl=" & Flag(ExternalEnable) & vbCrLf & "hertz=" & Frequency
            Case "D" : Return "Duty=" & Duty
            Case "E" : Save() : Return ""
            Case "V10", "V25", "V50" : DutyResolution = Val(c.Substring(1)) : Return ""
            Case "A0", "A1" : AnalogSource = c.EndsWith("1") : Return ""
            Case "P0", "P1" : ReverseOutput = c.EndsWith("1") : Return ""
            Case "X0", "X1" : ExternalEnable = c.EndsWith("1") : Return ""
        End Select
        Select Case c.Substring(0, 1).ToUpper()
            Case "D" : Return Setting(Duty, c.Substring(1), 0, 5000, 0)
            Case "H" : Return Setting(Frequency, c.Substring(1), 2, 1000, 0)
        End Select
        Return "Error"
    End Function

    Private Function Answer402(ByVal c As String) As String
        Select Case c.ToUpper()
            Case "I" : Return "PWMC402 ser no=" & Serial & " hw=" & Hardware & " sw=" & Software
            Case "Q" : Return "duty =" & Duty & vbCrLf & "freq =" & Frequency & vbCrLf & "Status = " & LoadStatus
            Case "H" : Return "Freq=" & Frequency
            Case "E" : Save() : Return ""
            Case "" : Return "Error"
        End Select
        Select Case c.Substring(0, 1).ToUpper()
            Case "H" : Return Setting(Frequency, c.Substring(1), 10, 1500, 0)
            Case "D" : Return Setting(Duty, c.Substring(1), 0, 1000, 0)
        End Select
        Return "Error"
    End Function

    Private Function Answer205(ByVal c As String) As String
        Select Case c.ToUpper()
            Case "I" : Return "PWMC205 rev " & Software & " (stand-in)" & vbCrLf & "Serial Number =" & Serial
            Case "S", "E" : PwmOn = (c.ToUpper() = "E") : Return ""
            Case "A0" : Return ""
            Case "M0", "M1" : DigitalInput = c.EndsWith("1") : Return ""
            Case "P0", "P1" : PolarityHigh = c.EndsWith("1") : Return ""
            Case "Y0", "Y1" : PeakOn = c.EndsWith("1") : Return ""
            Case "CFN" : Save() : Return ""
            Case "R"
                Return "Frequency  =" & Frequency & vbCrLf & "Duty Cycle =" & Tenths(Duty) & vbCrLf &
                    "Polarity = " & If(PolarityHigh, "H", "L") & vbCrLf & "Mode = " & If(PwmOn, "Run", "Stop")
            Case "Y"
                ' The mode word is last, with nothing after it before the terminator.
                Return "PNH Peak Frequency   = " & PeakFrequency & vbCrLf & "PNH Peak Duty Cycle  =" & Tenths(PeakDuty) & vbCrLf &
                    "PNH Peak Time(msec)  =" & Tenths(PeakTime) & vbCrLf & "PNH Mode =" & If(PeakOn, "ON", "OFF")
            Case "" : Return "Error"
        End Select
        If c.Length > 2 Then
            Select Case c.Substring(0, 2).ToUpper()
                Case "YF" : Return Setting(PeakFrequency, c.Substring(2), 100, 25000, 0)
                Case "YD" : Return Setting(PeakDuty, c.Substring(2), 0, 100, 1)
                Case "YT" : Return Setting(PeakTime, c.Substring(2), 0.1D, 5000, 1)
            End Select
        End If
        Select Case c.Substring(0, 1).ToUpper()
            Case "F" : Return Setting(Frequency, c.Substring(1), 1, 25000, 0)
            Case "D" : Return Setting(Duty, c.Substring(1), 0, 100, 1)
        End Select
        Return "Error"
    End Function

    ''' <summary>Sets value from the number in text when it lies in the range; "Error" otherwise.</summary>
    Private Function Setting(ByRef value As Decimal, ByVal text As String, ByVal low As Decimal, ByVal high As Decimal, ByVal decimals As Integer) As String
        Dim number As Decimal = Math.Round(CDec(Val(text)), decimals)
        If text.Trim() = "" OrElse number < low OrElse number > high Then Return "Error"
        value = number
        Return ""
    End Function

    Private Sub Save()
        Saved = CType(MemberwiseClone(), Controller)
    End Sub

    Private Shared Function Flag(ByVal value As Boolean) As String
        Return If(value, "1", "0")
    End Function

    Private Shared Function Tenths(ByVal value As Decimal) As String
        Return value.ToString("0.0", CultureInfo.InvariantCulture)
    End Function
End Class
