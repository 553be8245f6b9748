' Stand-in for the serial-port radio gateway, not the device itself: it opens a pseudo-terminal,
' links it where the program lists serial ports and answers the gateway's commands for one node.
' Usage: mono Gateway.exe <node ID> <image file> [port link, /dev/ttyUSB0 by default]
Module Gateway

    <StructLayout(LayoutKind.Sequential)>
    Private Structure PollFd
        Public Fd As Integer
        Public Events As Short
        Public REvents As Short
    End Structure

    Private Const O_RDWR As Integer = 2, O_NOCTTY As Integer = &H100
    Private Const POLLIN As Short = 1, POLLHUP As Short = &H10

    <DllImport("libc", SetLastError:=True)> Private Function posix_openpt(flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function grantpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function unlockpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function ptsname(fd As Integer) As IntPtr
    End Function
    <DllImport("libc")> Private Function open(path As String, flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function close(fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function symlink(target As String, linkPath As String) As Integer
    End Function
    <DllImport("libc")> Private Function poll(<[In], Out> fds As PollFd(), count As UInteger, timeout As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function tcgetattr(fd As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Sub cfmakeraw(termios As Byte())
    End Sub
    <DllImport("libc")> Private Function tcsetattr(fd As Integer, action As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Function read(fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Function write(fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    End Function

    Private master As Integer
    Private node As Integer
    Private target As Integer = -1
    Private flash As New SortedDictionary(Of Integer, Byte)

    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: Gateway.exe <node ID> <image file> [port link]")
            Return 2
        End If
        node = Integer.Parse(args(0))
        Dim image As String = IO.Path.GetFullPath(args(1))
        Dim link As String = If(args.Length > 2, args(2), "/dev/ttyUSB0")

        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Console.Error.WriteLine("no pseudo-terminal: error " & Marshal.GetLastWin32Error())
            Return 1
        End If
        Dim slave As String = Marshal.PtrToStringAnsi(ptsname(master))
        If IO.File.Exists(link) Then IO.File.Delete(link)
        If symlink(slave, link) <> 0 Then
            Console.Error.WriteLine("cannot link " & link & ": error " & Marshal.GetLastWin32Error())
            Return 1
        End If
        ' The master reports a hang-up while nobody has the port open only once it has been opened
        ' and closed.
        close(open(slave, O_RDWR Or O_NOCTTY))
        Console.WriteLine("gateway for node " & node & " on " & link & " -> " & slave)

        Dim fds As PollFd() = {New PollFd With {.Fd = master, .Events = POLLIN}}
        Dim buffer(4095) As Byte
        Dim line As New Text.StringBuilder
        Dim opened As Boolean = False
        Do
            poll(fds, 1, 100)
            If (fds(0).REvents And POLLHUP) <> 0 Then
                ' Nobody has the port open.
                opened = False
                line.Clear()
                Threading.Thread.Sleep(20)
                Continue Do
            End If
            If Not opened Then
                ' The port was opened: the device resets on DTR and greets a little later.
                opened = True
                Threading.Thread.Sleep(300)
                ' Through the master this sets the port's own line discipline: no echo, no line
                ' editing and no CR/LF translation, as on a serial line.
                Dim termios(63) As Byte
                tcgetattr(master, termios)
                cfmakeraw(termios)
                tcsetattr(master, 0, termios)
                Send("Gateway ready, node " & node)
            End If
            If (fds(0).REvents And POLLIN) = 0 Then Continue Do
            Dim count As Integer = read(master, buffer, New IntPtr(buffer.Length)).ToInt32()
            For i As Integer = 0 To count - 1
                Dim c As Char = ChrW(buffer(i))
                If c = vbLf OrElse c = vbCr Then
                    If line.Length > 0 Then Answer(line.ToString(), image)
                    line.Clear()
                Else
                    line.Append(c)
                End If
            Next
        Loop
    End Function

    Private Sub Send(message As String)
        Console.WriteLine("Tx " & message)
        Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(message & vbCrLf)
        write(master, bytes, New IntPtr(bytes.Length))
    End Sub

    Private Sub Answer(command As String, image As String)
        Console.WriteLine("Rx " & command)
        Dim ready As String = If(target = node, "FLX?OK", "FLX?NOK")
        If command.StartsWith("TO:") Then
            Dim id As Integer
            If Integer.TryParse(command.Substring(3), id) Then
                target = id
                Send(command & ":OK")
            End If
        ElseIf command = "FLX?" Then
            If target = node Then flash.Clear()
            Send(ready)
        ElseIf command = "FLX?EOF" Then
            ' The node refuses to close a transfer that brought it no data.
            Send(If(flash.Count > 0, ready, "FLX?NOK"))
            If target = node Then WriteImage(image)
        ElseIf command.StartsWith("FLX:") Then
            Dim parts As String() = command.Split(":"c)
            If parts.Length = 3 Then Send("FLX:" & parts(1) & ":" & If(Store(parts(2)), "OK", "NOK"))
        End If
    End Sub

    ' Checks an Intel-hex record given without its colon and keeps the bytes of a data record.
    Private Function Store(record As String) As Boolean
        Dim bytes As Byte()
        Try
            bytes = Enumerable.Range(0, record.Length \ 2).Select(Function(i) Convert.ToByte(record.Substring(2 * i, 2), 16)).ToArray()
        Catch ex As FormatException
            Return False
        End Try
        If record.Length Mod 2 <> 0 OrElse bytes.Length < 5 OrElse bytes.Length <> bytes(0) + 5 Then Return False
        If bytes.Sum(Function(b) CInt(b)) Mod 256 <> 0 Then Return False
        If bytes(3) = 0 Then
            Dim address As Integer = bytes(1) * 256 + bytes(2)
            For i As Integer = 0 To bytes(0) - 1
                flash(address + i) = bytes(4 + i)
            Next
        End If
        Return True
    End Function

    ' Writes the kept bytes from the lowest address to the highest, gaps as zeros.
    Private Sub WriteImage(image As String)
        If flash.Count = 0 Then Return
        Dim first As Integer = flash.Keys.First()
        Dim data(flash.Keys.Last() - first) As Byte
        For Each cell In flash
            data(cell.Key - first) = cell.Value
        Next
        IO.File.WriteAllBytes(image, data)
        Console.WriteLine("image of " & data.Length & " bytes written to " & image)
    End Sub
End Module
