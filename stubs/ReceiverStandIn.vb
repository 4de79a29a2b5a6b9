' Stand-in for the RovR receiver, a device that cannot be had here; it is not the receiver's
' firmware. It creates a pseudo-terminal, links its slave under a serial port name (by default
' /dev/ttyUSB9) and answers the commands RovRtool sends from an EE image kept in memory. Each line
' typed on its standard input goes to RovRtool as the receiver's own output (pNN, ID=..., PI=...).
' It prints each command it receives, and the count of firmware records, and ends with its input.
Module ReceiverStandIn
    Private Declare Function posix_openpt Lib "libc.so.6" (flags As Integer) As Integer
    Private Declare Function grantpt Lib "libc.so.6" (fd As Integer) As Integer
    Private Declare Function unlockpt Lib "libc.so.6" (fd As Integer) As Integer
    Private Declare Function ptsname Lib "libc.so.6" (fd As Integer) As IntPtr
    Private Declare Function OpenFile Lib "libc.so.6" Alias "open" (path As String, flags As Integer) As Integer
    Private Declare Function ReadFile Lib "libc.so.6" Alias "read" (fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    Private Declare Function WriteFile Lib "libc.so.6" Alias "write" (fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    Private Declare Function symlink Lib "libc.so.6" (target As String, linkpath As String) As Integer
    Private Declare Function unlink Lib "libc.so.6" (path As String) As Integer
    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Const XON As Char = ChrW(&H11)
    Private Const XOFF As Char = ChrW(&H13)
    Private Const XACK As Char = ChrW(&H6)
    Private Const SerialNumber As String = "SN20417"

    Private master As Integer
    Private ReadOnly sendLock As New Object
    Private EE(255) As Byte
    Private loading As Boolean = False
    Private records As Integer

    Sub Main(args As String())
        Dim port As String = If(args.Length > 0, args(0), "/dev/ttyUSB9")
        Dim slave As String
        Dim n As Integer
        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Console.Error.WriteLine("no pseudo-terminal")
            Environment.Exit(1)
        End If
        slave = Marshal.PtrToStringAnsi(ptsname(master))
        ' The slave stays open here too, or reading the master fails whenever RovRtool closes it.
        OpenFile(slave, O_RDWR Or O_NOCTTY)
        unlink(port)
        If symlink(slave, port) <> 0 Then
            Console.Error.WriteLine("cannot link " + port + " to " + slave)
            Environment.Exit(1)
        End If

        ' An image a receiver could hold: firmware 1.2, frequency index 8, gain 7, and a table of
        ' 64 channels from 40.0 to 71.5 kHz.
        EE(0) = &H12
        EE(1) = 8
        EE(24) = 64
        EE(28) = 7
        For n = 0 To 63
            EE(192 + n) = CByte(40 + 2 * n)
        Next

        Dim server As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        server.Start()
        Console.WriteLine("receiver stand-in on " + port + " (" + slave + ")")
        Dim line As String = Console.ReadLine()
        Do While line IsNot Nothing
            Send(line + vbCr)
            line = Console.ReadLine()
        Loop
        unlink(port)
    End Sub

    Private Sub Send(data As String)
        Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(data)
        SyncLock sendLock
            WriteFile(master, bytes, New IntPtr(bytes.Length))
        End SyncLock
    End Sub

    ' Commands come as ESC, the command's text, CR; ESC is answered at once with one byte.
    Private Sub Serve()
        Dim buffer(255) As Byte
        Dim command As New Text.StringBuilder
        Dim count, i As Integer
        Do
            count = CInt(ReadFile(master, buffer, New IntPtr(buffer.Length)))
            If count <= 0 Then
                Threading.Thread.Sleep(10)
                Continue Do
            End If
            For i = 0 To count - 1
                Select Case ChrW(buffer(i))
                    Case vbCr
                        Answer(command.ToString())
                        command.Clear()
                    Case ChrW(27)
                        command.Clear()
                        Send(XACK)
                    Case vbLf
                    Case Else
                        command.Append(ChrW(buffer(i)))
                End Select
            Next
        Loop
    End Sub

    Private Function HexByte(text As String, start As Integer) As Byte
        Return Convert.ToByte(text.Substring(start, 2), 16)
    End Function

    Private Sub Answer(command As String)
        Dim row, column As Integer
        Dim dump As String
        If loading Then
            ' Firmware records, one a line; now and then flash is "written" behind XOFF.
            records += 1
            If records Mod 8 = 0 Then
                Send(XOFF)
                Threading.Thread.Sleep(5)
                Send(XON)
            End If
            If command = ":00000001FF" Then
                loading = False
                Console.WriteLine("firmware: " + records.ToString() + " records received")
            End If
            Return
        End If
        Console.WriteLine("command: " + command)
        If command = "" Then
            Send(vbCrLf)
        ElseIf command = "p" Then
            Send("ok" + vbCrLf)
        ElseIf command = "v" Then
            Send(SerialNumber + " v" + (EE(0) >> 4).ToString() + "." + (EE(0) And 15).ToString() + vbCrLf)
        ElseIf command = "w?" Then
            dump = vbCrLf
            For row = 0 To 15
                dump += (row * 16).ToString("X2") + " :"
                For column = 0 To 15
                    dump += " " + EE(row * 16 + column).ToString("X2")
                Next
                dump += vbCrLf
            Next
            Send(dump)
        ElseIf command.Length = 4 AndAlso command.StartsWith("w<") Then
            Send(command.Substring(2).ToUpper() + " " + EE(HexByte(command, 2)).ToString("X2") + vbCrLf)
        ElseIf command.Length = 6 AndAlso command.StartsWith("w>") Then
            EE(HexByte(command, 2)) = HexByte(command, 4)
        ElseIf command.Length = 2 AndAlso command.StartsWith("g") Then
            EE(28) = Convert.ToByte(command.Substring(1), 16)
        ElseIf command.Length = 3 AndAlso command.StartsWith("U") Then
            EE(1) = HexByte(command, 1)
        ElseIf command = "x" Then
            loading = True
            records = 0
        End If
    End Sub
End Module
