' Stand-in for the timekeeper station, the device with the clock and four photocells that the client
' commands over UDP. It is not the device: it keeps the state that the client shows and answers the
' client's commands on 127.0.0.2:8081, so that the client can be tried on this machine.
' Usage: mono Station.exe [leftStart rightStart leftArrive rightArrive], the photocell states
' (1 green, 0 red, anything else grey), 1 1 1 1 when not given.
Module Station
    Private ReadOnly gate As New Object()
    Private ReadOnly runClock As New Stopwatch() 'runs while a run is on, frozen by a stop
    Private socket As UdpClient
    Private client As New IPEndPoint(IPAddress.Loopback, 8080)
    Private autoRearm As Boolean
    Private manualStart As Boolean
    Private delay As String = "1"
    Private statusShown As Boolean
    Private photocells As String = "1|1|1|1"
    Private ticker As Threading.Timer

    Sub Main(ByVal args As String())
        If args.Length = 4 Then photocells = String.Join("|", args)
        socket = New UdpClient()
        ' The client on the same machine holds port 8081 on every address too.
        socket.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        socket.Client.Bind(New IPEndPoint(IPAddress.Parse("127.0.0.2"), 8081))
        ticker = New Threading.Timer(Sub(state) SendState(), Nothing, 0, 500)
        Dim sender As New IPEndPoint(IPAddress.Any, 0)
        Do
            Dim command As String() = Encoding.ASCII.GetString(socket.Receive(sender)).Split("|"c)
            SyncLock gate
                client = New IPEndPoint(sender.Address, 8080)
                Select Case command(1)
                    Case "go"
                        If runClock.IsRunning Then runClock.Stop() Else runClock.Restart()
                    Case "rearm"
                        autoRearm = Not autoRearm
                    Case "manualStart"
                        manualStart = Not manualStart
                    Case "status"
                        statusShown = True
                    Case "closeStatus"
                        statusShown = False
                    Case "delay"
                        delay = command(2)
                End Select
            End SyncLock
            SendState()
        Loop
    End Sub

    ''' <summary>
    ''' Sends the state message: left time, right time, start text, auto rearm, manual start, delay,
    ''' own address and, while the status is asked for, the four photocells.
    ''' </summary>
    Sub SendState()
        Dim message As String
        SyncLock gate
            Dim time As String = runClock.Elapsed.TotalSeconds.ToString("0.000", CultureInfo.InvariantCulture)
            message = String.Join("|", time, time, If(runClock.IsRunning, "STOP", "START"), autoRearm, manualStart, delay, "127.0.0.2")
            If statusShown Then message &= "|" & photocells
        End SyncLock
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(message)
        socket.Send(bytes, bytes.Length, client)
    End Sub
End Module
