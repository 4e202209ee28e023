' Stand-in for the model-train controller board. It opens a pseudo-terminal in raw mode, links
' its slave at BOARD_PORT (default /dev/ttyUSB9) so the program lists it, prints each 6-byte
' packet it reads (254, throttle, slider, 0, direction, 0) and answers it with one frame
' 253, 0, hi, lo that reports a PWM frequency of slider x 100 Hz. With BOARD_SILENT=1 it never
' answers. It ends, and removes its link, when its standard input closes (Ctrl+D).
Imports System.Runtime.InteropServices

Public Module Board

    <DllImport("libc")> Private Function posix_openpt(ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function grantpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function unlockpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function ptsname(ByVal fd As Integer) As IntPtr
    End Function
    <DllImport("libc")> Private Function open(ByVal path As String, ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function tcgetattr(ByVal fd As Integer, ByVal termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Sub cfmakeraw(ByVal termios As Byte())
    End Sub
    <DllImport("libc")> Private Function tcsetattr(ByVal fd As Integer, ByVal action As Integer, ByVal termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Function symlink(ByVal target As String, ByVal link As String) As Integer
    End Function
    <DllImport("libc")> Private Function unlink(ByVal path As String) As Integer
    End Function
    <DllImport("libc")> Private Function poll(ByVal fds As Integer(), ByVal count As Integer, ByVal timeout As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function read(ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Function write(ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    End Function

    Private Const O_RDWR_NOCTTY As Integer = &H102

    ''' <summary>
    ''' Opens a raw pseudo-terminal, links its slave at link and returns the master's descriptor.
    ''' The slave is kept open here too, so the master reads no end of file while no program has it.
    ''' </summary>
    Public Function OpenPty(ByVal link As String) As Integer
        Dim master As Integer = posix_openpt(O_RDWR_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Throw New IO.IOException("no pseudo-terminal")
        End If
        Dim termios(63) As Byte
        tcgetattr(master, termios)
        cfmakeraw(termios)
        tcsetattr(master, 0, termios)
        Dim slave As String = Marshal.PtrToStringAnsi(ptsname(master))
        open(slave, O_RDWR_NOCTTY)
        unlink(link)
        If symlink(slave, link) <> 0 Then Throw New IO.IOException("cannot link " & link & " to " & slave)
        Return master
    End Function

    Public Sub RemoveLink(ByVal link As String)
        unlink(link)
    End Sub

    ''' <summary>
    ''' Reads one byte, waiting at most timeout milliseconds (-1 waits for ever); -1 when none came.
    ''' </summary>
    Public Function ReadByte(ByVal fd As Integer, ByVal timeout As Integer) As Integer
        Dim one(0) As Byte
        If poll(New Integer() {fd, 1}, 1, timeout) <= 0 Then Return -1
        If read(fd, one, New IntPtr(1)).ToInt32() <> 1 Then Return -1
        Return one(0)
    End Function

    Public Sub WriteBytes(ByVal fd As Integer, ByVal data As Byte())
        write(fd, data, New IntPtr(data.Length))
    End Sub

    Sub Main()
        Dim link As String = If(Environment.GetEnvironmentVariable("BOARD_PORT"), "/dev/ttyUSB9")
        Dim silent As Boolean = Environment.GetEnvironmentVariable("BOARD_SILENT") = "1"
        Dim master As Integer = OpenPty(link)
        Dim watch As New Threading.Thread(
            Sub()
                Do While Console.In.Read() <> -1
                Loop
                RemoveLink(link)
                Environment.Exit(0)
            End Sub)
        watch.IsBackground = True
        watch.Start()
        Console.WriteLine("board: listening on " & link & If(silent, " (silent)", ""))

        Dim packet(5) As Byte
        Do
            If ReadByte(master, -1) <> 254 Then Continue Do
            packet(0) = 254
            For i As Integer = 1 To 5
                packet(i) = CByte(Math.Max(ReadByte(master, 1000), 0))
            Next
            Console.WriteLine("board: throttle " & packet(1) & ", slider " & packet(2) & ", direction " & packet(4))
            If Not silent Then
                WriteBytes(master, New Byte() {253, 0, CByte(packet(2) \ 10), CByte((packet(2) Mod 10) * 10)})
            End If
        Loop
    End Sub

End Module
