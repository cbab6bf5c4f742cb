' Stand-in for the thrust stand on a serial line: opens a pseudo-terminal, prints the path of its
' far end (type it into the program's port box), and serves the lines of a data file: each 0xFF
' byte received sends the next line. With --live it streams the lines every 100 ms once Enter is
' pressed in its terminal (the operator pressing start on the stand).
'   mono SerialStand.exe <data file> [--live]
Imports System.IO
Imports System.Text
Imports System.Threading

Module SerialStand
    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100

    Private Declare Function posix_openpt Lib "libc" (ByVal flags As Integer) As Integer
    Private Declare Function grantpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function unlockpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function ptsname Lib "libc" (ByVal fd As Integer) As IntPtr
    Private Declare Function open Lib "libc" (ByVal path As String, ByVal flags As Integer) As Integer
    Private Declare Function read Lib "libc" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    Private Declare Function write Lib "libc" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr

    Private master As Integer
    Private lines As String()
    Private nextLine As Integer
    Private ReadOnly sending As New Object

    Function Main(args As String()) As Integer
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: mono SerialStand.exe <data file> [--live]")
            Return 2
        End If
        lines = File.ReadAllLines(args(0)).Where(Function(l) l.Trim() <> "").ToArray()
        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Console.Error.WriteLine("no pseudo-terminal could be opened")
            Return 1
        End If
        Dim path = Runtime.InteropServices.Marshal.PtrToStringAnsi(ptsname(master))
        ' Holding the far end open keeps the terminal alive while the program connects and disconnects.
        open(path, O_RDWR Or O_NOCTTY)
        Console.WriteLine(path)
        If args.Contains("--live") Then
            Console.WriteLine("press Enter to start streaming")
            Dim live As New Thread(Sub()
                                       Console.ReadLine()
                                       While nextLine < lines.Length
                                           SendNextLine()
                                           Thread.Sleep(100)
                                       End While
                                   End Sub) With {.IsBackground = True}
            live.Start()
        End If
        Dim received(255) As Byte
        Do
            Dim count = read(master, received, New IntPtr(received.Length)).ToInt32()
            If count <= 0 Then
                Thread.Sleep(50)
                Continue Do
            End If
            For k = 0 To count - 1
                If received(k) = &HFF AndAlso Not args.Contains("--live") Then SendNextLine()
            Next
        Loop
    End Function

    Private Sub SendNextLine()
        SyncLock sending
            If nextLine >= lines.Length Then Return
            Dim bytes = Encoding.ASCII.GetBytes(lines(nextLine))
            nextLine += 1
            write(master, bytes, New IntPtr(bytes.Length))
        End SyncLock
    End Sub
End Module
