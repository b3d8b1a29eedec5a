' Shared by the tests: the real Form1 shown as the program shows it, its messages pumped on the
' test's thread, and the station's part on the wire played from 127.0.0.2.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly form As Form1

    Protected Sub New()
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
    ''' Sends a datagram to the client's port 8080 from the station's address.
    ''' </summary>
    Protected Shared Sub SendState(ByVal message As String)
        Using station As New UdpClient(New IPEndPoint(IPAddress.Parse("127.0.0.2"), 0))
            Dim bytes As Byte() = Encoding.ASCII.GetBytes(message)
            station.Send(bytes, bytes.Length, "127.0.0.1", 8080)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not form.IsDisposed Then form.Close()
        PumpUntil(Function() Not form.ThreadReceive.IsAlive)
    End Sub
End Class
