Imports System
Imports System.Threading
Imports System.Net
Imports System.Net.Sockets
Imports System.Text 'for Encoding
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Net.NetworkInformation 'for getting gatway in pda

Public Class Form1
    'signatures
    Delegate Sub MyGUIUpdateDelegate(ByVal arrReturnData() As String)
    Public mineGUIUpdateDelegate As MyGUIUpdateDelegate

    'Public Variables
    Public receivingUdpClient As UdpClient
    Public sendingUdpClient As UdpClient
    Public RemoteIpEndPoint As IPEndPoint = New IPEndPoint(IPAddress.Any, 0)
    Public ThreadReceive As Thread

    ''Private Variables
    Private txSocketNO As Integer
    Private rxSocketNO As Integer
    Private gatewayString As String
    Private GLOIP As IPAddress
    Private GLOINTPORT As Integer
    Private bytCommand() As Byte = New Byte() {}
    Private lastSavedLine As String = "" 'for manual save line

    ''' <summary>
    ''' Closing the socket first unblocks Receive, so the receive thread can return on its own.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Threads must be always closed
        receivingUdpClient.Close()
        ThreadReceive.Abort()
    End Sub

    Public Sub MyGuiEventHandler(ByVal ParamArray arrReturnData() As String)
        'Delegate must be always used when modifing the GUI outside the thread.
        If Me.InvokeRequired Then
            Me.Invoke(mineGUIUpdateDelegate)
        Else
            'GUI update from here
            autoRearmCheckbox.Enabled = False 'disable the chkbox untill the timekeeper state is updated
            manualStartCheckbox.Enabled = False 'disable the chkbox untill the timekeeper state is updated

            'GUI text update
            leftTime.Text = arrReturnData(0)
            rightTime.Text = arrReturnData(1)
            startButton.Text = arrReturnData(2)
            autoRearmCheckbox.Checked = Convert.ToBoolean(arrReturnData(3))
            manualStartCheckbox.Checked = Convert.ToBoolean(arrReturnData(4))
            delayManualStart.Text = arrReturnData(5)
            ipAddressTimekeeper.Text = arrReturnData(6)

            'if more than 8 elements the message carry the status panel data as well
            If arrReturnData.Length > 8 Then

                Panel2.Visible = True
                Panel3.Visible = False
                Button2.Text = "CLOSE STATUS"
                'Photocell def:
                '7=leftStart photocell
                '8=rightStart photocell
                '9=leftArrive photocell
                '10=rightArrive photocell
                If (arrReturnData(7) = "1") Then
                    leftStart.Image = My.Resources.Green_ball
                ElseIf (arrReturnData(7) = "0") Then
                    leftStart.Image = My.Resources.Red_ball
                Else
                    leftStart.Image = My.Resources.Grey_ball
                End If

                If (arrReturnData(8) = "1") Then
                    rightStart.Image = My.Resources.Green_ball
                ElseIf (arrReturnData(8) = "0") Then
                    rightStart.Image = My.Resources.Red_ball
                Else
                    rightStart.Image = My.Resources.Grey_ball
                End If

                If (arrReturnData(9) = "1") Then
                    leftArrive.Image = My.Resources.Green_ball
                ElseIf (arrReturnData(9) = "0") Then
                    leftArrive.Image = My.Resources.Red_ball
                Else
                    leftArrive.Image = My.Resources.Grey_ball
                End If

                If (arrReturnData(10) = "1") Then
                    rightArrive.Image = My.Resources.Green_ball
                ElseIf (arrReturnData(10) = "0") Then
                    rightArrive.Image = My.Resources.Red_ball
                Else
                    rightArrive.Image = My.Resources.Grey_ball
                End If
            Else
                Panel2.Visible = False
                Panel3.Visible = True
                Button2.Text = "SHOW STATUS"
            End If

            ' The colour flips on every received message, so a steady colour means nothing is
            ' arriving.
            If receiveLed.BackColor = Color.GreenYellow Then
                receiveLed.BackColor = Color.Green
            Else
                receiveLed.BackColor = Color.GreenYellow
            End If
            ' Manual start and auto rearm are exclusive in the UI. Auto rearm stays locked while
            ' manual start is checked.
            manualStartCheckbox.Enabled = True 'enable the chkbox
            If manualStartCheckbox.Checked = True Then
                autoRearmCheckbox.Enabled = False
            Else
                autoRearmCheckbox.Enabled = True
            End If
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Get the grayway from the PDA
        rxSocketNO = 8080        'Test socket
        txSocketNO = 8081

        ipAddressTimekeeper.Text = getGateway()

        'Defining the delegate for the thread
        mineGUIUpdateDelegate = New MyGUIUpdateDelegate(AddressOf MyGuiEventHandler)
        'Creating the instance of UdpClient 
        receivingUdpClient = New UdpClient(rxSocketNO)

        'creating the sender Udp client
        sendingUdpClient = New UdpClient(txSocketNO)

        receiveAmessage()
    End Sub

    Sub receiveAmessage()
        ThreadReceive = New Thread(AddressOf ReceiveMessages)
        ThreadReceive.Start()
    End Sub

    Sub sendAmessage(ByVal messageString As String)
        Try
            'Use the Ipaddress as a string
            gatewayString = ipAddressTimekeeper.Text

            GLOIP = System.Net.IPAddress.Parse(gatewayString)

            GLOINTPORT = 8081

            ' Connects on every send, so an edited station address takes effect on the next
            ' command. Any failure, such as an unparsable address, drops the command silently.
            sendingUdpClient.Connect(GLOIP, GLOINTPORT)
            bytCommand = System.Text.Encoding.ASCII.GetBytes(messageString)
            Dim numOfBytesSent As Int32 = sendingUdpClient.Send(bytCommand, bytCommand.Length)
            Console.WriteLine("No of bytes send " & numOfBytesSent)
        Catch ex As Exception
        End Try
    End Sub

    'Delegate function for receiving.
    Sub ReceiveMessages()
        Try
            ' Keep all the data received in the form of byte array.
            Dim rxByteArray As Byte() = receivingUdpClient.Receive(RemoteIpEndPoint)
            ' Convert the data received into a string.
            Dim returnDataString As String = System.Text.Encoding.ASCII.GetString(rxByteArray)
            Dim returnDataStringArr As String()

            'ITEMS IN MESSAGE
            '1. myTC_leftTime
            '2. myTC_rightTime
            '3. startbutton text
            '4. autoRearmCheckbox
            '5. manualStartCheckbox
            '6. delayManualStart
            '7. Ip addres
            returnDataStringArr = Split(returnDataString, "|")
            ' Datagrams with fewer than 7 "|" fields are dropped. Indexes 0 to 6 are always read.
            If returnDataStringArr.Length >= 7 Then
                ' Runs on the UI thread; it blocks this receive thread until the display has been
                ' updated.
                Invoke(mineGUIUpdateDelegate, New Object() {returnDataStringArr})
            End If

        Catch ex As Exception
            ' Closing receivingUdpClient on form close makes the blocked Receive throw one of
            ' these exceptions. Only these end the chain of receive threads; any other error falls
            ' through and starts a new listener. The check is on the kind of error, not on its
            ' message, which differs between frameworks and languages.
            If TypeOf ex Is ObjectDisposedException OrElse (TypeOf ex Is SocketException AndAlso CType(ex, SocketException).SocketErrorCode = SocketError.Interrupted) Then
                Return
            End If
        End Try
        'Recursion of the thread
        receiveAmessage()
    End Sub

    Private Sub startButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles startButton.Click
        ' The previous run's names and times are saved before the command, so the station's reply
        ' cannot overwrite them first.
        saveRunSub()
        sendAmessage("WIN|go")
        wait1second()
    End Sub

    Private Sub ipAddressTimekeeper_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ipAddressTimekeeper.TextChanged

    End Sub

    Private Sub autoRearmCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autoRearmCheckbox.CheckedChanged
        If autoRearmCheckbox.Enabled = True Then

            saveRunSub()

            sendAmessage("WIN|rearm")
            wait1second()
        End If
    End Sub

    Private Sub manualStartCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles manualStartCheckbox.CheckedChanged
        If manualStartCheckbox.Enabled = True Then

            saveRunSub()

            sendAmessage("WIN|manualStart")
            wait1second()
        End If
    End Sub

    ''' <summary>
    ''' Blocks about one second while still pumping messages. Incoming updates can render, but
    ''' Panel1 cannot send another command in the meantime.
    ''' </summary>
    Sub wait1second()
        waitAnimation.Visible = True
        Panel1.Enabled = False  'lock the Panel1 untill the data is updated
        ' Measures the elapsed time, so the wait also ends when midnight falls within it.
        Dim stime As System.Diagnostics.Stopwatch = System.Diagnostics.Stopwatch.StartNew()
        Do Until stime.ElapsedMilliseconds >= 1000
            Application.DoEvents()  'Applicaiton yield to all the UI 
        Loop
        Panel1.Enabled = True  'unlock the Panel1 before the data is updated
        waitAnimation.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ipAddressTimekeeper.Text = getGateway()
    End Sub

    Function getGateway() As String
        ' A station address given on the command line takes the place of the gateway lookup.
        If Command() <> "" Then
            Return Command()
        End If

        ' Retrieve and enumerate the interfaces.
        Dim adapters As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
        Dim adapterProperties As IPInterfaceProperties = Nothing
        Dim gateways As GatewayIPAddressInformationCollection = Nothing
        For Each adapter As NetworkInterface In adapters
            adapterProperties = adapter.GetIPProperties()
            gateways = adapterProperties.GatewayAddresses

            ' In some cases, there is no gateway for the interface.
            For Each gateway As GatewayIPAddressInformation In gateways
                ' Interfaces without a gateway report 0.0.0.0. The first real gateway in
                ' enumeration order wins.
                If Not gateway.Address.ToString().Equals("0.0.0.0") Then
                    Return gateway.Address.ToString()
                End If
            Next gateway
        Next adapter
        ' Used when no adapter has a gateway.
        Return "192.168.43.1" 'FALLBACK IF NO RESPONSE'
    End Function

    '--> FUNCTIONS TO SEND SETTINGS AND STATUS COMMAND TO TIMEKEEPER

    Private Sub delayManualStart_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles delayManualStart.MouseUp
        'CODE TO CHANGE MANUAL START DELAY
        Dim newDelay As String
        Dim newDelayInt As Integer
        Dim defaultNewDelay As String = "1"
        newDelay = InputBox("Insert New Delay in seconds", "DELAY", defaultNewDelay)
        ' InputBox returns "" on Cancel, so nothing is sent.
        If newDelay <> "" Then
            ' Val reads the leading number and gives 0 for non-numeric text. For example, "3s"
            ' sends WIN|delay|3.
            newDelayInt = Val(newDelay)
            sendAmessage("WIN|delay|" & newDelayInt)
            wait1second()
        End If
    End Sub

    Private Sub delayManualStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delayManualStart.TextChanged

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'SHOW STATUS OF THE TC SENDING A COMMAND STATUS

        If Button2.Text = "SHOW STATUS" Then
            sendAmessage("WIN|status")
            wait1second()
        Else 'closeStatus
            sendAmessage("WIN|closeStatus")
            wait1second()
        End If

    End Sub


    Private Sub rightTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rightTime.TextChanged

    End Sub

    Private Sub saveRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveRun.Click
        'Save Single time if new
        saveRunSub()
    End Sub

    ''' <summary>
    ''' Appends one tab-separated line, leftName, leftTime, rightName, rightTime, to history.txt in
    ''' the working directory.
    ''' </summary>
    Sub saveRunSub()
        Dim fileString As String
        Dim currentLine As String

        'Save Single time if new
        currentLine = leftName.Text & vbTab & leftTime.Text & vbTab & rightName.Text & vbTab & rightTime.Text

        ' Skips a line identical to the last one written, so repeated commands without a new run
        ' add nothing. lastSavedLine lives only in memory, so after a restart the same line can be
        ' written again.
        If currentLine = lastSavedLine Then
            Return
        End If

        fileString = "history.txt"
        Dim writer As StreamWriter = New StreamWriter(fileString, True)  'access file and adding text
        writer.Write(currentLine & vbCrLf) 'write line in the file, CRLF as Form2 reads and writes it
        writer.Close() 'close the file
        lastSavedLine = currentLine 'saving last saved line
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub showHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showHistory.Click
        Form2.ShowDialog()
    End Sub
End Class
