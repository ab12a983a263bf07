Imports System.IO
Imports System.Net.Sockets
Imports Remora_Configurator

Public Class FrmEditTests

    Private Function OpenEdit(Optional data As String = Nothing) As frmEdit
        Dim frm As New frmEdit(If(data, Packet()), "10.47.0.9", "TestConv")
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub OpensFilledFromTheReply()
        ' Offset 127 is the TCP link status byte, so writing "01" there makes the status label
        ' read as an established TCP connection.
        Using frm = OpenEdit(ReplaceString(Packet(), 127, "01"))
            Assert.Equal("Edit : TestConv (10.47.0.9)", frm.Text)
            Assert.Equal("TestConv", frm.TextBoxDeviceName.Text)
            Assert.Equal("28:7A:BE:00:00:01", frm.LabelDeviceID.Text)
            ' The firmware field's decimal value 1000 is shown as "V1.000".
            Assert.Equal("V1.000", frm.LabelFirmware.Text)
            Assert.Equal("TCP conn. established. ", frm.LabelStatus.Text)
            Assert.Equal("9600", frm.ComboBoxBaudRate.Text)
            Assert.Equal("10.47.0.9", frm.TextBoxIPaddress.Text)
            Assert.Equal("4001", frm.TextBoxLocalPort.Text)
            Assert.Equal("10.47.0.1", frm.TextBoxDestinationIP.Text)
            Assert.True(frm.ButtonSave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub IPModeAndWorkModeTurnTheirBoxesOnAndOff()
        Using frm = OpenEdit()
            ' The destination IP box starts disabled with the default packet's work mode; work
            ' mode index 2 turns on both destination boxes.
            Assert.False(frm.TextBoxDestinationIP.Enabled)
            frm.ComboBoxWorkMode.SelectedIndex = 2
            Assert.True(frm.TextBoxDestinationIP.Enabled AndAlso frm.TextBoxDestinationPort.Enabled)
            ' IP mode index 1 turns off all four address boxes, and index 0 turns them back on.
            frm.ComboBoxIPmode.SelectedIndex = 1
            Assert.False(frm.TextBoxIPaddress.Enabled OrElse frm.TextBoxSubNet.Enabled OrElse frm.TextBoxGateway.Enabled OrElse frm.TextBoxDNSserverIP.Enabled)
            frm.ComboBoxIPmode.SelectedIndex = 0
            Assert.True(frm.TextBoxIPaddress.Enabled)
        End Using
        ' With work mode "02" the status label shows "UDP mode" rather than a TCP link state.
        Using frm = OpenEdit(Packet("02"))
            Assert.Equal("UDP mode", frm.LabelStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BadAddressOrPortTurnsItsBoxRedAndUpdateOff()
        Using frm = OpenEdit()
            ' 256 fails IsValidIPv4's limit of 255 per part, so the box turns red and Save stays
            ' off until the address is valid again.
            frm.TextBoxIPaddress.Text = "10.47.0.256"
            Assert.Equal(Color.Red, frm.TextBoxIPaddress.BackColor)
            Assert.False(frm.ButtonSave.Enabled)
            frm.TextBoxIPaddress.Text = "10.47.0.25"
            Assert.True(frm.ButtonSave.Enabled)
            ' 65536 is above IsValidPort's upper bound of 65535.
            frm.TextBoxDestinationPort.Text = "65536"
            Assert.Equal(Color.Red, frm.TextBoxDestinationPort.BackColor)
            Assert.False(frm.ButtonSave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateBroadcastsTheEditedSettingsTwice()
        ' Binding UDP 1092 (&H444) lets the test receive what Save broadcasts. Save also closes
        ' and disposes the form.
        Using converter As New UdpClient(1092), frm = OpenEdit()
            frm.TextBoxDeviceName.Text = "Renamed"
            frm.ComboBoxWorkMode.SelectedIndex = 3
            frm.ButtonSave.PerformClick()
            Assert.True(frm.IsDisposed)
            ' Both packets must carry command 02, the edited name and work mode, and the unchanged
            ' device ID, because a converter takes a write only when the ID at offset 69 matches
            ' its own.
            For i As Integer = 1 To 2
                Dim sent As String = ReceiveHex(converter)
                Assert.Equal("02", Mid(sent, 5, 2))
                Dim paramlst = ParseDataString(sent)
                Assert.Equal("Renamed", paramlst(9))
                Assert.Equal("03", paramlst(6))
                Assert.Equal("28:7A:BE:00:00:01", paramlst(7))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CancelClosesAndSendsNothing()
        Using converter As New UdpClient(1092), frm = OpenEdit()
            frm.ButtonCancel.PerformClick()
            Assert.True(frm.IsDisposed)
            ' No packet arrives within 700 ms, so nothing was sent.
            Assert.Null(ReceiveHex(converter, 700))
        End Using
    End Sub

    <Fact>
    Public Sub SaveConfigWritesTheFormsSettingsAsHex()
        ' A GUID file name keeps parallel or repeated runs from sharing a file.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".EXconfig")
        Using frm = OpenEdit()
            frm.TextBoxDeviceName.Text = "Saved"
            frm.TextBoxLocalPort.Text = "5001"
            frm.ComboBoxParity.SelectedIndex = 2
            ' "40x2" is not a valid port, so saving is refused and no file is created.
            frm.TextBoxDestinationPort.Text = "40x2"
            frm.ButtonSaveConfig.PerformClick()
            Assert.False(File.Exists(path))
            frm.TextBoxDestinationPort.Text = "4002"
            ' From here on, messages collects the texts of the message boxes the clicks raise, and
            ' path is used for the file dialog.
            Dim messages = AnswerDialogs(frm, path)
            frm.ButtonSaveConfig.PerformClick()
            Assert.Equal({"Settings saved successfully!"}, messages)
            Dim paramlst = ParseDataString(File.ReadAllText(path))
            Assert.Equal({"Saved", "5001", "2"}, {paramlst(9), paramlst(4), paramlst(10)})
            ' The saved file holds exactly the hex that MakeSendString builds for a write.
            Assert.Equal(frm.MakeSendString(Packet()), File.ReadAllText(path))
        End Using
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub LoadConfigShowsTheFileAndKeepsTheDeviceID()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".EXconfig")
        ' The file's device ID ends in FF, which differs from the reply's 01.
        File.WriteAllText(path, Packet("02", name:="FromFile", deviceID:="287ABE0000FF"))
        Using frm = OpenEdit()
            Dim messages = AnswerDialogs(frm, path)
            frm.ButtonLoadConfig.PerformClick()
            Assert.Equal("FromFile", frm.TextBoxDeviceName.Text)
            Assert.Equal("UDP", frm.ComboBoxWorkMode.Text)
            ' After loading, the device ID stays the reply's 287ABE000001, both on screen and in
            ' the built packet. This keeps a write aimed at the converter that answered.
            Assert.Equal("28:7A:BE:00:00:01", frm.LabelDeviceID.Text)
            Assert.Equal("287ABE000001", Mid(frm.MakeSendString(File.ReadAllText(path)), 69, 12))

            ' Content that cannot be parsed gives exactly one error message with this prefix.
            File.WriteAllText(path, "not a config")
            frm.ButtonLoadConfig.PerformClick()
            Assert.StartsWith("Cannot read file from disk. Error: ", messages.Single())
        End Using
        File.Delete(path)
    End Sub

End Class
