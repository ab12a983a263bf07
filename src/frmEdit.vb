' Edits the settings of one networked serial device that arrives as a hex data string. The
' constructor parses that string into an indexed field list, and FillControls copies the fields
' into the controls. Each text box's TextChanged handler colors the box red or white, and
' ValidateButtonSave uses those colors to enable or disable both save buttons. MakeSendString
' rebuilds the packet by overwriting fixed offsets of the original string with values from the
' controls. Save broadcasts that packet over UDP through Sendout and closes the form, while Save
' config writes it to a file; loading a file swaps in new data but keeps the device ID shown on
' the form.
Imports System
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Net.NetworkInformation
Imports System.Threading
Imports System.Text.RegularExpressions


Public Class frmEdit
    ''' <summary>
    ''' Fields parsed from the data string and read by position in FillControls: for example 0 is
    ''' the IP address, 7 the device ID, 9 the name and 25 the destination host. The list is
    ''' replaced whenever a config file is loaded.
    ''' </summary>
    Private paramlst As List(Of String)

    ''' <summary>
    ''' The full hex string the packet is built from. Every offset MakeSendString does not overwrite
    ''' keeps its value from here, so this string must stay paired with paramlst.
    ''' </summary>
    Private cAlldata As String = ""

    Public Sub New(_cAllData As String, cIP As String, cName As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Parsing happens before Load, so FillControls can index paramlst at once; a list with
        ' fewer than 26 entries makes that fill throw.
        paramlst = ParseDataString(_cAllData)
        cAlldata = _cAllData
        Me.Text = "Edit : " & cName & " (" & cIP & ")"
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub FrmEdit_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' True takes the device ID from the parsed data; only this first fill does so.
        FillControls(True)
    End Sub


    Private Sub ComboBoxIPmode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxIPmode.SelectedIndexChanged
        ' Index 0 enables manual entry of address, mask, gateway and DNS. Other modes grey them
        ' out, but MakeSendString still writes their contents.
        TextBoxIPaddress.Enabled = (ComboBoxIPmode.SelectedIndex = 0)
        TextBoxSubNet.Enabled = (ComboBoxIPmode.SelectedIndex = 0)
        TextBoxGateway.Enabled = (ComboBoxIPmode.SelectedIndex = 0)
        TextBoxDNSserverIP.Enabled = (ComboBoxIPmode.SelectedIndex = 0)
    End Sub

    Private Sub ComboBoxWorkMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxWorkMode.SelectedIndexChanged
        ' Destination host and port are editable for every work mode except index 0. Disabled
        ' boxes still feed MakeSendString, so the port must remain a valid number.
        TextBoxDestinationIP.Enabled = (ComboBoxWorkMode.SelectedIndex <> 0)
        TextBoxDestinationPort.Enabled = (ComboBoxWorkMode.SelectedIndex <> 0)
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Me.Cursor = Cursors.WaitCursor
        ButtonSave.Enabled = False

        ' Built from cAlldata, so fields that have no control on the form are sent back unchanged.
        Dim newdata As String = Me.MakeSendString(cAlldata)

        ' The hex is upper-cased before conversion, and the same packet goes out twice with a 200
        ' ms pause. The sleep runs on the UI thread, so the form freezes meanwhile, and no reply
        ' is awaited before the form closes.
        Me.Sendout(newdata.ToUpper)
        Thread.Sleep(200)
        Me.Sendout(newdata.ToUpper)

        Me.Cursor = Cursors.Default
        ButtonSave.Enabled = True
        Me.Close()
    End Sub

    Public Function MakeSendString(cData As String) As String
        Dim cPacket As String = cData
        ' Offsets are positions in the hex string, two characters per byte. The 02 written here is
        ' fixed and does not come from any control.
        cPacket = ReplaceString(cPacket, 5, "02")
        cPacket = ReplaceString(cPacket, 7, modDeclares.IpToHex(TextBoxIPaddress.Text))
        cPacket = ReplaceString(cPacket, 15, modDeclares.IpToHex(TextBoxSubNet.Text))
        cPacket = ReplaceString(cPacket, 23, modDeclares.IpToHex(TextBoxGateway.Text))
        ' A host name in this box leaves the numeric destination address as it came in. The text
        ' itself is written either way at offset 139.
        If modDeclares.IsValidIPv4(TextBoxDestinationIP.Text) Then
            cPacket = ReplaceString(cPacket, 31, modDeclares.IpToHex(TextBoxDestinationIP.Text))
        End If
        ' CType throws on text that is not a whole number. Update and Save config are only enabled
        ' after the port boxes pass IsValidPort.
        cPacket = ReplaceString(cPacket, 39, modDeclares.DecimalToHex(CType(TextBoxLocalPort.Text, Integer), 4))
        cPacket = ReplaceString(cPacket, 43, modDeclares.DecimalToHex(CType(TextBoxDestinationPort.Text, Integer), 4))
        ' Each combo box is stored as its SelectedIndex in one hex byte. The item order in every
        ' list must therefore match the numbering that FillControls reads back.
        cPacket = ReplaceString(cPacket, 47, modDeclares.DecimalToHex(ComboBoxWorkMode.SelectedIndex, 2))
        ' The device ID loses its colons to become raw hex, so 00:1A:2B becomes 001A2B.
        cPacket = ReplaceString(cPacket, 69, LabelDeviceID.Text.Replace(":", ""))
        cPacket = ReplaceString(cPacket, 139, modDeclares.StringToHexWithPadding(TextBoxDestinationIP.Text, 30))
        cPacket = ReplaceString(cPacket, 81, modDeclares.DecimalToHex(ComboBoxBaudRate.SelectedIndex, 2))
        ' The name is trimmed, padded with spaces, cut to exactly nine characters and then
        ' NUL-terminated. For example, Pump becomes Pump plus five spaces plus NUL, and a
        ' twelve-letter name keeps only its first nine.
        cPacket = ReplaceString(cPacket, 83, modDeclares.AsciiToHex(Strings.Left(TextBoxDeviceName.Text.Trim & "         ", 9) & ControlChars.NullChar))
        cPacket = ReplaceString(cPacket, 103, modDeclares.DecimalToHex(ComboBoxParity.SelectedIndex, 2))
        cPacket = ReplaceString(cPacket, 119, modDeclares.DecimalToHex(ComboBoxIPmode.SelectedIndex, 2))
        cPacket = ReplaceString(cPacket, 121, modDeclares.DecimalToHex(ComboBoxFlowControl.SelectedIndex, 2))
        cPacket = ReplaceString(cPacket, 125, modDeclares.DecimalToHex(ComboBoxDatabits.SelectedIndex, 2))
        cPacket = ReplaceString(cPacket, 131, modDeclares.IpToHex(TextBoxDNSserverIP.Text))
        cPacket = ReplaceString(cPacket, 203, modDeclares.DecimalToHex(CType(TextBoxWebConfigPort.Text, Integer), 4))
        cPacket = ReplaceString(cPacket, 235, modDeclares.DecimalToHex(ComboBoxStopBits.SelectedIndex, 2))
        Return cPacket
    End Function


    Public Sub Sendout(cHexData As String)
        ' Convert hex string to byte array
        Dim dataToSend As Byte() = modDeclares.HexStringToByteArray(cHexData)

        ' Define the broadcast address and port
        Dim broadcastAddress As IPAddress = IPAddress.Broadcast
        ' Every send leaves from this fixed source port. The ReuseAddress option below lets the
        ' bind succeed while another socket still holds the port.
        Dim sourcePort As Integer = 64058
        ' &H444 is destination port 1092, and IPAddress.Broadcast is 255.255.255.255.
        Dim destinationPort As Integer = &H444

        ' Get all network interfaces
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            If nic.OperationalStatus = OperationalStatus.Up Then
                ' The gateway check is repeated for each address of the interface, although its
                ' result depends only on the interface.
                For Each ipInfo As UnicastIPAddressInformation In nic.GetIPProperties().UnicastAddresses
                    Dim properties As IPInterfaceProperties = nic.GetIPProperties()
                    Dim hasRealGateway = False
                    For Each gateway As GatewayIPAddressInformation In properties.GatewayAddresses
                        If Not gateway.Address.Equals(IPAddress.Any) AndAlso Not gateway.Address.Equals(IPAddress.None) AndAlso gateway.Address.ToString() <> "0.0.0.0" Then
                            hasRealGateway = True
                            Exit For
                        End If
                    Next
                    ' IPv6 addresses are skipped even on qualifying interfaces.
                    If ipInfo.Address.AddressFamily = AddressFamily.InterNetwork And hasRealGateway Then ' Only process IPv4 addresses
                        Using udpClient As New UdpClient()
                            ' Enable broadcast
                            udpClient.EnableBroadcast = True

                            ' Set socket options for address reuse
                            udpClient.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)

                            ' Bind the UDP client to the specific network interface (through its IP address)
                            Try
                                ' Binding to the local address picks the interface the broadcast
                                ' leaves from. A failure on one address is ignored and the loop
                                ' moves on, so the caller cannot tell whether any packet went out.
                                udpClient.Client.Bind(New IPEndPoint(ipInfo.Address, sourcePort))

                                ' Send the broadcast packet
                                udpClient.Send(dataToSend, dataToSend.Length, New IPEndPoint(broadcastAddress, destinationPort))
                            Catch ex As Exception
                            End Try
                        End Using
                    End If
                Next
            End If
        Next
    End Sub


    Private Sub TextBoxIPaddress_TextChanged(sender As Object, e As EventArgs) Handles TextBoxIPaddress.TextChanged
        ' Red marks an invalid box. ValidateButtonSave reads these colors rather than checking the
        ' text again.
        If IsValidIPv4(TextBoxIPaddress.Text) Then
            TextBoxIPaddress.BackColor = Color.White
        Else
            TextBoxIPaddress.BackColor = Color.Red
        End If
        ValidateButtonSave()
    End Sub

    Private Sub TextBoxSubNet_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSubNet.TextChanged
        If IsValidIPv4(TextBoxSubNet.Text) Then
            TextBoxSubNet.BackColor = Color.White
        Else
            TextBoxSubNet.BackColor = Color.Red
        End If
        ValidateButtonSave()
    End Sub

    Private Sub TextBoxGateway_TextChanged(sender As Object, e As EventArgs) Handles TextBoxGateway.TextChanged
        If IsValidIPv4(TextBoxGateway.Text) Then
            TextBoxGateway.BackColor = Color.White
        Else
            TextBoxGateway.BackColor = Color.Red
        End If
        ValidateButtonSave()
    End Sub

    Private Sub TextBoxDNSserverIP_TextChanged(sender As Object, e As EventArgs) Handles TextBoxDNSserverIP.TextChanged
        If IsValidIPv4(TextBoxDNSserverIP.Text) Then
            TextBoxDNSserverIP.BackColor = Color.White
        Else
            TextBoxDNSserverIP.BackColor = Color.Red
        End If
        ValidateButtonSave()
    End Sub

    Private Sub TextBoxDestinationIP_TextChanged(sender As Object, e As EventArgs) Handles TextBoxDestinationIP.TextChanged
        ' not validated, can be IP or fqdn
    End Sub

    Private Sub TextBoxLocalPort_TextChanged(sender As Object, e As EventArgs) Handles TextBoxLocalPort.TextChanged
        If IsValidPort(TextBoxLocalPort.Text) Then
            TextBoxLocalPort.BackColor = Color.White
        Else
            TextBoxLocalPort.BackColor = Color.Red
        End If
        ValidateButtonSave()
    End Sub

    Private Sub TextBoxWebConfigPort_TextChanged(sender As Object, e As EventArgs) Handles TextBoxWebConfigPort.TextChanged
        If IsValidPort(TextBoxWebConfigPort.Text) Then
            TextBoxWebConfigPort.BackColor = Color.White
        Else
            TextBoxWebConfigPort.BackColor = Color.Red
        End If
        ValidateButtonSave()
    End Sub

    Private Sub TextBoxDestinationPort_TextChanged(sender As Object, e As EventArgs) Handles TextBoxDestinationPort.TextChanged
        If IsValidPort(TextBoxDestinationPort.Text) Then
            TextBoxDestinationPort.BackColor = Color.White
        Else
            TextBoxDestinationPort.BackColor = Color.Red
        End If
        ValidateButtonSave()
    End Sub

    ''' <summary>
    ''' A White background is the only record that a box passed validation. The destination IP box
    ''' is not part of this check. Save config follows Update, as both build the packet from the boxes.
    ''' </summary>
    Public Sub ValidateButtonSave()
        ' Both buttons start disabled and are enabled only when all seven checked boxes are white.
        ButtonSave.Enabled = False
        If TextBoxIPaddress.BackColor = Color.White AndAlso
           TextBoxSubNet.BackColor = Color.White AndAlso
           TextBoxGateway.BackColor = Color.White AndAlso
           TextBoxDNSserverIP.BackColor = Color.White AndAlso
           TextBoxLocalPort.BackColor = Color.White AndAlso
           TextBoxDestinationPort.BackColor = Color.White AndAlso
           TextBoxWebConfigPort.BackColor = Color.White Then
            ButtonSave.Enabled = True
        End If
        ButtonSaveConfig.Enabled = ButtonSave.Enabled

    End Sub


    Private Sub ButtonLoadConfig_Click(sender As Object, e As EventArgs) Handles ButtonLoadConfig.Click
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.Title = "Open EXconfig File"
        openFileDialog.Filter = "NLS-EX232 config Files (*.EXconfig)|*.EXconfig"
        openFileDialog.FilterIndex = 1
        openFileDialog.RestoreDirectory = True

        If openFileDialog.ShowDialog() = DialogResult.OK Then
            Try
                ' Read the file content into alldata
                Dim alldata As String = File.ReadAllText(openFileDialog.FileName)
                ' Both the field list and the template string come from the file, so a later Save
                ' sends the file's settings with this form's device ID.
                paramlst = ParseDataString(alldata)
                cAlldata = alldata

                ' False keeps the current device ID: the label value overwrites paramlst(7).
                Me.FillControls(False)

            Catch ex As Exception
                MessageBox.Show("Cannot read file from disk. Error: " & ex.Message)
            End Try
        End If
    End Sub

    Public Sub FillControls(UpdateMacAddress As Boolean)
        ' fill controls from paramlst
        TextBoxDeviceName.Text = paramlst(9)
        If UpdateMacAddress Then LabelDeviceID.Text = paramlst(7) Else paramlst(7) = LabelDeviceID.Text
        ' Dots go before every group of three digits counted from the right, so 10203 shows as
        ' V10.203 and 1002003 as V1.002.003.
        LabelFirmware.Text = "V" & Regex.Replace(paramlst(22), "\B(?=(\d{3})+(?!\d))", ".")
        ' Work modes 0 and 1 show connection state from field 17, where only 1 counts as
        ' connected; higher modes show UDP mode. CInt throws on text that is not numeric.
        If CInt(paramlst(6)) < 2 Then
            LabelStatus.Text = IIf(paramlst(17).Trim = "1", "TCP conn. established. ", "Not connected")
        Else
            LabelStatus.Text = "UDP mode"
        End If
        ' SelectedIndex throws if a stored value exceeds the list's item count. The combos are set
        ' before the text boxes, so the IP mode and work mode handlers have already decided which
        ' boxes are enabled.
        ComboBoxBaudRate.SelectedIndex = CInt(paramlst(8))
        ComboBoxDatabits.SelectedIndex = CInt(paramlst(16))
        ComboBoxParity.SelectedIndex = CInt(paramlst(10))
        ComboBoxStopBits.SelectedIndex = CInt(paramlst(23))
        ComboBoxFlowControl.SelectedIndex = CInt(paramlst(14))
        ComboBoxWorkMode.SelectedIndex = CInt(paramlst(6))
        ComboBoxIPmode.SelectedIndex = CInt(paramlst(13))
        ' Each Text assignment fires that box's TextChanged handler, which colors the box and runs
        ' ValidateButtonSave again.
        TextBoxIPaddress.Text = paramlst(0)
        TextBoxSubNet.Text = paramlst(1)
        TextBoxGateway.Text = paramlst(2)
        TextBoxDNSserverIP.Text = paramlst(18)
        TextBoxLocalPort.Text = paramlst(4)
        TextBoxDestinationPort.Text = paramlst(5)
        TextBoxWebConfigPort.Text = paramlst(21)
        TextBoxDestinationIP.Text = paramlst(25)

        ' Assigning the value a box already holds raises no TextChanged, so this call makes the
        ' buttons match the colors as they stand.
        ValidateButtonSave()
    End Sub

    Private Sub ButtonSaveConfig_Click(sender As Object, e As EventArgs) Handles ButtonSaveConfig.Click

        ' The packet is built before the dialog opens, so it is built even when the user cancels.
        ' The file gets the hex as built, without the upper-casing that Save applies before
        ' Sendout.
        Dim newdata As String = Me.MakeSendString(cAlldata)

        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.Title = "Save EXconfig File"
        saveFileDialog.Filter = "EXconfig Files (*.EXconfig)|*.EXconfig"
        saveFileDialog.DefaultExt = "EXconfig"
        saveFileDialog.AddExtension = True

        If saveFileDialog.ShowDialog() = DialogResult.OK Then
            Try
                File.WriteAllText(saveFileDialog.FileName, newdata)
                MessageBox.Show("Settings saved successfully!")
            Catch ex As Exception
                MessageBox.Show("Error saving file: " & ex.Message)
            End Try
        End If
    End Sub
    Private Sub ComboBox_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ComboBoxIPmode.DrawItem, ComboBoxWorkMode.DrawItem, ComboBoxBaudRate.DrawItem, ComboBoxDatabits.DrawItem, ComboBoxParity.DrawItem, ComboBoxStopBits.DrawItem, ComboBoxFlowControl.DrawItem
        ' Index is -1 when there is no item to draw, such as an empty selection.
        If e.Index < 0 Then Exit Sub
        Dim combo As ComboBox = CType(sender, ComboBox)
        ' Define colors
        Dim backColor As New SolidBrush(Color.FromArgb(16, 44, 80))
        Dim foreColor As Brush

        ' When the item is selected, draw with dark background and white text
        If (e.State And DrawItemState.Selected) <> 0 Then
            e.Graphics.FillRectangle(backColor, e.Bounds)
            foreColor = Brushes.White
            e.Graphics.DrawString(combo.Items(e.Index).ToString(), e.Font, foreColor, e.Bounds, StringFormat.GenericDefault)
        Else
            ' When the item is not selected, draw with white background and dark text
            e.Graphics.FillRectangle(Brushes.White, e.Bounds)
            foreColor = backColor
            e.Graphics.DrawString(combo.Items(e.Index).ToString(), e.Font, foreColor, e.Bounds, StringFormat.GenericDefault)
        End If
        backColor.Dispose()
    End Sub


End Class
