<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.ListViewConverters = New System.Windows.Forms.ListView()
        Me.ColumnHeaderName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderIP = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderDeviceID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.ButtonEdit = New System.Windows.Forms.Button()
        Me.ButtonTerminal = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListViewConverters
        '
        Me.ListViewConverters.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderName, Me.ColumnHeaderIP, Me.ColumnHeaderDeviceID})
        Me.ListViewConverters.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewConverters.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ListViewConverters.FullRowSelect = True
        Me.ListViewConverters.HideSelection = False
        Me.ListViewConverters.Location = New System.Drawing.Point(14, 16)
        Me.ListViewConverters.MultiSelect = False
        Me.ListViewConverters.Name = "ListViewConverters"
        Me.ListViewConverters.Size = New System.Drawing.Size(480, 250)
        Me.ListViewConverters.TabIndex = 0
        Me.ListViewConverters.UseCompatibleStateImageBehavior = False
        Me.ListViewConverters.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderName
        '
        Me.ColumnHeaderName.Text = "Name"
        Me.ColumnHeaderName.Width = 150
        '
        'ColumnHeaderIP
        '
        Me.ColumnHeaderIP.Text = "IP address"
        Me.ColumnHeaderIP.Width = 150
        '
        'ColumnHeaderDeviceID
        '
        Me.ColumnHeaderDeviceID.Text = "Device ID"
        Me.ColumnHeaderDeviceID.Width = 170
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ButtonSearch.Location = New System.Drawing.Point(14, 280)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(80, 40)
        Me.ButtonSearch.TabIndex = 1
        Me.ButtonSearch.Text = "Search"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'ButtonEdit
        '
        Me.ButtonEdit.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonEdit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ButtonEdit.Location = New System.Drawing.Point(324, 280)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Size = New System.Drawing.Size(80, 40)
        Me.ButtonEdit.TabIndex = 2
        Me.ButtonEdit.Text = "Edit"
        Me.ButtonEdit.UseVisualStyleBackColor = True
        '
        'ButtonTerminal
        '
        Me.ButtonTerminal.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTerminal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ButtonTerminal.Location = New System.Drawing.Point(414, 280)
        Me.ButtonTerminal.Name = "ButtonTerminal"
        Me.ButtonTerminal.Size = New System.Drawing.Size(80, 40)
        Me.ButtonTerminal.TabIndex = 3
        Me.ButtonTerminal.Text = "Terminal"
        Me.ButtonTerminal.UseVisualStyleBackColor = True
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(508, 334)
        Me.Controls.Add(Me.ButtonTerminal)
        Me.Controls.Add(Me.ButtonEdit)
        Me.Controls.Add(Me.ButtonSearch)
        Me.Controls.Add(Me.ListViewConverters)
        Me.Font = New System.Drawing.Font("Lato", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Remora Configurator"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListViewConverters As ListView
    Friend WithEvents ColumnHeaderName As ColumnHeader
    Friend WithEvents ColumnHeaderIP As ColumnHeader
    Friend WithEvents ColumnHeaderDeviceID As ColumnHeader
    Friend WithEvents ButtonSearch As Button
    Friend WithEvents ButtonEdit As Button
    Friend WithEvents ButtonTerminal As Button
End Class
