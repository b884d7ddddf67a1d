''' <summary>
''' A stand-in for the USB relay board, for running the panel where no board can be had. It opens a
''' pseudo-terminal, links a serial-port name to it and answers the panel's commands there, keeping
''' its relay states and working mode as the board does. Its arguments: the port name (default
''' /dev/ttyUSB0) and the readings that the board presents, as name=value:
''' coil (tenths of a volt, default 120), fw (firmware version, default 10; left empty, the reply
''' is the module id alone), inputs (input bits, default 0, &amp;H05 allowed), temp, humid and
''' light (texts, defaults 25.0, 50 and 300).
''' </summary>
Module RelayBoard

    Const O_RDWR As Integer = 2
    Const O_NOCTTY As Integer = &H100
    ''' <summary>The module id sent before the firmware version; the panel does not show it.</summary>
    Const MODULE_ID As Byte = 16

    <DllImport("libc", SetLastError:=True)>
    Private Function posix_openpt(flags As Integer) As Integer
    End Function
    <DllImport("libc")>
    Private Function grantpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")>
    Private Function unlockpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")>
    Private Function ptsname(fd As Integer) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function open(path As String, flags As Integer) As Integer
    End Function
    <DllImport("libc")>
    Private Function tcgetattr(fd As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc")>
    Private Sub cfmakeraw(termios As Byte())
    End Sub
    <DllImport("libc")>
    Private Function tcsetattr(fd As Integer, action As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc")>
    Private Function unlink(path As String) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function symlink(target As String, path As String) As Integer
    End Function
    <DllImport("libc")>
    Private Function read(fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")>
    Private Function write(fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    End Function

    Dim master As Integer

    Function Main(args As String()) As Integer
        Dim port = "/dev/ttyUSB0"
        Dim readings As New Dictionary(Of String, String) From {
            {"coil", "120"}, {"fw", "10"}, {"inputs", "0"}, {"temp", "25.0"}, {"humid", "50"}, {"light", "300"}}
        For Each arg In args
            Dim pair = arg.Split("="c)
            If pair.Length = 1 Then
                port = arg
            Else
                readings(pair(0)) = pair(1)
            End If
        Next

        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Console.Error.WriteLine("no pseudo-terminal: error " & Marshal.GetLastWin32Error())
            Return 1
        End If
        Dim slaveName = Marshal.PtrToStringAnsi(ptsname(master))
        ' Held open here, so the panel can close the port and open it again.
        Dim slave = open(slaveName, O_RDWR Or O_NOCTTY)
        Dim termios(63) As Byte
        tcgetattr(slave, termios)
        cfmakeraw(termios)
        tcsetattr(slave, 0, termios)
        unlink(port)
        If symlink(slaveName, port) <> 0 Then
            Console.Error.WriteLine("cannot link " & port & ": error " & Marshal.GetLastWin32Error())
            Return 1
        End If
        Console.WriteLine("Relay board on " & port & " (" & slaveName & ")")

        Dim mode As Byte = &H42
        Dim relays As Integer = 0
        Do
            Dim command = ReadByte()
            Select Case command
                Case -1
                    Return 1
                Case &H5D
                    Send(CByte(readings("coil")))
                Case &H43
                    Send(mode)
                Case &H41, &H42
                    mode = command
                Case &H5A
                    If readings("fw") = "" Then
                        Send(MODULE_ID)
                    Else
                        Send(MODULE_ID, CByte(readings("fw")))
                    End If
                Case &H4E
                    Send(CByte(readings("inputs")))
                Case &H5B
                    Send(relays)
                Case &H64
                    relays = &HFF
                Case &H6E
                    relays = 0
                Case &H65 To &H6C
                    relays = relays Or (1 << (command - &H65))
                Case &H6F To &H76
                    relays = relays And Not (1 << (command - &H6F))
                Case &H5C
                    relays = ReadByte()
                Case &H62
                    SendLine(readings("temp"))
                Case &H91
                    SendLine(readings("humid"))
                Case &H90
                    SendLine(readings("light"))
            End Select
        Loop
    End Function

    ''' <summary>The next byte the panel sent, or -1 when the terminal fails.</summary>
    Private Function ReadByte() As Integer
        Dim buffer(0) As Byte
        If read(master, buffer, New IntPtr(1)).ToInt64() <> 1 Then Return -1
        Return buffer(0)
    End Function

    Private Sub Send(ParamArray reply As Byte())
        write(master, reply, New IntPtr(reply.Length))
    End Sub

    Private Sub SendLine(line As String)
        Send(Text.Encoding.ASCII.GetBytes(line & vbCrLf))
    End Sub

End Module
