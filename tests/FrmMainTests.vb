Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Remora_Configurator

Public Class FrmMainTests

    <Fact>
    Public Sub SearchListsEachConverterThatAnswers()
        ' The test holds port 1092 and plays the converter: its thread answers the first request
        ' with the default packet.
        Using converter As New UdpClient(1092)
            Dim requestFrom As IPEndPoint = Nothing
            Dim request As Byte() = Nothing
            Dim answer As New Thread(Sub()
                                         Dim remote As New IPEndPoint(IPAddress.Any, 0)
                                         request = converter.Receive(remote)
                                         requestFrom = remote
                                         Dim reply As Byte() = HexStringToByteArray(Packet())
                                         converter.Send(reply, reply.Length, remote)
                                     End Sub)
            answer.Start()
            Using frm As New FrmMain()
                frm.Show()
                ' Search collects replies for two seconds before returning, so the thread's reply
                ' is already listed when Click returns.
                Click(frm, "ButtonSearch")
                Dim item = Find(Of ListView)(frm, "ListViewConverters").Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "TestConv")
                ' Column 1 is the reply's sender address, and column 2 is the MAC formatted with
                ' colons.
                Assert.Equal(requestFrom.Address.ToString(), item.SubItems(1).Text)
                Assert.Equal("28:7A:BE:00:00:01", item.SubItems(2).Text)
                Assert.Equal(New Byte() {0, 0, 1}, request)
                ' The request must come from a free port, not 64058.
                Assert.NotEqual(64058, requestFrom.Port)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub EditAndTerminalDoNothingWithNoConverterSelected()
        Using frm As New FrmMain()
            frm.Show()
            ' An empty list shows that neither button raised a dialog when nothing was selected.
            Dim dialogs As List(Of String) = AnswerDialogs(frm)
            Click(frm, "ButtonEdit")
            Click(frm, "ButtonTerminal")
            Assert.Empty(dialogs)
        End Using
    End Sub

End Class
