Imports System.Net
Imports System.Net.Sockets

Public Class FrmMain

    Private Sub ButtonSearch_Click(sender As Object, e As EventArgs) Handles ButtonSearch.Click
        Me.Cursor = Cursors.WaitCursor
        ListViewConverters.Items.Clear()

        ' The search request is the packet's first three bytes, broadcast to port 1092 (&H444).
        ' The socket takes a free port of its own, so it never clashes with frmEdit.Sendout on 64058.
        Using udpClient As New UdpClient(0)
            udpClient.EnableBroadcast = True
            Dim request As Byte() = HexStringToByteArray("000001")
            udpClient.Send(request, request.Length, New IPEndPoint(IPAddress.Broadcast, &H444))

            ' Every reply that arrives within two seconds is listed. The reply's sender is the
            ' converter's address; the reply itself is its settings packet.
            Dim stopAt As DateTime = DateTime.Now.AddSeconds(2)
            While DateTime.Now < stopAt
                If udpClient.Client.Poll(100000, SelectMode.SelectRead) Then
                    Dim remoteEP As New IPEndPoint(IPAddress.Any, 0)
                    Dim cData As String = BitConverter.ToString(udpClient.Receive(remoteEP)).Replace("-", "")
                    Dim paramlst As List(Of String) = ParseDataString(cData)
                    Dim item As New ListViewItem(New String() {paramlst(9), remoteEP.Address.ToString(), paramlst(7)})
                    item.Tag = cData
                    ListViewConverters.Items.Add(item)
                End If
            End While
        End Using

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ButtonEdit_Click(sender As Object, e As EventArgs) Handles ButtonEdit.Click
        If ListViewConverters.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = ListViewConverters.SelectedItems(0)
        Using frm As New frmEdit(item.Tag, item.SubItems(1).Text, item.Text)
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub ButtonTerminal_Click(sender As Object, e As EventArgs) Handles ButtonTerminal.Click
        If ListViewConverters.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = ListViewConverters.SelectedItems(0)
        Using frm As New FrmTerminal(item.Tag, item.SubItems(1).Text, item.Text)
            frm.ShowDialog(Me)
        End Using
    End Sub

End Class
