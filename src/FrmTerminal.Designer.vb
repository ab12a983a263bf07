<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTerminal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTerminal))
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.ButtonStart = New System.Windows.Forms.Button()
        Me.LabelInfo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RichTextBoxReceive = New System.Windows.Forms.RichTextBox()
        Me.ButtonQrySys = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBoxSend = New System.Windows.Forms.GroupBox()
        Me.TextBoxSend = New System.Windows.Forms.TextBox()
        Me.ButtonVibrate = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ButtonBeep = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ButtonSend = New System.Windows.Forms.Button()
        Me.PanelTop.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.Panel2.SuspendLayout
        Me.GroupBoxSend.SuspendLayout
        Me.SuspendLayout
        '
        'PanelTop
        '
        Me.PanelTop.BackColor = System.Drawing.Color.White
        Me.PanelTop.Controls.Add(Me.ButtonStart)
        Me.PanelTop.Controls.Add(Me.LabelInfo)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelTop.Size = New System.Drawing.Size(596, 94)
        Me.PanelTop.TabIndex = 0
        '
        'ButtonStart
        '
        Me.ButtonStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonStart.Font = New System.Drawing.Font("Lato", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButtonStart.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16,Byte),Integer), CType(CType(44,Byte),Integer), CType(CType(80,Byte),Integer))
        Me.ButtonStart.Location = New System.Drawing.Point(491, 16)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Size = New System.Drawing.Size(98, 62)
        Me.ButtonStart.TabIndex = 17
        Me.ButtonStart.Text = "Start"
        Me.ButtonStart.UseVisualStyleBackColor = true
        '
        'LabelInfo
        '
        Me.LabelInfo.AutoEllipsis = true
        Me.LabelInfo.Font = New System.Drawing.Font("Lato", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16,Byte),Integer), CType(CType(44,Byte),Integer), CType(CType(80,Byte),Integer))
        Me.LabelInfo.Location = New System.Drawing.Point(4, 4)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(481, 86)
        Me.LabelInfo.TabIndex = 0
        Me.LabelInfo.Text = "Label1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.RichTextBoxReceive)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 94)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(596, 288)
        Me.Panel1.TabIndex = 1
        '
        'RichTextBoxReceive
        '
        Me.RichTextBoxReceive.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxReceive.BackColor = System.Drawing.Color.Black
        Me.RichTextBoxReceive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBoxReceive.Font = New System.Drawing.Font("Consolas", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.RichTextBoxReceive.ForeColor = System.Drawing.Color.White
        Me.RichTextBoxReceive.Location = New System.Drawing.Point(12, 6)
        Me.RichTextBoxReceive.Name = "RichTextBoxReceive"
        Me.RichTextBoxReceive.Size = New System.Drawing.Size(572, 174)
        Me.RichTextBoxReceive.TabIndex = 19
        Me.RichTextBoxReceive.Text = ""
        '
        'ButtonQrySys
        '
        Me.ButtonQrySys.Font = New System.Drawing.Font("Lato", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButtonQrySys.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16,Byte),Integer), CType(CType(44,Byte),Integer), CType(CType(80,Byte),Integer))
        Me.ButtonQrySys.Location = New System.Drawing.Point(274, 46)
        Me.ButtonQrySys.Name = "ButtonQrySys"
        Me.ButtonQrySys.Size = New System.Drawing.Size(69, 40)
        Me.ButtonQrySys.TabIndex = 18
        Me.ButtonQrySys.Text = "Scanner info"
        Me.ButtonQrySys.UseVisualStyleBackColor = true
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.GroupBoxSend)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 280)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel2.Size = New System.Drawing.Size(596, 102)
        Me.Panel2.TabIndex = 2
        '
        'GroupBoxSend
        '
        Me.GroupBoxSend.Controls.Add(Me.TextBoxSend)
        Me.GroupBoxSend.Controls.Add(Me.ButtonVibrate)
        Me.GroupBoxSend.Controls.Add(Me.Label4)
        Me.GroupBoxSend.Controls.Add(Me.ButtonBeep)
        Me.GroupBoxSend.Controls.Add(Me.ButtonQrySys)
        Me.GroupBoxSend.Controls.Add(Me.Label5)
        Me.GroupBoxSend.Controls.Add(Me.ButtonSend)
        Me.GroupBoxSend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxSend.Enabled = false
        Me.GroupBoxSend.Location = New System.Drawing.Point(4, 4)
        Me.GroupBoxSend.Name = "GroupBoxSend"
        Me.GroupBoxSend.Size = New System.Drawing.Size(588, 94)
        Me.GroupBoxSend.TabIndex = 22
        Me.GroupBoxSend.TabStop = false
        '
        'TextBoxSend
        '
        Me.TextBoxSend.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TextBoxSend.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16,Byte),Integer), CType(CType(44,Byte),Integer), CType(CType(80,Byte),Integer))
        Me.TextBoxSend.Location = New System.Drawing.Point(109, 14)
        Me.TextBoxSend.Name = "TextBoxSend"
        Me.TextBoxSend.Size = New System.Drawing.Size(403, 22)
        Me.TextBoxSend.TabIndex = 0
        '
        'ButtonVibrate
        '
        Me.ButtonVibrate.Font = New System.Drawing.Font("Lato", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButtonVibrate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16,Byte),Integer), CType(CType(44,Byte),Integer), CType(CType(80,Byte),Integer))
        Me.ButtonVibrate.Location = New System.Drawing.Point(443, 46)
        Me.ButtonVibrate.Name = "ButtonVibrate"
        Me.ButtonVibrate.Size = New System.Drawing.Size(69, 40)
        Me.ButtonVibrate.TabIndex = 21
        Me.ButtonVibrate.Text = "Vibrate"
        Me.ButtonVibrate.UseVisualStyleBackColor = true
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Font = New System.Drawing.Font("Lato", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16,Byte),Integer), CType(CType(44,Byte),Integer), CType(CType(80,Byte),Integer))
        Me.Label4.Location = New System.Drawing.Point(3, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Text to send : (*)"
        '
        'ButtonBeep
        '
        Me.ButtonBeep.Font = New System.Drawing.Font("Lato", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButtonBeep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16,Byte),Integer), CType(CType(44,Byte),Integer), CType(CType(80,Byte),Integer))
        Me.ButtonBeep.Location = New System.Drawing.Point(355, 46)
        Me.ButtonBeep.Name = "ButtonBeep"
        Me.ButtonBeep.Size = New System.Drawing.Size(69, 40)
        Me.ButtonBeep.TabIndex = 20
        Me.ButtonBeep.Text = "Beep"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
        Me.ButtonBeep.UseVisualStyleBackColor = true
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Lato", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16,Byte),Integer), CType(CType(44,Byte),Integer), CType(CType(80,Byte),Integer))
        Me.Label5.Location = New System.Drawing.Point(3, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(164, 40)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "* use \xhh for hex characters. Example \x09 = Tab"
        '
        'ButtonSend
        '
        Me.ButtonSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonSend.Font = New System.Drawing.Font("Lato", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButtonSend.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16,Byte),Integer), CType(CType(44,Byte),Integer), CType(CType(80,Byte),Integer))
        Me.ButtonSend.Location = New System.Drawing.Point(536, 11)
        Me.ButtonSend.Name = "ButtonSend"
        Me.ButtonSend.Size = New System.Drawing.Size(46, 26)
        Me.ButtonSend.TabIndex = 19
        Me.ButtonSend.Text = "Send"
        Me.ButtonSend.UseVisualStyleBackColor = true
        '
        'FrmTerminal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 15!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(596, 382)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelTop)
        Me.Font = New System.Drawing.Font("Lato", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "FrmTerminal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FrmTerminal"
        Me.PanelTop.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        Me.Panel2.ResumeLayout(false)
        Me.GroupBoxSend.ResumeLayout(false)
        Me.GroupBoxSend.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents PanelTop As Panel
    Friend WithEvents LabelInfo As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ButtonStart As Button
    Friend WithEvents ButtonQrySys As Button
    Friend WithEvents RichTextBoxReceive As RichTextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBoxSend As TextBox
    Friend WithEvents ButtonSend As Button
    Friend WithEvents ButtonVibrate As Button
    Friend WithEvents ButtonBeep As Button
    Friend WithEvents GroupBoxSend As GroupBox
End Class
