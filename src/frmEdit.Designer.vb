<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEdit))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LabelFirmware = New System.Windows.Forms.Label()
        Me.LabelDeviceID = New System.Windows.Forms.Label()
        Me.TextBoxDeviceName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBoxWebConfigPort = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBoxDestinationPort = New System.Windows.Forms.TextBox()
        Me.TextBoxDestinationIP = New System.Windows.Forms.TextBox()
        Me.TextBoxLocalPort = New System.Windows.Forms.TextBox()
        Me.TextBoxDNSserverIP = New System.Windows.Forms.TextBox()
        Me.TextBoxGateway = New System.Windows.Forms.TextBox()
        Me.TextBoxSubNet = New System.Windows.Forms.TextBox()
        Me.TextBoxIPaddress = New System.Windows.Forms.TextBox()
        Me.ComboBoxIPmode = New System.Windows.Forms.ComboBox()
        Me.ComboBoxWorkMode = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxFlowControl = New System.Windows.Forms.ComboBox()
        Me.ComboBoxStopBits = New System.Windows.Forms.ComboBox()
        Me.ComboBoxParity = New System.Windows.Forms.ComboBox()
        Me.ComboBoxDatabits = New System.Windows.Forms.ComboBox()
        Me.ComboBoxBaudRate = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonLoadConfig = New System.Windows.Forms.Button()
        Me.ButtonSaveConfig = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelStatus)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.LabelFirmware)
        Me.GroupBox1.Controls.Add(Me.LabelDeviceID)
        Me.GroupBox1.Controls.Add(Me.TextBoxDeviceName)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(14, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(286, 168)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Device : "
        '
        'LabelStatus
        '
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LabelStatus.Location = New System.Drawing.Point(125, 119)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(47, 15)
        Me.LabelStatus.TabIndex = 11
        Me.LabelStatus.Text = "V1.000"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(6, 119)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(44, 15)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Status :"
        '
        'LabelFirmware
        '
        Me.LabelFirmware.AutoSize = True
        Me.LabelFirmware.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFirmware.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LabelFirmware.Location = New System.Drawing.Point(125, 91)
        Me.LabelFirmware.Name = "LabelFirmware"
        Me.LabelFirmware.Size = New System.Drawing.Size(47, 15)
        Me.LabelFirmware.TabIndex = 9
        Me.LabelFirmware.Text = "V1.000"
        '
        'LabelDeviceID
        '
        Me.LabelDeviceID.AutoSize = True
        Me.LabelDeviceID.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDeviceID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LabelDeviceID.Location = New System.Drawing.Point(125, 61)
        Me.LabelDeviceID.Name = "LabelDeviceID"
        Me.LabelDeviceID.Size = New System.Drawing.Size(109, 15)
        Me.LabelDeviceID.TabIndex = 8
        Me.LabelDeviceID.Text = "28:7A:BE:F5:6F:E3"
        '
        'TextBoxDeviceName
        '
        Me.TextBoxDeviceName.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDeviceName.Location = New System.Drawing.Point(128, 31)
        Me.TextBoxDeviceName.MaxLength = 9
        Me.TextBoxDeviceName.Name = "TextBoxDeviceName"
        Me.TextBoxDeviceName.Size = New System.Drawing.Size(143, 22)
        Me.TextBoxDeviceName.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(6, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Firmware version ; "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(6, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Device ID : "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(6, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Device name : "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBoxWebConfigPort)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.TextBoxDestinationPort)
        Me.GroupBox2.Controls.Add(Me.TextBoxDestinationIP)
        Me.GroupBox2.Controls.Add(Me.TextBoxLocalPort)
        Me.GroupBox2.Controls.Add(Me.TextBoxDNSserverIP)
        Me.GroupBox2.Controls.Add(Me.TextBoxGateway)
        Me.GroupBox2.Controls.Add(Me.TextBoxSubNet)
        Me.GroupBox2.Controls.Add(Me.TextBoxIPaddress)
        Me.GroupBox2.Controls.Add(Me.ComboBoxIPmode)
        Me.GroupBox2.Controls.Add(Me.ComboBoxWorkMode)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(306, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(286, 361)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Network : "
        '
        'TextBoxWebConfigPort
        '
        Me.TextBoxWebConfigPort.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxWebConfigPort.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TextBoxWebConfigPort.Location = New System.Drawing.Point(121, 295)
        Me.TextBoxWebConfigPort.Name = "TextBoxWebConfigPort"
        Me.TextBoxWebConfigPort.Size = New System.Drawing.Size(159, 22)
        Me.TextBoxWebConfigPort.TabIndex = 20
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(6, 298)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(99, 15)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "Web config port : "
        '
        'TextBoxDestinationPort
        '
        Me.TextBoxDestinationPort.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDestinationPort.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TextBoxDestinationPort.Location = New System.Drawing.Point(121, 268)
        Me.TextBoxDestinationPort.Name = "TextBoxDestinationPort"
        Me.TextBoxDestinationPort.Size = New System.Drawing.Size(159, 22)
        Me.TextBoxDestinationPort.TabIndex = 18
        '
        'TextBoxDestinationIP
        '
        Me.TextBoxDestinationIP.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDestinationIP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TextBoxDestinationIP.Location = New System.Drawing.Point(121, 238)
        Me.TextBoxDestinationIP.MaxLength = 60
        Me.TextBoxDestinationIP.Name = "TextBoxDestinationIP"
        Me.TextBoxDestinationIP.Size = New System.Drawing.Size(159, 22)
        Me.TextBoxDestinationIP.TabIndex = 17
        '
        'TextBoxLocalPort
        '
        Me.TextBoxLocalPort.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLocalPort.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TextBoxLocalPort.Location = New System.Drawing.Point(121, 208)
        Me.TextBoxLocalPort.Name = "TextBoxLocalPort"
        Me.TextBoxLocalPort.Size = New System.Drawing.Size(159, 22)
        Me.TextBoxLocalPort.TabIndex = 16
        '
        'TextBoxDNSserverIP
        '
        Me.TextBoxDNSserverIP.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDNSserverIP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TextBoxDNSserverIP.Location = New System.Drawing.Point(121, 178)
        Me.TextBoxDNSserverIP.MaxLength = 20
        Me.TextBoxDNSserverIP.Name = "TextBoxDNSserverIP"
        Me.TextBoxDNSserverIP.Size = New System.Drawing.Size(159, 22)
        Me.TextBoxDNSserverIP.TabIndex = 15
        '
        'TextBoxGateway
        '
        Me.TextBoxGateway.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxGateway.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TextBoxGateway.Location = New System.Drawing.Point(121, 148)
        Me.TextBoxGateway.MaxLength = 20
        Me.TextBoxGateway.Name = "TextBoxGateway"
        Me.TextBoxGateway.Size = New System.Drawing.Size(159, 22)
        Me.TextBoxGateway.TabIndex = 14
        '
        'TextBoxSubNet
        '
        Me.TextBoxSubNet.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSubNet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TextBoxSubNet.Location = New System.Drawing.Point(121, 119)
        Me.TextBoxSubNet.MaxLength = 20
        Me.TextBoxSubNet.Name = "TextBoxSubNet"
        Me.TextBoxSubNet.Size = New System.Drawing.Size(159, 22)
        Me.TextBoxSubNet.TabIndex = 13
        '
        'TextBoxIPaddress
        '
        Me.TextBoxIPaddress.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxIPaddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TextBoxIPaddress.Location = New System.Drawing.Point(121, 88)
        Me.TextBoxIPaddress.MaxLength = 20
        Me.TextBoxIPaddress.Name = "TextBoxIPaddress"
        Me.TextBoxIPaddress.Size = New System.Drawing.Size(159, 22)
        Me.TextBoxIPaddress.TabIndex = 12
        '
        'ComboBoxIPmode
        '
        Me.ComboBoxIPmode.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxIPmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxIPmode.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxIPmode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ComboBoxIPmode.FormattingEnabled = True
        Me.ComboBoxIPmode.Items.AddRange(New Object() {"Static", "DHCP"})
        Me.ComboBoxIPmode.Location = New System.Drawing.Point(121, 58)
        Me.ComboBoxIPmode.Name = "ComboBoxIPmode"
        Me.ComboBoxIPmode.Size = New System.Drawing.Size(159, 23)
        Me.ComboBoxIPmode.TabIndex = 11
        '
        'ComboBoxWorkMode
        '
        Me.ComboBoxWorkMode.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxWorkMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWorkMode.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxWorkMode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ComboBoxWorkMode.FormattingEnabled = True
        Me.ComboBoxWorkMode.Items.AddRange(New Object() {"TCP Server", "TCP Client", "UDP", "UDP Group"})
        Me.ComboBoxWorkMode.Location = New System.Drawing.Point(121, 28)
        Me.ComboBoxWorkMode.Name = "ComboBoxWorkMode"
        Me.ComboBoxWorkMode.Size = New System.Drawing.Size(159, 23)
        Me.ComboBoxWorkMode.TabIndex = 10
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(6, 271)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 15)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Destination port : "
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(6, 241)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(94, 15)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Dest IP/Domain :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(6, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 15)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Work mode : "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(6, 211)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 15)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Port : "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(6, 181)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 15)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "DNS Server IP :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(6, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 15)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Gateway : "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(6, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 15)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Subnet mask : "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(6, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 15)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "IP address : "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(6, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "IP mode : "
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ComboBoxFlowControl)
        Me.GroupBox3.Controls.Add(Me.ComboBoxStopBits)
        Me.GroupBox3.Controls.Add(Me.ComboBoxParity)
        Me.GroupBox3.Controls.Add(Me.ComboBoxDatabits)
        Me.GroupBox3.Controls.Add(Me.ComboBoxBaudRate)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 193)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(286, 184)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " Serial port : "
        '
        'ComboBoxFlowControl
        '
        Me.ComboBoxFlowControl.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxFlowControl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFlowControl.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxFlowControl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ComboBoxFlowControl.FormattingEnabled = True
        Me.ComboBoxFlowControl.Items.AddRange(New Object() {"No flow control", "RTS/CTS flow control"})
        Me.ComboBoxFlowControl.Location = New System.Drawing.Point(130, 148)
        Me.ComboBoxFlowControl.Name = "ComboBoxFlowControl"
        Me.ComboBoxFlowControl.Size = New System.Drawing.Size(143, 23)
        Me.ComboBoxFlowControl.TabIndex = 9
        '
        'ComboBoxStopBits
        '
        Me.ComboBoxStopBits.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStopBits.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxStopBits.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ComboBoxStopBits.FormattingEnabled = True
        Me.ComboBoxStopBits.Items.AddRange(New Object() {"1", "2"})
        Me.ComboBoxStopBits.Location = New System.Drawing.Point(130, 118)
        Me.ComboBoxStopBits.Name = "ComboBoxStopBits"
        Me.ComboBoxStopBits.Size = New System.Drawing.Size(143, 23)
        Me.ComboBoxStopBits.TabIndex = 8
        '
        'ComboBoxParity
        '
        Me.ComboBoxParity.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxParity.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxParity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ComboBoxParity.FormattingEnabled = True
        Me.ComboBoxParity.Items.AddRange(New Object() {"None", "Odd", "Even", "Mark", "Space"})
        Me.ComboBoxParity.Location = New System.Drawing.Point(130, 88)
        Me.ComboBoxParity.Name = "ComboBoxParity"
        Me.ComboBoxParity.Size = New System.Drawing.Size(143, 23)
        Me.ComboBoxParity.TabIndex = 7
        '
        'ComboBoxDatabits
        '
        Me.ComboBoxDatabits.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxDatabits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDatabits.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxDatabits.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ComboBoxDatabits.FormattingEnabled = True
        Me.ComboBoxDatabits.Items.AddRange(New Object() {"8", "7", "6", "5"})
        Me.ComboBoxDatabits.Location = New System.Drawing.Point(130, 58)
        Me.ComboBoxDatabits.Name = "ComboBoxDatabits"
        Me.ComboBoxDatabits.Size = New System.Drawing.Size(143, 23)
        Me.ComboBoxDatabits.TabIndex = 6
        '
        'ComboBoxBaudRate
        '
        Me.ComboBoxBaudRate.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxBaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBaudRate.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxBaudRate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ComboBoxBaudRate.FormattingEnabled = True
        Me.ComboBoxBaudRate.Items.AddRange(New Object() {"1200", "2400", "4800", "7200", "9600", "14400", "19200", "28800", "38400", "57600", "76800", "115200"})
        Me.ComboBoxBaudRate.Location = New System.Drawing.Point(130, 28)
        Me.ComboBoxBaudRate.Name = "ComboBoxBaudRate"
        Me.ComboBoxBaudRate.Size = New System.Drawing.Size(143, 23)
        Me.ComboBoxBaudRate.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(6, 151)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 15)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Flow control : "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(6, 121)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 15)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Stop bits : "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(6, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 15)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Parity : "
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(6, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 15)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Data bits : "
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(6, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 15)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Baud rate : "
        '
        'ButtonSave
        '
        Me.ButtonSave.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSave.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ButtonSave.Location = New System.Drawing.Point(517, 399)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(80, 40)
        Me.ButtonSave.TabIndex = 3
        Me.ButtonSave.Text = "Update"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ButtonCancel.Location = New System.Drawing.Point(427, 399)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(80, 40)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonLoadConfig
        '
        Me.ButtonLoadConfig.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLoadConfig.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ButtonLoadConfig.Location = New System.Drawing.Point(12, 392)
        Me.ButtonLoadConfig.Name = "ButtonLoadConfig"
        Me.ButtonLoadConfig.Size = New System.Drawing.Size(80, 40)
        Me.ButtonLoadConfig.TabIndex = 5
        Me.ButtonLoadConfig.Text = "Load config"
        Me.ButtonLoadConfig.UseVisualStyleBackColor = True
        '
        'ButtonSaveConfig
        '
        Me.ButtonSaveConfig.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSaveConfig.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ButtonSaveConfig.Location = New System.Drawing.Point(110, 392)
        Me.ButtonSaveConfig.Name = "ButtonSaveConfig"
        Me.ButtonSaveConfig.Size = New System.Drawing.Size(80, 40)
        Me.ButtonSaveConfig.TabIndex = 6
        Me.ButtonSaveConfig.Text = "Save config"
        Me.ButtonSaveConfig.UseVisualStyleBackColor = True
        '
        'frmEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(610, 444)
        Me.Controls.Add(Me.ButtonSaveConfig)
        Me.Controls.Add(Me.ButtonLoadConfig)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmEdit"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents TextBoxDeviceName As TextBox
    Friend WithEvents ButtonSave As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents LabelFirmware As Label
    Friend WithEvents LabelDeviceID As Label
    Friend WithEvents TextBoxDestinationPort As TextBox
    Friend WithEvents TextBoxDestinationIP As TextBox
    Friend WithEvents TextBoxLocalPort As TextBox
    Friend WithEvents TextBoxDNSserverIP As TextBox
    Friend WithEvents TextBoxGateway As TextBox
    Friend WithEvents TextBoxSubNet As TextBox
    Friend WithEvents TextBoxIPaddress As TextBox
    Friend WithEvents ComboBoxIPmode As ComboBox
    Friend WithEvents ComboBoxWorkMode As ComboBox
    Friend WithEvents ComboBoxFlowControl As ComboBox
    Friend WithEvents ComboBoxStopBits As ComboBox
    Friend WithEvents ComboBoxParity As ComboBox
    Friend WithEvents ComboBoxDatabits As ComboBox
    Friend WithEvents ComboBoxBaudRate As ComboBox
    Friend WithEvents TextBoxWebConfigPort As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents LabelStatus As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents ButtonLoadConfig As Button
    Friend WithEvents ButtonSaveConfig As Button
End Class
