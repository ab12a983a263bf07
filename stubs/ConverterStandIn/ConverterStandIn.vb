' A plain stand-in for the serial-to-Ethernet converter, not its firmware. It answers the search
' on UDP port 1092, takes a write meant for its device ID, and runs the data link of its work mode
' with this console as the serial side: what arrives from the network is printed on standard
' output, each line typed on standard input is sent (\xhh escapes become bytes). Its notes go to
' standard error. Usage: mono ConverterStandIn.exe converter.EXconfig
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module ConverterStandIn
    Private settingsFile As String
    Private settings As String
    Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    ' The data link: a generation number that each restart raises, the sockets it holds, and
    ' where a typed line goes.
    Private ReadOnly linkLock As New Object
    Private linkGeneration As Integer = 0
    Private ReadOnly linkSockets As New List(Of IDisposable)
    Private tcpStream As NetworkStream
    Private udpLink As UdpClient
    Private udpHost As String
    Private udpPort As Integer

    Sub Main(args As String())
        settingsFile = args(0)
        settings = File.ReadAllText(settingsFile).Trim()
        Dim config As New UdpClient(New IPEndPoint(IPAddress.Any, &H444))
        StartThread(Sub() ConfigLoop(config))
        StartLink()

        Dim line As String = Console.ReadLine()
        While line IsNot Nothing
            Dim data As Byte() = Latin1.GetBytes(ReplaceHexWithAscii(line))
            Try
                If tcpStream IsNot Nothing Then
                    tcpStream.Write(data, 0, data.Length)
                ElseIf udpLink IsNot Nothing Then
                    udpLink.Send(data, data.Length, udpHost, udpPort)
                Else
                    Console.Error.WriteLine("No data link is up; nothing sent.")
                End If
            Catch ex As Exception
                Console.Error.WriteLine("Send failed: " & ex.Message)
            End Try
            line = Console.ReadLine()
        End While
    End Sub

    ' Search requests are answered with the settings (command 01, status 1 while a TCP link is
    ' up); a write with this device ID replaces them. Anything else is ignored.
    Private Sub ConfigLoop(config As UdpClient)
        While True
            Dim remoteEP As New IPEndPoint(IPAddress.Any, 0)
            Dim cHex As String = BitConverter.ToString(config.Receive(remoteEP)).Replace("-", "")
            If cHex = "000001" Then
                Dim reply As Byte() = HexStringToByteArray(ReplaceString(ReplaceString(settings, 5, "01"), 127, If(tcpStream IsNot Nothing, "01", "00")))
                config.Send(reply, reply.Length, remoteEP)
                Console.Error.WriteLine("Search from " & remoteEP.ToString() & " answered.")
            ElseIf cHex.Length = settings.Length AndAlso Mid(cHex, 5, 2) = "02" AndAlso Mid(cHex, 69, 12) = Mid(settings, 69, 12) Then
                settings = cHex
                File.WriteAllText(settingsFile, settings)
                Console.Error.WriteLine("Settings written by " & remoteEP.Address.ToString() & ", name " & ParseDataString(settings)(9))
                StartLink()
            End If
        End While
    End Sub

    Private Sub StartLink()
        SyncLock linkLock
            linkGeneration += 1
            For Each s As IDisposable In linkSockets
                s.Dispose()
            Next
            linkSockets.Clear()
            tcpStream = Nothing
            udpLink = Nothing

            Dim p As List(Of String) = ParseDataString(settings)
            Dim generation As Integer = linkGeneration
            Dim destination As String = If(p(25) <> "", p(25), p(3))
            Select Case p(6)
                Case "00"
                    Dim listener As New TcpListener(IPAddress.Any, CInt(p(4)))
                    listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
                    listener.Start()
                    linkSockets.Add(listener.Server)
                    Console.Error.WriteLine("Work mode 00: TCP server on port " & p(4))
                    StartThread(Sub() AcceptLoop(listener, generation))
                Case "01"
                    Console.Error.WriteLine("Work mode 01: TCP client to " & destination & " port " & p(5))
                    StartThread(Sub() ConnectLoop(destination, CInt(p(5)), generation))
                Case "02", "03"
                    udpHost = If(p(6) = "02", destination, p(24))
                    udpPort = CInt(p(5))
                    udpLink = New UdpClient(CInt(p(4)))
                    linkSockets.Add(udpLink)
                    Console.Error.WriteLine("Work mode " & p(6) & ": UDP on port " & p(4) & ", sending to " & udpHost & " port " & p(5))
                    Dim udp As UdpClient = udpLink
                    StartThread(Sub() UdpLoop(udp))
            End Select
        End SyncLock
    End Sub

    Private Sub AcceptLoop(listener As TcpListener, generation As Integer)
        Try
            While True
                TcpLink(listener.AcceptTcpClient(), generation)
            End While
        Catch ex As Exception
        End Try
    End Sub

    ' Tried again each second until it connects, and again after the link drops.
    Private Sub ConnectLoop(host As String, port As Integer, generation As Integer)
        While generation = linkGeneration
            Try
                TcpLink(New TcpClient(host, port), generation)
            Catch ex As Exception
            End Try
            Thread.Sleep(1000)
        End While
    End Sub

    Private Sub TcpLink(client As TcpClient, generation As Integer)
        SyncLock linkLock
            If generation <> linkGeneration Then client.Close() : Return
            linkSockets.Add(client)
            tcpStream = client.GetStream()
        End SyncLock
        Console.Error.WriteLine("TCP link up with " & client.Client.RemoteEndPoint.ToString())
        Dim stream As NetworkStream = client.GetStream()
        Dim buffer(1023) As Byte
        Try
            Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
            While count > 0
                Console.WriteLine(ConvertToVisible(Latin1.GetString(buffer, 0, count), True))
                count = stream.Read(buffer, 0, buffer.Length)
            End While
        Catch ex As Exception
        End Try
        SyncLock linkLock
            If tcpStream Is stream Then tcpStream = Nothing
        End SyncLock
        client.Close()
        Console.Error.WriteLine("TCP link down.")
    End Sub

    Private Sub UdpLoop(udp As UdpClient)
        Try
            While True
                Dim remoteEP As New IPEndPoint(IPAddress.Any, 0)
                Console.WriteLine(ConvertToVisible(Latin1.GetString(udp.Receive(remoteEP)), True))
            End While
        Catch ex As Exception
        End Try
    End Sub

    Private Sub StartThread(work As ThreadStart)
        Dim t As New Thread(work)
        t.IsBackground = True
        t.Start()
    End Sub
End Module
