Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Remora_Configurator

Module TestHelpers

    ' The stand-in runs in the converter's namespace; tests/run.sh names its address and its
    ' console's two ends.
    Public ReadOnly ConverterIP As String = Environment.GetEnvironmentVariable("CONVERTER_IP")

    ''' <summary>A settings packet built through the program's own hex helpers.</summary>
    Public Function Packet(Optional mode As String = "00", Optional port As Integer = 4001, Optional destinationPort As Integer = 4002,
                           Optional destinationIP As String = "10.47.0.1", Optional name As String = "TestConv", Optional deviceID As String = "287ABE000001") As String
        Dim s As String = New String("0"c, 236)
        s = ReplaceString(s, 5, "01")
        s = ReplaceString(s, 7, IpToHex("10.47.0.9") & IpToHex("255.255.255.0") & IpToHex("10.47.0.1") & IpToHex(destinationIP))
        s = ReplaceString(s, 39, DecimalToHex(port, 4) & DecimalToHex(destinationPort, 4) & mode)
        s = ReplaceString(s, 69, deviceID & "04" & StringToHexWithPadding(name, 10))
        s = ReplaceString(s, 131, IpToHex("10.47.0.1") & StringToHexWithPadding(destinationIP, 30))
        Return ReplaceString(s, 203, DecimalToHex(80, 4) & DecimalToHex(1000, 4) & IpToHex("239.1.2.3"))
    End Function

    ''' <summary>Runs the message loop until the condition holds or the time is up.</summary>
    Public Function Pump(condition As Func(Of Boolean), Optional milliseconds As Integer = 3000) As Boolean
        Dim stopAt As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        While Not condition()
            If DateTime.Now > stopAt Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Return True
    End Function

    Public Function Find(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Public Sub Click(form As Form, name As String)
        Find(Of Button)(form, name).PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the modal dialogs that the next click opens: a file dialog gets the path and its
    ''' Open or Save button, any other form is closed and its message or title kept in the list returned.
    ''' </summary>
    Public Function AnswerDialogs(owner As Form, Optional path As String = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   If owner.IsDisposed Then timer.Dispose() : Return
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                       Dim fileName = f.Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                       If fileName IsNot Nothing Then
                                           fileName.Text = path
                                           f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                                       Else
                                           Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           messages.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return messages
    End Function

    ''' <summary>Receives one UDP datagram as hex text, or Nothing after the timeout.</summary>
    Public Function ReceiveHex(udp As UdpClient, Optional milliseconds As Integer = 3000) As String
        If Not udp.Client.Poll(milliseconds * 1000, SelectMode.SelectRead) Then Return Nothing
        Return BitConverter.ToString(udp.Receive(New IPEndPoint(IPAddress.Any, 0))).Replace("-", "")
    End Function

    ''' <summary>Writes the stand-in's settings with another work mode and returns its new search reply.</summary>
    Public Function SetStandInMode(mode As String) As String
        Using udp As New UdpClient()
            Dim converter As New IPEndPoint(IPAddress.Parse(ConverterIP), 1092)
            udp.Send(New Byte() {0, 0, 1}, 3, converter)
            Dim write As Byte() = HexStringToByteArray(ReplaceString(ReplaceString(ReceiveHex(udp), 5, "02"), 47, mode))
            udp.Send(write, write.Length, converter)
            Thread.Sleep(300)
            udp.Send(New Byte() {0, 0, 1}, 3, converter)
            Return ReceiveHex(udp)
        End Using
    End Function

    ''' <summary>Types a line on the stand-in's console.</summary>
    Public Sub StandInTypes(line As String)
        Using fifo As New FileStream(Environment.GetEnvironmentVariable("STANDIN_IN"), FileMode.Open, FileAccess.Write)
            Dim data As Byte() = Text.Encoding.ASCII.GetBytes(line & vbLf)
            fifo.Write(data, 0, data.Length)
        End Using
    End Sub

    Public Function StandInPrinted() As String
        Return File.ReadAllText(Environment.GetEnvironmentVariable("STANDIN_OUT"))
    End Function

End Module
