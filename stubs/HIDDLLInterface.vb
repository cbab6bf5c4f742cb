' Stand-in for the USB HID driver module and for the thrust stand plugged in behind it. The stand
' serves the lines of the data file named by GARVEVEL_STAND_FILE and is plugged in while that file
' exists: a timer looks every half second, so removing the file unplugs the stand and putting it
' back plugs it in again, served from its first line.
' Download mode: every 0xFF written posts the next line. Live mode (GARVEVEL_STAND_LIVE=1): once
' GARVEVEL_STAND_DELAY_MS has passed after connecting (the operator pressing start on the stand),
' the lines are streamed on a timer. Every notification reaches the form's public OnPlugged,
' OnUnplugged, OnChanged and OnRead through its message queue (BeginInvoke), never from inside a write.
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms

Public Module HIDDLLInterface

    Private Const StandVendorID As Integer = &H1781
    Private Const StandProductID As Integer = &H7EC
    Private Const StandHandle As Integer = 1
    Private Const ReportLength As Integer = 65
    Private Const LinePeriodMs As Integer = 20
    Private Const WatchPeriodMs As Integer = 500

    Private host As Object
    Private lines As String()
    Private nextLine As Integer
    Private readNotify As Boolean
    Private liveTimer As Threading.Timer
    Private watchTimer As Threading.Timer
    Private standFile As String
    ''' <summary>Set from the removal until the form has heard of it: the stand serves nothing more,
    ''' but the driver still answers for its handle.</summary>
    Private leaving As Boolean
    Private ReadOnly reports As New ConcurrentQueue(Of Byte())

    Private ReadOnly Property Plugged As Boolean
        Get
            Return lines IsNot Nothing
        End Get
    End Property

    Public Function ConnectToHID(ByVal form As Object) As Boolean
        DisconnectFromHID()
        host = form
        standFile = Environment.GetEnvironmentVariable("GARVEVEL_STAND_FILE")
        Watch()
        watchTimer = New Threading.Timer(Sub(state) Watch(), Nothing, WatchPeriodMs, WatchPeriodMs)
        Return True
    End Function

    ''' <summary>Plugs the stand in when its file has appeared, unplugs it when the file has gone.</summary>
    Private Sub Watch()
        Dim present = Not String.IsNullOrEmpty(standFile) AndAlso IO.File.Exists(standFile)
        If present AndAlso Not Plugged Then
            PlugIn()
        ElseIf Not present AndAlso Plugged AndAlso Not leaving Then
            leaving = True
            If liveTimer IsNot Nothing Then liveTimer.Dispose()
            liveTimer = Nothing
            Post(Sub()
                     host.OnUnplugged(StandHandle)
                     Forget()
                     host.OnChanged()
                 End Sub)
        End If
    End Sub

    Private Sub PlugIn()
        Try
            lines = IO.File.ReadAllLines(standFile).Where(Function(l) l.Trim() <> "").ToArray()
        Catch ex As IOException
            Return
        End Try
        Post(Sub() host.OnPlugged(StandHandle))
        Post(Sub() host.OnChanged())
        If Environment.GetEnvironmentVariable("GARVEVEL_STAND_LIVE") = "1" Then
            Dim delay As Integer
            Integer.TryParse(Environment.GetEnvironmentVariable("GARVEVEL_STAND_DELAY_MS"), delay)
            liveTimer = New Threading.Timer(Sub(state) SendNextLine(), Nothing, delay, LinePeriodMs)
        End If
    End Sub

    Public Function DisconnectFromHID() As Boolean
        If watchTimer IsNot Nothing Then watchTimer.Dispose()
        watchTimer = Nothing
        If liveTimer IsNot Nothing Then liveTimer.Dispose()
        liveTimer = Nothing
        Forget()
        host = Nothing
        Return True
    End Function

    ''' <summary>The driver forgets the stand: no lines, no pending reports.</summary>
    Private Sub Forget()
        lines = Nothing
        nextLine = 0
        readNotify = False
        leaving = False
        Dim dropped As Byte() = Nothing
        While reports.TryDequeue(dropped)
        End While
    End Sub

    Public Function hidGetHandle(ByVal vendorID As Integer, ByVal productID As Integer) As Integer
        Return If(Plugged AndAlso vendorID = StandVendorID AndAlso productID = StandProductID, StandHandle, 0)
    End Function

    Public Function hidGetVendorID(ByVal handle As Integer) As Integer
        Return If(Plugged AndAlso handle = StandHandle, StandVendorID, 0)
    End Function

    Public Function hidGetProductID(ByVal handle As Integer) As Integer
        Return If(Plugged AndAlso handle = StandHandle, StandProductID, 0)
    End Function

    Public Sub hidSetReadNotify(ByVal handle As Integer, ByVal value As Boolean)
        If handle = StandHandle Then readNotify = value
    End Sub

    ''' <summary>Copies the pending report into the caller's buffer from the element it is handed:
    ''' the report id at 0, the line from 1.</summary>
    Public Function hidRead(ByVal handle As Integer, ByRef buffer As Byte) As Boolean
        Dim report As Byte() = Nothing
        If handle <> StandHandle OrElse Not reports.TryDequeue(report) Then Return False
        Unsafe.CopyBlock(buffer, report(0), ReportLength)
        Return True
    End Function

    ''' <summary>The stand answers the 0xFF acknowledgement (byte 1, after the report id) with its next
    ''' line.</summary>
    Public Function hidWriteEx(ByVal vendorID As Integer, ByVal productID As Integer, ByRef buffer As Byte) As Boolean
        If hidGetHandle(vendorID, productID) = 0 Then Return False
        If Unsafe.Add(buffer, 1) = &HFF AndAlso liveTimer Is Nothing Then SendNextLine()
        Return True
    End Function

    Private Sub SendNextLine()
        Dim all = lines
        If all Is Nothing OrElse leaving OrElse nextLine >= all.Length Then
            If liveTimer IsNot Nothing Then liveTimer.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
            Return
        End If
        Dim report(ReportLength - 1) As Byte
        Dim bytes = Text.Encoding.ASCII.GetBytes(all(nextLine))
        Array.Copy(bytes, 0, report, 1, Math.Min(bytes.Length, ReportLength - 1))
        nextLine += 1
        If Not readNotify Then Return
        reports.Enqueue(report)
        Post(Sub() If host IsNot Nothing Then host.OnRead(StandHandle))
    End Sub

    Private Sub Post(action As Action)
        Dim form = TryCast(host, Control)
        If form IsNot Nothing AndAlso form.IsHandleCreated AndAlso Not form.IsDisposed Then form.BeginInvoke(action)
    End Sub

End Module
