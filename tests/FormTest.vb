' Shared by the tests: the real Form1 shown as the program shows it in a folder of its own, its
' messages pumped on the test's thread, and a socket at 127.0.0.2:8081 in the station's place.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class FormTest
    Implements IDisposable

    Protected Const State As String = "1.234|5.678|STOP|True|True|3|127.0.0.2"
    Protected ReadOnly form As Form1
    Protected ReadOnly station As New UdpClient()

    Protected Sub New()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        IO.Directory.SetCurrentDirectory(folder)
        ' The client holds port 8081 on every address too.
        station.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        station.Client.Bind(New IPEndPoint(IPAddress.Parse("127.0.0.2"), 8081))
        form = New Form1()
        form.Show()
    End Sub

    ''' <summary>
    ''' Pumps the window's messages until the condition holds or five seconds pass.
    ''' </summary>
    Protected Shared Function PumpUntil(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Now.AddSeconds(5)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    ''' <summary>
    ''' Sends a datagram to the client's port 8080 as the station does.
    ''' </summary>
    Protected Sub SendState(ByVal message As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(message)
        station.Send(bytes, bytes.Length, "127.0.0.1", 8080)
    End Sub

    ''' <summary>
    ''' Sends a state message and waits until the window has shown it: the receive light flips.
    ''' </summary>
    Protected Sub ShowState(ByVal message As String)
        Dim light As Color = form.receiveLed.BackColor
        SendState(message)
        Assert.True(PumpUntil(Function() form.receiveLed.BackColor <> light))
    End Sub

    ''' <summary>
    ''' The next command that reached the station's address, or "" when none came within a second.
    ''' </summary>
    Protected Function Received() As String
        If Not station.Client.Poll(1000000, SelectMode.SelectRead) Then Return ""
        Return Encoding.ASCII.GetString(station.Receive(New IPEndPoint(IPAddress.Any, 0)))
    End Function

    ''' <summary>
    ''' Runs the action on the first open form that the test looks for, once it shows.
    ''' </summary>
    Protected Shared Sub WhenShown(ByVal find As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        Dim timer As New Timer() With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim shown As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(find)
                If shown IsNot Nothing Then
                    timer.Dispose()
                    action(shown)
                End If
            End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Answers the next dialog that shows a button with the given text: types the answer into its
    ''' text box, if one is given, then presses that button.
    ''' </summary>
    Protected Shared Sub Answer(ByVal button As String, Optional ByVal typed As String = Nothing)
        WhenShown(Function(dialog) dialog.Controls.OfType(Of Button)().Any(Function(b) b.Text = button),
                  Sub(dialog)
                      If typed IsNot Nothing Then dialog.Controls.OfType(Of TextBox)().First().Text = typed
                      dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
                  End Sub)
    End Sub

    ''' <summary>
    ''' Lets the receive thread end on the closed socket well before the form closes: Mono 6.8 can
    ''' crash when FormClosing aborts a thread that is just ending.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not form.IsDisposed Then
            form.receivingUdpClient.Close()
            PumpUntil(Function() Not form.ThreadReceive.IsAlive)
            Threading.Thread.Sleep(300)
            form.Close()
        End If
        PumpUntil(Function() Not form.ThreadReceive.IsAlive)
        station.Close()
    End Sub
End Class
