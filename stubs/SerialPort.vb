' Stand-in for Mono's System.IO.Ports.SerialPort, whose DataReceived event is declared but never
' raised on Linux. The form's SerialPort1 (As New SerialPort, in the program's namespace DORMETRA)
' binds to this class first: it is the framework's port, plus a reader that raises DataReceived on
' a thread of its own whenever bytes are waiting, as the port does on Windows.
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading

Namespace DORMETRA

    Public Class SerialPort
        Inherits System.IO.Ports.SerialPort

        Public Shadows Event DataReceived As SerialDataReceivedEventHandler

        Public Shadows Sub Open()
            MyBase.Open()
            Dim watcher As New Thread(AddressOf Watch) With {.IsBackground = True}
            watcher.Start()
        End Sub

        Private Sub Watch()
            Dim chars = CType(Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Object() {SerialData.Chars}, Nothing), SerialDataReceivedEventArgs)
            Try
                While IsOpen
                    If BytesToRead > 0 Then RaiseEvent DataReceived(Me, chars) Else Thread.Sleep(10)
                End While
            Catch ex As Exception When Not IsOpen
                ' The port was closed while it was being read.
            End Try
        End Sub
    End Class

End Namespace
