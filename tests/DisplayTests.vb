' Start, live display, photocell status and close.
Public Class DisplayTests
    Inherits FormTest

    <Fact>
    Public Sub StartFillsTheAddressAndListensOn8080()
        ' The form fills the station address and starts listening as soon as it is built.
        Assert.NotEqual("", form.ipAddressTimekeeper.Text)
        Assert.Equal(8080, CType(form.receivingUdpClient.Client.LocalEndPoint, IPEndPoint).Port)
        Assert.True(form.ThreadReceive.IsAlive)
    End Sub

    <Fact>
    Public Sub StateMessageUpdatesTheDisplayAndShortOnesAreDropped()
        ' This message has six fields, one fewer than State's seven. The display checked below
        ' must come from the full message that follows.
        SendState("9|9|GO|False|False|9")
        SendState(State)
        Assert.True(PumpUntil(Function() form.leftTime.Text = "1.234"))
        Assert.Equal("5.678", form.rightTime.Text)
        Assert.Equal("STOP", form.startButton.Text)
        Assert.True(form.autoRearmCheckbox.Checked)
        Assert.True(form.manualStartCheckbox.Checked)
        Assert.Equal("3", form.delayManualStart.Text)
        Assert.Equal("127.0.0.2", form.ipAddressTimekeeper.Text)
        ' The receive light alternates on each message: GreenYellow after one, Green after the
        ' next. ShowState waits on this flip.
        Assert.Equal(Color.GreenYellow, form.receiveLed.BackColor)
        SendState(State)
        Assert.True(PumpUntil(Function() form.receiveLed.BackColor = Color.Green))
    End Sub

    <Fact>
    Public Sub PhotocellFieldsShowTheStatusPanel()
        ' "x" is neither 1 nor 0, so that cell is grey. The top-left pixel of each photocell
        ' bitmap gives its colour.
        SendState(State & "|1|0|x|1")
        Assert.True(PumpUntil(Function() form.Button2.Text = "CLOSE STATUS"))
        Assert.True(form.Panel2.Visible)
        Assert.False(form.Panel3.Visible)
        Assert.Equal(Color.Green.ToArgb(), CType(form.leftStart.Image, Bitmap).GetPixel(0, 0).ToArgb())
        Assert.Equal(Color.Red.ToArgb(), CType(form.rightStart.Image, Bitmap).GetPixel(0, 0).ToArgb())
        Assert.Equal(Color.Gray.ToArgb(), CType(form.leftArrive.Image, Bitmap).GetPixel(0, 0).ToArgb())
        Assert.Equal(Color.Green.ToArgb(), CType(form.rightArrive.Image, Bitmap).GetPixel(0, 0).ToArgb())
        ' A state without photocell fields hides the status panel and brings Panel3 back.
        SendState(State)
        Assert.True(PumpUntil(Function() form.Button2.Text = "SHOW STATUS"))
        Assert.False(form.Panel2.Visible)
        Assert.True(form.Panel3.Visible)
    End Sub

    <Fact>
    Public Sub ClosingEndsTheReceiveThread()
        form.Close()
        Assert.True(PumpUntil(Function() Not form.ThreadReceive.IsAlive))
        ' The thread must stay ended after half a second, not be replaced by a new receive.
        Threading.Thread.Sleep(500)
        Assert.False(form.ThreadReceive.IsAlive)
    End Sub

    <Fact>
    Public Sub ClosedSocketAloneEndsTheReceiveChain()
        ' Closing the socket without closing the form is enough to end the thread.
        ' FormTest.Dispose relies on this.
        form.receivingUdpClient.Close()
        Assert.True(PumpUntil(Function() Not form.ThreadReceive.IsAlive))
        Threading.Thread.Sleep(500)
        Assert.False(form.ThreadReceive.IsAlive)
    End Sub
End Class
