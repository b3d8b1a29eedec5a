' The commands that the window sends to the station.
Public Class CommandTests
    Inherits FormTest

    ''' <summary>
    ''' Matches what the station sends before any command: the clock at zero, START, both options
    ''' off, delay 1 and its own address.
    ''' </summary>
    Private Const Idle As String = "0.000|0.000|START|False|False|1|127.0.0.2"

    Public Sub New()
        ' Each test starts from a shown idle state, so both check boxes are clear and the start
        ' button reads START before any command is sent.
        ShowState(Idle)
    End Sub

    <Fact>
    Public Sub StartButtonSavesTheRunThenSendsGo()
        form.leftName.Text = "Anna"
        form.startButton.PerformClick()
        Assert.Equal("WIN|go", Received())
        ' The saved history line begins with the left name, a tab and the left time that the idle
        ' state showed.
        Assert.StartsWith("Anna" & vbTab & "0.000", IO.File.ReadAllText("history.txt"))
        Assert.True(form.Panel1.Enabled)
    End Sub

    <Fact>
    Public Sub CheckBoxesSendTheirCommandWhileEnabledOnly()
        form.autoRearmCheckbox.Checked = True
        Assert.Equal("WIN|rearm", Received())
        form.manualStartCheckbox.Checked = True
        Assert.Equal("WIN|manualStart", Received())
        ' The idle state clears manual start. A change that comes from a state message must not
        ' send a command back.
        ShowState(Idle)
        Assert.False(form.manualStartCheckbox.Checked)
        Assert.Equal("", Received())
    End Sub

    <Fact>
    Public Sub StatusButtonTextDecidesTheCommand()
        form.Button2.PerformClick()
        Assert.Equal("WIN|status", Received())
        ' With four photocell fields the button reads CLOSE STATUS, so the same click now sends
        ' closeStatus.
        ShowState(State & "|1|1|1|1")
        form.Button2.PerformClick()
        Assert.Equal("WIN|closeStatus", Received())
    End Sub

    <Fact>
    Public Sub DelayBoxSendsTheNumberGivenAndNothingOnCancel()
        ' OnMouseUp is protected, so reflection raises the label's mouse-up as a click would. The
        ' answer is scheduled first because the input dialog it opens blocks until answered.
        Dim mouseUp = GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        Answer("OK", "4s")
        mouseUp.Invoke(form.delayManualStart, {click})
        ' Only the number of the typed "4s" is sent.
        Assert.Equal("WIN|delay|4", Received())
        Answer("Cancel")
        mouseUp.Invoke(form.delayManualStart, {click})
        Assert.Equal("", Received())
    End Sub
End Class
