' Part of the controller stand-in, not the real device: a pseudo-terminal that plays the serial
' line. Its slave end is linked under a port name such as /dev/ttyUSB40, so that the forms list
' and open it; every carriage-return-ended command read from the master end is answered by a
' Controller.
Imports System.Runtime.InteropServices
Imports System.Text

Public Class PseudoSerialPort
    Private Declare Function posix_openpt Lib "libc" (ByVal flags As Integer) As Integer
    Private Declare Function grantpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function unlockpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function ptsname Lib "libc" (ByVal fd As Integer) As IntPtr
    Private Declare Function symlink Lib "libc" (ByVal target As String, ByVal linkpath As String) As Integer
    Private Declare Function unlink Lib "libc" (ByVal path As String) As Integer
    Private Declare Function OpenFile Lib "libc" Alias "open" (ByVal path As String, ByVal flags As Integer) As Integer
    Private Declare Function ReadFile Lib "libc" Alias "read" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    Private Declare Function WriteFile Lib "libc" Alias "write" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100

    Public ReadOnly PortName As String
    Public ReadOnly Device As Controller
    Private ReadOnly master As Integer

    ''' <summary>Opens the pseudo-terminal and links portName to its slave end.</summary>
    Public Sub New(ByVal portName As String, ByVal device As Controller)
        Me.PortName = portName
        Me.Device = device
        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Throw New InvalidOperationException("no pseudo-terminal: error " & Marshal.GetLastWin32Error())
        End If
        Dim slave As String = Marshal.PtrToStringAnsi(ptsname(master))
        unlink(portName)
        If symlink(slave, portName) <> 0 Then Throw New InvalidOperationException("cannot link " & portName & " to " & slave)
        ' Held open, so that the master end keeps working while the program has the port closed.
        OpenFile(slave, O_RDWR Or O_NOCTTY)
    End Sub

    ''' <summary>Answers commands until the process ends.</summary>
    Public Sub Serve()
        Dim buffer(255) As Byte
        Dim line As New StringBuilder()
        Do
            Dim count As Integer = ReadFile(master, buffer, New IntPtr(buffer.Length)).ToInt32()
            If count <= 0 Then
                Threading.Thread.Sleep(50)
                Continue Do
            End If
            For i As Integer = 0 To count - 1
                Dim c As Char = Chr(buffer(i))
                If c = vbCr Then
                    Dim reply As Byte() = Encoding.ASCII.GetBytes(Device.Answer(line.ToString()))
                    WriteFile(master, reply, New IntPtr(reply.Length))
                    line.Clear()
                ElseIf c <> vbLf Then
                    line.Append(c)
                End If
            Next
        Loop
    End Sub

    ''' <summary>Serves on a background thread, for a program that goes on with other work.</summary>
    Public Sub Start()
        Dim worker As New Threading.Thread(AddressOf Serve)
        worker.IsBackground = True
        worker.Start()
    End Sub

    ''' <summary>Removes the port name's link.</summary>
    Public Sub Remove()
        unlink(PortName)
    End Sub
End Class
