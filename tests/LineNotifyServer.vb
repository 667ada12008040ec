Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Runs the LINE Notify stand-in (stubs/LineNotify) on a free local port, accepting the given
''' tokens, points My.Settings.LineApiUrl at it and collects what it prints.
''' </summary>
Friend Class LineNotifyServer
    Implements IDisposable

    Private ReadOnly _process As Process
    Private ReadOnly _received As New List(Of String)

    Public Sub New(ParamArray tokens As String())
        Dim free As New TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim url = "http://localhost:" & CType(free.LocalEndpoint, IPEndPoint).Port & "/api/"
        free.Stop()

        Dim start As New ProcessStartInfo(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LineNotify.exe"), url & " " & String.Join(" ", tokens)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        _process = Process.Start(start)
        AddHandler _process.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock _received : _received.Add(e.Data) : End SyncLock
        _process.BeginOutputReadLine()
        Received(1)
        _received.Clear()
        My.Settings.Item("LineApiUrl") = url
    End Sub

    ''' <summary>
    ''' The lines printed so far, once at least count of them have come (or five seconds have passed).
    ''' </summary>
    Public Function Received(count As Integer) As String()
        Dim waited = Stopwatch.StartNew()
        Do
            SyncLock _received
                If _received.Count >= count OrElse waited.ElapsedMilliseconds > 5000 Then Return _received.ToArray()
            End SyncLock
            Threading.Thread.Sleep(20)
        Loop
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _process.Kill()
        _process.Dispose()
    End Sub
End Class
