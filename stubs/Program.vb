' Stand-in for the PWMC400, PWMC402 and PWMC205 controllers (devices), not the real product.
' Usage: DeviceStub.exe <400|402|205> <port name, e.g. /dev/ttyUSB40> [serial no] [hw version] [sw version or PWMC205 rev]
Module Program
    Function Main(ByVal args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: DeviceStub.exe <400|402|205> <port name> [serial no] [hw version] [sw version or rev]")
            Return 2
        End If
        Dim serial As Integer = If(args.Length > 2, CInt(args(2)), 1001)
        Dim hardware As Integer = If(args.Length > 3, CInt(args(3)), 1)
        Dim software As String = If(args.Length > 4, args(4), If(args(0) = "205", "3.2", "1"))
        Dim port As New PseudoSerialPort(args(1), New Controller(args(0), serial, hardware, software))
        AddHandler Console.CancelKeyPress, Sub() port.Remove()
        Console.WriteLine("PWMC" & args(0) & " stand-in on " & args(1) & ", serial no " & serial & ", hw " & hardware & ", sw " & software)
        port.Serve()
        Return 0
    End Function
End Module
