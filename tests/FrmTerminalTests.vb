Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Remora_Configurator

Public Class FrmTerminalTests

    ''' <summary>
    ''' The terminal takes the packet, the converter's address and its name, as frmEdit does.
    ''' </summary>
    Private Function OpenTerminal(data As String, ip As String) As FrmTerminal
        Dim frm As New FrmTerminal(data, ip, "TestConv")
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' Received text is appended asynchronously, so the check polls through Pump instead of reading
    ''' once.
    ''' </summary>
    Private Function Shows(frm As FrmTerminal, text As String) As Boolean
        Return Pump(Function() frm.RichTextBoxReceive.Text.Contains(text))
    End Function

    ''' <summary>
    ''' Read may return fewer bytes than asked for, so it loops. The 3000 ms ReadTimeout makes a
    ''' missing byte end in an exception instead of a hang.
    ''' </summary>
    Private Function ReadBytes(stream As NetworkStream, count As Integer) As String
        Dim buffer(count - 1) As Byte
        Dim got As Integer = 0
        stream.ReadTimeout = 3000
        While got < count
            got += stream.Read(buffer, got, count - got)
        End While
        Return Encoding.ASCII.GetString(buffer)
    End Function

    <Fact>
    Public Sub TellsHowTheConverterIsSetUp()
        ' In work mode 01 the converter is a TCP client, so the label tells the user to run a TCP
        ' server. Port 4002 is the packet's destination port.
        Using frm = OpenTerminal(Packet("01", destinationIP:="10.47.0.1"), "10.47.0.9")
            Assert.Equal("Terminal : TestConv (10.47.0.9)", frm.Text)
            Assert.Contains("configured as TCP Client", frm.LabelInfo.Text)
            Assert.Contains("destination IP is 10.47.0.1 and port 4002", frm.LabelInfo.Text)
            Assert.Contains("a TCP server", frm.LabelInfo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConverterAsTcpServer_ExchangesTextBothWays()
        Dim peer As New TcpListener(IPAddress.Loopback, 0)
        peer.Start()
        ' In work mode 00 the converter is a TCP server. A loopback listener on a free port plays
        ' the converter, and the terminal connects to it.
        Using frm = OpenTerminal(Packet("00", port:=CType(peer.LocalEndpoint, IPEndPoint).Port), "127.0.0.1")
            frm.ButtonStart.PerformClick()
            Using device As TcpClient = peer.AcceptTcpClient()
                Assert.True(frm.GroupBoxSend.Enabled)
                ' The four bytes "ok" CR LF appear with CR and LF shown as tags.
                device.GetStream().Write(Encoding.ASCII.GetBytes("ok" & vbCrLf), 0, 4)
                Assert.True(Shows(frm, "ok<CR><LF>"))
                ' The "\x07" escape becomes one BEL byte, so three bytes go out.
                frm.TextBoxSend.Text = "go\x07"
                frm.ButtonSend.PerformClick()
                Assert.Equal("go" & ChrW(7), ReadBytes(device.GetStream(), 3))
                ' When the converter side closes, the send group turns off.
                device.Close()
                Assert.True(Pump(Function() Not frm.GroupBoxSend.Enabled))
                frm.ButtonStart.PerformClick()
                Assert.Equal("Start", frm.ButtonStart.Text)
            End Using
        End Using
        peer.Stop()
    End Sub

    <Fact>
    Public Sub ConverterAsTcpServer_NobodyListening_ConnectionFails()
        ' Starting and then stopping the listener yields a port that nothing listens on, so the
        ' connection must fail.
        Dim peer As New TcpListener(IPAddress.Loopback, 0)
        peer.Start()
        Dim port As Integer = CType(peer.LocalEndpoint, IPEndPoint).Port
        peer.Stop()
        Using frm = OpenTerminal(Packet("00", port:=port), "127.0.0.1")
            frm.ButtonStart.PerformClick()
            Assert.True(Shows(frm, "Connection failed."))
            Assert.Equal("Start", frm.ButtonStart.Text)
            Assert.False(frm.GroupBoxSend.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ConverterAsTcpClient_ConnectsToTheTerminal()
        ' In work mode 01 the terminal listens on the destination port 4102. The destination is
        ' set to this PC's active address, so no warning is expected.
        Using frm = OpenTerminal(Packet("01", destinationPort:=4102, destinationIP:=GetActiveIPv4Address()), "127.0.0.1")
            frm.ButtonStart.PerformClick()
            Dim device As New TcpClient()
            ' Connecting is retried until the terminal's listener is up.
            Assert.True(Pump(Function()
                                 Try
                                     device.Connect("127.0.0.1", 4102)
                                 Catch ex As SocketException
                                 End Try
                                 Return device.Connected
                             End Function))
            Assert.True(Shows(frm, "Client connected : 127.0.0.1"))
            device.GetStream().Write(Encoding.ASCII.GetBytes("id" & ChrW(3)), 0, 3)
            Assert.True(Shows(frm, "id<ETX>"))
            frm.TextBoxSend.Text = "\x02go"
            frm.ButtonSend.PerformClick()
            Assert.Equal(ChrW(2) & "go", ReadBytes(device.GetStream(), 3))
            Assert.DoesNotContain("destination in not this PC", frm.RichTextBoxReceive.Text)
            device.Close()
            Assert.True(Pump(Function() Not frm.GroupBoxSend.Enabled))
            frm.ButtonStart.PerformClick()
            ' The first click stops the server. The next click starts it again, so the form closes
            ' while it listens.
            Assert.True(Shows(frm, "Server stopped."))
            Assert.Equal("Start", frm.ButtonStart.Text)
            frm.ButtonStart.PerformClick()
        End Using
        ' The terminal was closed while it listened. The converter connecting and leaving again
        ' must not end the test run with an exception on a reader thread.
        Using device As New TcpClient("127.0.0.1", 4102)
            ' The pause gives the terminal's reader thread time to see the connection and its
            ' close.
            Thread.Sleep(300)
        End Using
        Thread.Sleep(300)
    End Sub

    <Fact>
    Public Sub ConverterAsTcpClient_WarnsWhenItsDestinationIsNotThisPC()
        Using frm = OpenTerminal(Packet("01", destinationPort:=4103, destinationIP:="10.47.0.200"), "127.0.0.1")
            frm.ButtonStart.PerformClick()
            Assert.True(Shows(frm, "The adaptors' destination in not this PC's address : " & GetActiveIPv4Address()))
            ' The first five characters of the warning are selected to read their color.
            frm.RichTextBoxReceive.Select(frm.RichTextBoxReceive.Text.IndexOf("The adaptors'"), 5)
            Assert.Equal(Color.Red.ToArgb(), frm.RichTextBoxReceive.SelectionColor.ToArgb())
            frm.ButtonStart.PerformClick()
        End Using
    End Sub

    <Theory>
    <InlineData("02")>
    <InlineData("03")>
    Public Sub ConverterInUdpMode_ExchangesTextBothWays(mode As String)
        ' Work mode 02 sends to the destination IP and 03 to the multicast group, and both
        ' exchange text with the converter at ConverterIP.
        Using frm = OpenTerminal(SetStandInMode(mode), ConverterIP)
            ' The terminal sends from the converter's own port, 4001; while another program holds
            ' it, Start fails.
            Using sendPortTaken As New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp) With {.ExclusiveAddressUse = True}
                sendPortTaken.Bind(New IPEndPoint(IPAddress.Any, 4001))
                frm.ButtonStart.PerformClick()
                Assert.True(Shows(frm, "Error : "))
                Assert.Equal("Start", frm.ButtonStart.Text)
            End Using
            ' Once the other socket is released, Start succeeds.
            frm.ButtonStart.PerformClick()
            ' The typed "\x0d" becomes a CR byte before it is sent over UDP, and the terminal
            ' shows it as <CR>.
            StandInTypes("from device " & mode & "\x0d")
            Assert.True(Shows(frm, "from device " & mode & "<CR>"))
            frm.TextBoxSend.Text = "to device " & mode & "\x09!"
            frm.ButtonSend.PerformClick()
            ' The converter prints received bytes with control characters as tags, so the tab
            ' shows as <HT>.
            Assert.True(Pump(Function() StandInPrinted().Contains("to device " & mode & "<HT>!")))
            frm.ButtonStart.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub PresetButtonSendsItsFrameAndShowsItAsHexText()
        ' A loopback listener plays a converter in work mode 00, as in the TCP server test.
        Dim peer As New TcpListener(IPAddress.Loopback, 0)
        peer.Start()
        Using frm = OpenTerminal(Packet("00", port:=CType(peer.LocalEndpoint, IPEndPoint).Port), "127.0.0.1")
            frm.ButtonStart.PerformClick()
            Using device As TcpClient = peer.AcceptTcpClient()
                frm.ButtonBeep.PerformClick()
                ' The frame is 27 bytes: "~", byte 01, "0000", the 19 characters
                ' "@BEEPON2500F300T20V", ";" and byte 03.
                Assert.Equal("~" & ChrW(1) & "0000@BEEPON2500F300T20V;" & ChrW(3), ReadBytes(device.GetStream(), 27))
                ' In the send box, the "~" appears as \x7e and the ";" as \x3b, and the two
                ' control bytes also appear as \xhh.
                Assert.Equal("\x7e\x010000@BEEPON2500F300T20V\x3b\x03", frm.TextBoxSend.Text)
                frm.ButtonStart.PerformClick()
            End Using
        End Using
        peer.Stop()
    End Sub

End Class
