' Runs a terminal window for a converter, talking to it over one of four transports chosen by a
' mode code in its configuration: the PC as TCP client, the PC as TCP server, plain UDP, or UDP
' multicast. The constructor turns the configuration string into paramlst, fixes the work mode and
' ports, and describes the setup in LabelInfo. ButtonStart then toggles that transport on and off.
' Background threads read incoming data and pass it to AddToRichTextbox, which moves the write
' onto the UI thread. The send buttons build a framed command and write it over whichever
' transport the work mode selects. The receive loops stop through shared flags such as
' tcpServerlistening, tcpClientkeepReceiving and UdpServerRunning, which the Start/Stop branches
' set and clear.
Imports System.IO.Ports
Imports System.Net
Imports System.Net.IPAddress
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Public Class FrmTerminal
    ''' <summary>
    ''' Configuration fields, read by position from the list ParseDataString returns. The code reads
    ''' index 3 (the converter's destination IP), 4 and 5 (ports), 6 (mode code) and 24 (multicast
    ''' group IP).
    ''' </summary>
    Private paramlst As List(Of String)

    ''' <summary>
    ''' Set when the server is started and cleared on Stop. HandleClient keeps reading only while it
    ''' is True.
    ''' </summary>
    Private tcpServerlistening As Boolean = False
    Private tcpClientConnected As Boolean = False
    Dim UdpServerRunning As Boolean = False
    Dim UDPlistenPort As Integer = 0
    Dim UDPSendPort As Integer = 0
    ''' <summary>
    ''' TcpClientReceiveMessages keeps looping only while this is True. Stop clears it before
    ''' closing the stream.
    ''' </summary>
    Dim tcpClientkeepReceiving As Boolean = False

    ''' <summary>
    ''' Holds first the thread running tcpServerListenForClients. That thread then overwrites the
    ''' field with the accept-loop thread.
    ''' </summary>
    Private tcpServerlistenThread As Thread
    Private tcpClientreceiveThread As Thread
    Dim udpServerThread As Thread

    Private tcpServerlistener As TcpListener
    Private tcpServerStream As NetworkStream
    Private tcpClientStream As NetworkStream

    ''' <summary>
    ''' Each accepted client replaces this field and tcpServerStream, so server-mode sends always go
    ''' to the most recently connected client.
    ''' </summary>
    Private tcpServerConnectedClient As TcpClient
    Private tcpClientClient As TcpClient
    Dim udpReceiver As UdpClient
    ''' <summary>
    ''' When the listen and send ports are equal, this refers to the same UdpClient as udpReceiver.
    ''' </summary>
    Dim udpSender As UdpClient

    Private _cIP As String = ""
    Private _cGroupIP As String = ""
    ''' <summary>
    ''' One of "PCisClient", "PCisServer", "PCisUDP" or "PCisUDPMulti". It stays empty for any other
    ''' mode code, in which case Start and every send button do nothing.
    ''' </summary>
    Private _Workmode As String = ""
    ''' <summary>
    ''' In client mode this is the converter's port (paramlst(4)); in server mode it is the local
    ''' listening port (paramlst(5)). The UDP modes set it, but their sockets use UDPlistenPort and
    ''' UDPSendPort instead.
    ''' </summary>
    Private _Port As Integer = 0
    Private myIPaddresses As New List(Of String)
    Public Sub New(Data As String, cIp As String, cName As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        myIPaddresses = GetIPv4Addresses()

        ' configure this terminal
        paramlst = ParseDataString(Data)

        _cIP = cIp
        ' Index 24 is read in every mode, so the configuration list must hold at least 25 entries
        ' even when multicast is not used.
        _cGroupIP = paramlst(24)
        Dim message As String = ""

        ' The string ports in paramlst are converted implicitly to Integer when assigned, so a
        ' non-numeric port field raises an exception in the constructor. For example, a mode code
        ' of "01" makes the PC a server listening on paramlst(5).
        Select Case paramlst(6)
            Case "00"
                _Port = paramlst(4)
                _Workmode = "PCisClient"
                Dim tcpinfo As String = "TCP Server"
                ' vbNullChar is removed from the name so embedded NUL characters do not end up in
                ' the label or the window title.
                message = "The convertor " & cName.Trim.Replace(vbNullChar, "") & " is configured as " & tcpinfo & vbCrLf
                message = message & "It is listening on IP " & cIp & " and port " & paramlst(4) & vbCrLf & vbCrLf
                message = message & "This terminal application will connect to the convertor as TCP client."
            Case "01"
                _Port = paramlst(5)
                _Workmode = "PCisServer"
                Dim tcpinfo As String = "TCP Client"
                message = "The convertor " & cName.Trim.Replace(vbNullChar, "") & " is configured as " & tcpinfo & vbCrLf
                message = message & "It's destination IP is " & paramlst(3) & " and port " & paramlst(5) & vbCrLf & vbCrLf
                message = message & "This terminal application is a TCP server and wait for the converor to connect as TCP client."
            Case "02"
                _Port = paramlst(5)
                Dim tcpinfo As String = "UDP mode"
                message = "The convertor " & cName.Trim.Replace(vbNullChar, "") & " is configured in " & tcpinfo & vbCrLf
                message = message & "It is listening on IP " & cIp & " and port " & paramlst(5) & vbCrLf & vbCrLf

                message = message & "This terminal application will send UDP messages to the convertor on port " & paramlst(4)
                _Workmode = "PCisUDP"
                ' In UDP mode the PC binds local port paramlst(5) and sends to port paramlst(4) at
                ' _cIP.
                UDPlistenPort = paramlst(5)
                UDPSendPort = paramlst(4)
            Case "03"
                _Port = paramlst(5)
                Dim tcpinfo As String = "UDP multicast mode"
                message = "The convertor " & cName.Trim.Replace(vbNullChar, "") & " is configured in " & tcpinfo & vbCrLf
                message = message & "It is listening on IP " & _cGroupIP & " and port " & paramlst(5) & vbCrLf & vbCrLf
                message = message & "This terminal application will send UDP messages to the convertor on port " & paramlst(4)
                _Workmode = "PCisUDPMulti"
                ' Multicast uses the same port pair as plain UDP. In addition, ButtonStart joins
                ' the receiver to _cGroupIP.
                UDPlistenPort = paramlst(5)
                UDPSendPort = paramlst(4)
        End Select
        LabelInfo.Text = message
        Me.Text = "Terminal : " & cName.Trim.Replace(vbNullChar, "") & " (" & cIp & ")"
    End Sub

    Private Sub ComboBoxWorkMode_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Acts as a toggle for the current work mode: each branch starts its transport when its flag
    ''' is clear and stops it otherwise, flipping the caption between Start and Stop.
    ''' </summary>
    Private Sub ButtonStart_Click(sender As Object, e As EventArgs) Handles ButtonStart.Click

        Select Case _Workmode

            Case "PCisClient"

                ' Start as a TCP Client
                If Not tcpClientConnected Then
                    Try
                        Me.AddToRichTextbox(RichTextBoxReceive, "Client trying to connect to convertor server " & _cIP & " at port " & _Port, Color.Yellow)
                        tcpClientClient = New TcpClient()
                        ' Connect runs synchronously on the UI thread, so the form is unresponsive
                        ' until the connection succeeds or fails.
                        tcpClientClient.Connect(_cIP, _Port)
                        tcpClientStream = tcpClientClient.GetStream()

                        Me.AddToRichTextbox(RichTextBoxReceive, "Connected.", Color.LightGreen)
                        Me.Invoke(Sub()
                                      GroupBoxSend.Enabled = True
                                  End Sub)

                        ButtonStart.Text = "Stop"

                        tcpClientkeepReceiving = True
                        tcpClientreceiveThread = New Thread(AddressOf TcpClientReceiveMessages)
                        tcpClientreceiveThread.IsBackground = True
                        tcpClientreceiveThread.Start()
                        ' The flag is set last, so a failed connect leaves it False and the next
                        ' click tries again.
                        tcpClientConnected = True
                    Catch ex As Exception
                        ' The client built just before is closed so a failed attempt leaves no
                        ' open socket behind.
                        tcpClientClient.Close()
                        Me.AddToRichTextbox(RichTextBoxReceive, "Connection failed.", Color.Red)

                    End Try
                Else
                    Me.Invoke(Sub()
                                  GroupBoxSend.Enabled = False
                              End Sub)
                    Try
                        tcpClientkeepReceiving = False

                        If tcpClientreceiveThread IsNot Nothing AndAlso tcpClientreceiveThread.IsAlive Then
                            ' Join waits at most 500 ms. A Read blocked on the stream ends only
                            ' when the stream is closed next, since clearing the flag cannot
                            ' interrupt it.
                            tcpClientreceiveThread.Join(500)
                        End If
                        If tcpClientStream IsNot Nothing Then
                            tcpClientStream.Close()
                        End If
                        If tcpClientClient IsNot Nothing Then
                            tcpClientClient.Close()
                        End If

                        Me.AddToRichTextbox(RichTextBoxReceive, "Disconnected from server.", Color.Red)
                        tcpClientConnected = False
                    Catch ex As Exception
                        MessageBox.Show("Error during disconnect: " & ex.Message)
                    End Try
                    ButtonStart.Text = "Start"
                End If

            Case "PCisServer"

                ' Start TCP Server (listen for client)
                If Not tcpServerlistening Then
                    ' The flag is set before the thread starts, so HandleClient sees True as soon
                    ' as a client arrives.
                    tcpServerlistening = True
                    tcpServerlistenThread = New Thread(AddressOf tcpServerListenForClients)
                    tcpServerlistenThread.IsBackground = True
                    tcpServerlistenThread.Start()

                    Me.AddToRichTextbox(RichTextBoxReceive, "Server started on port " & _Port, Color.Yellow)
                    Me.AddToRichTextbox(RichTextBoxReceive, "Wait a few moments to get the client connected.", Color.Yellow)
                    ' Compares the converter's destination IP with this PC's IPv4 addresses. A
                    ' mismatch only prints a warning; the server still runs.
                    If Not GetIPv4Addresses().Contains(paramlst(3)) Then
                        Me.AddToRichTextbox(RichTextBoxReceive, "The adaptors' destination in not this PC's address : " & GetActiveIPv4Address(), Color.Red)
                    End If
                    ButtonStart.Text = "Stop"

                Else
                    Me.Invoke(Sub()
                                  GroupBoxSend.Enabled = False
                              End Sub)

                    tcpServerlistening = False
                    ' Stopping the listener makes AcceptTcpClient throw, ending the accept loop.
                    ' Closing the stream makes a blocked Read in HandleClient throw, ending that
                    ' loop.
                    tcpServerlistener.Stop()
                    If tcpServerStream IsNot Nothing Then
                        tcpServerStream.Close()
                    End If
                    ButtonStart.Text = "Start"

                    Me.AddToRichTextbox(RichTextBoxReceive, "Server stopped.", Color.Red)

                End If


            Case "PCisUDP"

                If Not UdpServerRunning Then
                    Try
                        ' With equal ports a single socket both receives and sends, since a second
                        ' UdpClient bound to a port already in use would fail.
                        If UDPlistenPort = UDPSendPort Then
                            udpReceiver = New UdpClient(UDPlistenPort)
                            udpSender = udpReceiver
                        Else
                            udpReceiver = New UdpClient(UDPlistenPort)
                            udpSender = New UdpClient(UDPSendPort)
                        End If
                    Catch ex As Exception
                        ' A port is already in use. The receiver may already hold its port, so it
                        ' is closed, and the terminal stays stopped.
                        If udpReceiver IsNot Nothing Then udpReceiver.Close()
                        Me.AddToRichTextbox(RichTextBoxReceive, "Error : " & ex.Message, Color.Red)
                        Exit Sub
                    End Try
                    ' The flag is set only after both sockets opened; on failure the catch exits
                    ' early and the terminal stays stopped.
                    UdpServerRunning = True
                    udpServerThread = New Thread(AddressOf UDPReceiveLoop)
                    udpServerThread.IsBackground = True
                    udpServerThread.Start()
                    Me.AddToRichTextbox(RichTextBoxReceive, "Server listening on " & _cIP & " at port " & UDPlistenPort, Color.Yellow)
                    Me.AddToRichTextbox(RichTextBoxReceive, "Server will send on UPD port " & UDPSendPort & " to IP  " & _cIP, Color.Yellow)
                    ButtonStart.Text = "Stop"

                    Me.Invoke(Sub()
                                  GroupBoxSend.Enabled = True
                              End Sub)
                Else

                    Me.AddToRichTextbox(RichTextBoxReceive, "UPD ports closed", Color.Red)
                    ' Waits up to 500 ms for the receive loop before the sockets are closed.
                    If udpServerThread IsNot Nothing AndAlso udpServerThread.IsAlive Then
                        udpServerThread.Join(500)
                    End If

                    ' Close errors are ignored. When the ports match, both names refer to one
                    ' socket, so it is closed twice.
                    Try
                        udpReceiver.Close()
                        udpSender.Close()
                    Catch ex As Exception
                    End Try

                    UdpServerRunning = False

                    ButtonStart.Text = "Start"

                    Me.Invoke(Sub()
                                  GroupBoxSend.Enabled = False
                              End Sub)

                End If

            Case "PCisUDPMulti"

                If Not UdpServerRunning Then
                    Try
                        If UDPlistenPort = UDPSendPort Then
                            udpReceiver = New UdpClient(UDPlistenPort)
                            udpSender = udpReceiver
                        Else
                            udpReceiver = New UdpClient(UDPlistenPort)
                            udpSender = New UdpClient(UDPSendPort)
                        End If
                    Catch ex As Exception
                        If udpReceiver IsNot Nothing Then udpReceiver.Close()
                        Me.AddToRichTextbox(RichTextBoxReceive, "Error : " & ex.Message, Color.Red)
                        Exit Sub
                    End Try
                    UdpServerRunning = True
                    ' Parse here is IPAddress.Parse, brought in through the import. Joining the
                    ' group lets datagrams addressed to the group IP reach udpReceiver.
                    udpReceiver.JoinMulticastGroup(Parse(_cGroupIP))
                    udpServerThread = New Thread(AddressOf UDPReceiveLoop)
                    udpServerThread.IsBackground = True
                    udpServerThread.Start()
                    Me.AddToRichTextbox(RichTextBoxReceive, "Server listening on " & _cGroupIP & " at port " & UDPlistenPort, Color.Yellow)
                    Me.AddToRichTextbox(RichTextBoxReceive, "Server will send on UPD port " & UDPSendPort & " to IP  " & _cGroupIP, Color.Yellow)
                    ButtonStart.Text = "Stop"

                    Me.Invoke(Sub()
                                  GroupBoxSend.Enabled = True
                              End Sub)
                Else

                    ' Same shutdown sequence as plain UDP mode; the multicast membership ends when
                    ' the receiver is closed.
                    Me.AddToRichTextbox(RichTextBoxReceive, "UPD ports closed", Color.Red)
                    If udpServerThread IsNot Nothing AndAlso udpServerThread.IsAlive Then
                        udpServerThread.Join(500)
                    End If

                    Try
                        udpReceiver.Close()
                        udpSender.Close()
                    Catch ex As Exception
                    End Try

                    UdpServerRunning = False

                    ButtonStart.Text = "Start"

                    Me.Invoke(Sub()
                                  GroupBoxSend.Enabled = False
                              End Sub)

                End If
        End Select

    End Sub
    ' Continuously receive UDP packets and update RichTextBox
    Private Sub UDPReceiveLoop()
        ' Receive fills remoteEP with the sender's address, but only the payload is used.
        Dim remoteEP As New IPEndPoint(IPAddress.Any, 0)
        ' Exceptions are swallowed and the loop goes on until UdpServerRunning is cleared. Each
        ' datagram is decoded as UTF-8 and shown in white.
        While UdpServerRunning
            Try
                Dim receivedData As Byte() = udpReceiver.Receive(remoteEP)
                Dim message = System.Text.Encoding.UTF8.GetString(receivedData)
                Me.AddToRichTextbox(RichTextBoxReceive, message, Color.White)
            Catch ex As Exception
                ' Ignore errors (socket closed during shutdown)
            End Try
        End While
    End Sub
    ''' <summary>
    ''' Binds the listener on all local interfaces at _Port, then hands the blocking accept loop to
    ''' another thread and returns. Start errors, such as the port being in use, appear in a message
    ''' box.
    ''' </summary>
    Private Sub tcpServerListenForClients()
        Try
            tcpServerlistener = New TcpListener(IPAddress.Any, _Port)
            tcpServerlistener.Start()
            tcpServerlistenThread = New Thread(AddressOf TcpServerHandleClientComm)
            tcpServerlistenThread.IsBackground = True
            tcpServerlistenThread.Start()

        Catch ex As Exception

            MsgBox("Error : " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Every accepted connection gets its own HandleClient thread. The loop ends only when
    ''' AcceptTcpClient throws, as it does after tcpServerlistener.Stop.
    ''' </summary>
    Private Sub TcpServerHandleClientComm()
        While (True)
            Try
                Dim Client As TcpClient = tcpServerlistener.AcceptTcpClient()
                Dim clientThread As New Thread(AddressOf HandleClient)
                clientThread.IsBackground = True
                clientThread.Start(Client)

            Catch ex As Exception
                Exit While
            End Try
        End While
    End Sub

    Private Sub HandleClient(ByVal clientObj As Object)
        ' Thread.Start passes its argument as Object, so the TcpClient is cast back here.
        Dim client As TcpClient = DirectCast(clientObj, TcpClient)
        Dim remoteEndPoint = DirectCast(client.Client.RemoteEndPoint, Net.IPEndPoint)
        Me.AddToRichTextbox(RichTextBoxReceive, "Client connected : " & remoteEndPoint.Address.ToString(), Color.LightGreen)

        tcpServerlistening = True

        ' Enable sending on GroupBoxSend. Exceptions are ignored, as when the form is already
        ' closed while its listener still accepts.
        Try
            Me.Invoke(Sub()
                          GroupBoxSend.Enabled = True
                      End Sub)
        Catch ex As Exception
        End Try

        ' From here on, the send buttons write to this client through the shared fields.
        tcpServerConnectedClient = client

        tcpServerStream = client.GetStream()

        While tcpServerlistening
            ' Data arrives in chunks of up to 1024 bytes, each decoded as UTF-8 and passed to
            ' AddToRichTextbox separately.
            Dim incomingdata(1023) As Byte
            Try
                Dim bytesRead As Integer = tcpServerStream.Read(incomingdata, 0, incomingdata.Length)
                If bytesRead > 0 Then
                    Dim message = System.Text.Encoding.UTF8.GetString(incomingdata, 0, bytesRead)
                    Me.AddToRichTextbox(RichTextBoxReceive, message, Color.White)
                Else
                    ' Zero bytes means the client closed its connection, which is handled below
                    ' like a failed read.
                    Throw New IO.IOException("The client closed the connection.")
                End If
            Catch ex As Exception
                ' Only this client is lost. The listener keeps running, so the state stays
                ' listening and the converter can connect again.
                client.Close()
                Try
                    Me.Invoke(Sub()
                                  GroupBoxSend.Enabled = False
                              End Sub)
                Catch
                    ' As above, the form may already be closed.
                End Try
                ' Leaving the loop ends this thread; the accept loop stays alive for the next
                ' connection.
                Exit While
            End Try
        End While
    End Sub
    ''' <summary>
    ''' Runs on the thread started by the client branch of ButtonStart. It ends when the flag is
    ''' cleared, the converter disconnects, or a read throws.
    ''' </summary>
    Private Sub TcpClientReceiveMessages()
        Dim buffer(1023) As Byte
        While tcpClientkeepReceiving
            Try
                ' Reads only while the stream is readable and the client reports itself connected.
                If tcpClientStream.CanRead AndAlso tcpClientClient.Connected Then
                    Dim bytesRead As Integer = tcpClientStream.Read(buffer, 0, buffer.Length)
                    If bytesRead > 0 Then
                        ' Decoded as ASCII, unlike the server path's UTF-8, so bytes above 127
                        ' show as '?'.
                        Dim message As String = Encoding.ASCII.GetString(buffer, 0, bytesRead)
                        Me.AddToRichTextbox(RichTextBoxReceive, message, Color.White)

                    Else
                        ' Zero bytes means the converter closed the connection: sending is turned
                        ' off until Stop and Start connect again.
                        Me.Invoke(Sub()
                                      GroupBoxSend.Enabled = False
                                  End Sub)
                        Exit While
                    End If
                End If
            Catch ex As Exception
                ' Ignore shutdown-related exceptions
                Exit While
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Builds the query frame: '~', character 1, the command text ending in ';', then character 3.
    ''' </summary>
    Private Sub ButtonQrySys_Click(sender As Object, e As EventArgs) Handles ButtonQrySys.Click

        Dim cmd As String = "~" & ChrW(1) & "0000@QRYSYS;" & ChrW(3)
        ' The text box shows the same frame with the tilde, control characters and semicolon
        ' written as \x escapes (7e, 01, 3b, 03).
        TextBoxSend.Text = "\x7e\x010000@QRYSYS\x3b\x03"

        If _Workmode = "PCisServer" Then

            ' In server mode the command is sent only when a client has been accepted; otherwise
            ' nothing happens and nothing is logged.
            If tcpServerConnectedClient IsNot Nothing AndAlso tcpServerStream IsNot Nothing Then
                Dim sendThread As New Thread(AddressOf SendToClient)
                sendThread.IsBackground = True
                sendThread.Start(cmd)
            End If
        ElseIf _Workmode = "PCisClient" Then


            If tcpClientClient IsNot Nothing AndAlso tcpClientClient.Connected Then
                Dim data As Byte() = Encoding.ASCII.GetBytes(cmd)
                ' Client-mode sends are written synchronously on the UI thread as ASCII.
                tcpClientStream.Write(data, 0, data.Length)
                tcpClientStream.Flush()  ' Ensure data is sent immediately
            Else
                Me.AddToRichTextbox(RichTextBoxReceive, "Not connected to server.", Color.Red)
            End If

        ElseIf _Workmode = "PCisUDP" Or _Workmode = "PCisUDPMulti" Then

            Dim data As Byte() = Encoding.ASCII.GetBytes(cmd)
            Try

                ' UDP sends go from udpSender to _cIP at UDPSendPort in both UDP modes.
                udpSender.Send(data, data.Length, _cIP, UDPSendPort)

            Catch ex As Exception
                Me.AddToRichTextbox(RichTextBoxReceive, "Error : " & ex.Message, Color.Red)
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Encodes the message as UTF-8 and writes it to the current server stream. Any failure,
    ''' including no stream yet, is caught and logged in red.
    ''' </summary>
    Private Sub SendToClient(cMessage As String)

        Try

            ' Send the command
            Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(cMessage)
            tcpServerStream.Write(data, 0, data.Length)

        Catch ex As Exception
            Me.AddToRichTextbox(RichTextBoxReceive, "Error communicating with client: " & ex.Message, Color.Red)
        End Try
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Public Sub AddToRichTextbox(rtb As RichTextBox, text As String, Optional clr As Color = Nothing)
        ' Calls from worker threads re-enter this method on the UI thread through a blocking
        ' Invoke. Exceptions are swallowed, for example when the form has already closed.
        If Me.InvokeRequired Then
            Try
                Me.Invoke(New _AddToRichTextbox(AddressOf AddToRichTextbox), rtb, text, clr)
            Catch ex As Exception

            End Try
        Else
            'initialize
            rtb.SelectionStart = rtb.TextLength
            ' Moving the caret to the end with no selection makes the appended text land after the
            ' existing content.
            rtb.SelectionLength = 0

            ' Color is a structure, so Nothing here is the default Color that the optional
            ' parameter supplies. Callers that pass no color get white.
            If clr = Nothing Then clr = Color.White

            ' The text first goes through ConvertToVisible, then is appended in the chosen color
            ' by AppendColorTagsLine.
            AppendColorTagsLine(rtb, ConvertToVisible(text, True), clr)

        End If
    End Sub
    ''' <summary>
    ''' Matches the signature of AddToRichTextbox so that Invoke can call it back.
    ''' </summary>
    Public Delegate Sub _AddToRichTextbox(rtb As RichTextBox, text As String, clr As Color)

    ''' <summary>
    ''' Sends the text box contents after ReplaceHexWithAscii, using the same transport routing as
    ''' the command buttons.
    ''' </summary>
    Private Sub ButtonSend_Click(sender As Object, e As EventArgs) Handles ButtonSend.Click

        If _Workmode = "PCisServer" Then

            ' Unlike the command buttons, this does not check for a connected client. With no
            ' stream, SendToClient catches the error and logs it.
            Dim sendThread As New Thread(AddressOf SendToClient)
            sendThread.IsBackground = True
            sendThread.Start(ReplaceHexWithAscii(TextBoxSend.Text))

        ElseIf _Workmode = "PCisClient" Then
            If tcpClientClient IsNot Nothing AndAlso tcpClientClient.Connected Then
                Dim data As Byte() = Encoding.ASCII.GetBytes(ReplaceHexWithAscii(TextBoxSend.Text))
                tcpClientStream.Write(data, 0, data.Length)
                tcpClientStream.Flush()  ' Ensure data is sent immediately

            Else
                Me.AddToRichTextbox(RichTextBoxReceive, "Not connected to server.", Color.Red)
            End If

        ElseIf _Workmode = "PCisUDP" Or _Workmode = "PCisUDPMulti" Then

            Dim data As Byte() = Encoding.ASCII.GetBytes(ReplaceHexWithAscii(TextBoxSend.Text))
            udpSender.Send(data, data.Length, _cIP, UDPSendPort)

        End If
    End Sub

    Private Sub ButtonBeep_Click(sender As Object, e As EventArgs) Handles ButtonBeep.Click

        ' Same framing as the query command; only the command text between '@' and ';' differs,
        ' and it is sent as is.
        Dim cmd As String = "~" & ChrW(1) & "0000@BEEPON2500F300T20V;" & ChrW(3)
        TextBoxSend.Text = "\x7e\x010000@BEEPON2500F300T20V\x3b\x03"

        ' The transport routing and its checks are identical to ButtonQrySys_Click.
        If _Workmode = "PCisServer" Then

            If tcpServerConnectedClient IsNot Nothing AndAlso tcpServerStream IsNot Nothing Then
                Dim sendThread As New Thread(AddressOf SendToClient)
                sendThread.IsBackground = True
                sendThread.Start(cmd)
            End If
        ElseIf _Workmode = "PCisClient" Then


            If tcpClientClient IsNot Nothing AndAlso tcpClientClient.Connected Then
                Dim data As Byte() = Encoding.ASCII.GetBytes(cmd)
                tcpClientStream.Write(data, 0, data.Length)
                tcpClientStream.Flush()  ' Ensure data is sent immediately
            Else
                Me.AddToRichTextbox(RichTextBoxReceive, "Not connected to server.", Color.Red)
            End If

        ElseIf _Workmode = "PCisUDP" Or _Workmode = "PCisUDPMulti" Then

            Dim data As Byte() = Encoding.ASCII.GetBytes(cmd)
            udpSender.Send(data, data.Length, _cIP, UDPSendPort)

        End If

    End Sub

    ''' <summary>
    ''' Sends a framed vibrate command with the same routing as ButtonQrySys_Click.
    ''' </summary>
    Private Sub ButtonVibrate_Click(sender As Object, e As EventArgs) Handles ButtonVibrate.Click

        ' Framed like the other commands: '~', character 1, the command text ending in ';', then
        ' character 3.
        Dim cmd As String = "~" & ChrW(1) & "0000@VIBRAT2000;" & ChrW(3)
        TextBoxSend.Text = "\x7e\x010000@VIBRAT2000\x3b\x03"

        If _Workmode = "PCisServer" Then

            If tcpServerConnectedClient IsNot Nothing AndAlso tcpServerStream IsNot Nothing Then
                Dim sendThread As New Thread(AddressOf SendToClient)
                sendThread.IsBackground = True
                sendThread.Start(cmd)
            End If
        ElseIf _Workmode = "PCisClient" Then


            If tcpClientClient IsNot Nothing AndAlso tcpClientClient.Connected Then
                Dim data As Byte() = Encoding.ASCII.GetBytes(cmd)
                tcpClientStream.Write(data, 0, data.Length)
                tcpClientStream.Flush()  ' Ensure data is sent immediately
            Else
                Me.AddToRichTextbox(RichTextBoxReceive, "Not connected to server.", Color.Red)
            End If

        ElseIf _Workmode = "PCisUDP" Or _Workmode = "PCisUDPMulti" Then

            Dim data As Byte() = Encoding.ASCII.GetBytes(cmd)
            udpSender.Send(data, data.Length, _cIP, UDPSendPort)

        End If


    End Sub

    Private Sub RichTextBoxReceive_TextChanged(sender As Object, e As EventArgs) Handles RichTextBoxReceive.TextChanged

    End Sub

    Private Sub PanelTop_Paint(sender As Object, e As PaintEventArgs) Handles PanelTop.Paint

    End Sub

    Private Sub LabelInfo_Click(sender As Object, e As EventArgs) Handles LabelInfo.Click

    End Sub

    Private Sub GroupBoxSend_Enter(sender As Object, e As EventArgs) Handles GroupBoxSend.Enter

    End Sub
End Class
