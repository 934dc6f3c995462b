<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WiFiSettings_c
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.WiFiSettingsPanel = New System.Windows.Forms.Panel()
        Me.LinkUpDown = New System.Windows.Forms.Label()
        Me.CustomMAC = New System.Windows.Forms.MaskedTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.WifiMac = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Beacon = New System.Windows.Forms.Label()
        Me.BeaconType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Mode = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Regulatory = New System.Windows.Forms.Label()
        Me.RegDomain = New System.Windows.Forms.ComboBox()
        Me.WiFiSet1_PowerSave = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.WiFiSet1_dns = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.WiFiSet1_gateway = New System.Windows.Forms.MaskedTextBox()
        Me.WiFiSet1_mode = New System.Windows.Forms.ComboBox()
        Me.WiFiSet1_Mask = New System.Windows.Forms.MaskedTextBox()
        Me.WiFiSet1_valid = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.WiFiSet1_SSID = New System.Windows.Forms.MaskedTextBox()
        Me.WiFiSet1_Passcode = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.WiFiSet1_DHCP = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.WiFiSet1_IP = New System.Windows.Forms.MaskedTextBox()
        Me.WiFiSet1_Encryption = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.WiFiSet1_Channel = New System.Windows.Forms.MaskedTextBox()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.ScanOutTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipWiFi = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerStatus = New System.Windows.Forms.Timer(Me.components)
        Me.TimerStatusAnswer = New System.Windows.Forms.Timer(Me.components)
        Me.Label14 = New System.Windows.Forms.Label()
        Me.WiFiSettingsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'WiFiSettingsPanel
        '
        Me.WiFiSettingsPanel.Controls.Add(Me.Label14)
        Me.WiFiSettingsPanel.Controls.Add(Me.LinkUpDown)
        Me.WiFiSettingsPanel.Controls.Add(Me.CustomMAC)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label17)
        Me.WiFiSettingsPanel.Controls.Add(Me.WifiMac)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label16)
        Me.WiFiSettingsPanel.Controls.Add(Me.Beacon)
        Me.WiFiSettingsPanel.Controls.Add(Me.BeaconType)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label1)
        Me.WiFiSettingsPanel.Controls.Add(Me.CheckBox1)
        Me.WiFiSettingsPanel.Controls.Add(Me.Mode)
        Me.WiFiSettingsPanel.Controls.Add(Me.ComboBox1)
        Me.WiFiSettingsPanel.Controls.Add(Me.Regulatory)
        Me.WiFiSettingsPanel.Controls.Add(Me.RegDomain)
        Me.WiFiSettingsPanel.Controls.Add(Me.WiFiSet1_PowerSave)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label15)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label13)
        Me.WiFiSettingsPanel.Controls.Add(Me.ReadConfig)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label2)
        Me.WiFiSettingsPanel.Controls.Add(Me.WiFiSet1_dns)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label5)
        Me.WiFiSettingsPanel.Controls.Add(Me.WiFiSet1_gateway)
        Me.WiFiSettingsPanel.Controls.Add(Me.WiFiSet1_mode)
        Me.WiFiSettingsPanel.Controls.Add(Me.WiFiSet1_Mask)
        Me.WiFiSettingsPanel.Controls.Add(Me.WiFiSet1_valid)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label12)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label3)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label11)
        Me.WiFiSettingsPanel.Controls.Add(Me.WiFiSet1_SSID)
        Me.WiFiSettingsPanel.Controls.Add(Me.WiFiSet1_Passcode)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label4)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label10)
        Me.WiFiSettingsPanel.Controls.Add(Me.WiFiSet1_DHCP)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label9)
        Me.WiFiSettingsPanel.Controls.Add(Me.WiFiSet1_IP)
        Me.WiFiSettingsPanel.Controls.Add(Me.WiFiSet1_Encryption)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label6)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label8)
        Me.WiFiSettingsPanel.Controls.Add(Me.Label7)
        Me.WiFiSettingsPanel.Controls.Add(Me.WiFiSet1_Channel)
        Me.WiFiSettingsPanel.Controls.Add(Me.WriteConfig)
        Me.WiFiSettingsPanel.Location = New System.Drawing.Point(15, 9)
        Me.WiFiSettingsPanel.Name = "WiFiSettingsPanel"
        Me.WiFiSettingsPanel.Size = New System.Drawing.Size(402, 551)
        Me.WiFiSettingsPanel.TabIndex = 1
        '
        'LinkUpDown
        '
        Me.LinkUpDown.AutoSize = True
        Me.LinkUpDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkUpDown.Location = New System.Drawing.Point(299, 14)
        Me.LinkUpDown.Name = "LinkUpDown"
        Me.LinkUpDown.Size = New System.Drawing.Size(10, 13)
        Me.LinkUpDown.TabIndex = 139
        Me.LinkUpDown.Text = "."
        '
        'CustomMAC
        '
        Me.CustomMAC.Location = New System.Drawing.Point(292, 324)
        Me.CustomMAC.Name = "CustomMAC"
        Me.CustomMAC.Size = New System.Drawing.Size(107, 20)
        Me.CustomMAC.TabIndex = 137
        Me.CustomMAC.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(263, 309)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(111, 13)
        Me.Label17.TabIndex = 138
        Me.Label17.Text = "Custom MAC address:"
        Me.Label17.Visible = False
        '
        'WifiMac
        '
        Me.WifiMac.AutoSize = True
        Me.WifiMac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WifiMac.Location = New System.Drawing.Point(263, 289)
        Me.WifiMac.Name = "WifiMac"
        Me.WifiMac.Size = New System.Drawing.Size(31, 13)
        Me.WifiMac.TabIndex = 136
        Me.WifiMac.Text = "Mac:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(263, 269)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 135
        Me.Label16.Text = "Status:"
        '
        'Beacon
        '
        Me.Beacon.AutoSize = True
        Me.Beacon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Beacon.Location = New System.Drawing.Point(16, 416)
        Me.Beacon.Name = "Beacon"
        Me.Beacon.Size = New System.Drawing.Size(44, 13)
        Me.Beacon.TabIndex = 133
        Me.Beacon.Text = "Beacon"
        '
        'BeaconType
        '
        Me.BeaconType.FormattingEnabled = True
        Me.BeaconType.Items.AddRange(New Object() {"off", "2.0 alike", "4.0 discovery"})
        Me.BeaconType.Location = New System.Drawing.Point(85, 413)
        Me.BeaconType.Name = "BeaconType"
        Me.BeaconType.Size = New System.Drawing.Size(144, 21)
        Me.BeaconType.TabIndex = 134
        Me.BeaconType.Text = "off"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label1.Location = New System.Drawing.Point(123, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 13)
        Me.Label1.TabIndex = 131
        Me.Label1.Text = "(not needed for Client Mode)"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(294, 152)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(77, 17)
        Me.CheckBox1.TabIndex = 130
        Me.CheckBox1.Text = "Show Text"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Mode
        '
        Me.Mode.AutoSize = True
        Me.Mode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Mode.Location = New System.Drawing.Point(31, 513)
        Me.Mode.Name = "Mode"
        Me.Mode.Size = New System.Drawing.Size(37, 13)
        Me.Mode.TabIndex = 128
        Me.Mode.Text = "Mode:"
        Me.Mode.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"B only", "G only", "BGN"})
        Me.ComboBox1.Location = New System.Drawing.Point(102, 511)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(64, 21)
        Me.ComboBox1.TabIndex = 129
        Me.ComboBox1.Visible = False
        '
        'Regulatory
        '
        Me.Regulatory.AutoSize = True
        Me.Regulatory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Regulatory.Location = New System.Drawing.Point(13, 182)
        Me.Regulatory.Name = "Regulatory"
        Me.Regulatory.Size = New System.Drawing.Size(58, 13)
        Me.Regulatory.TabIndex = 126
        Me.Regulatory.Text = "Regulatory"
        '
        'RegDomain
        '
        Me.RegDomain.FormattingEnabled = True
        Me.RegDomain.Items.AddRange(New Object() {"FCC", "ETSI", "TELEC"})
        Me.RegDomain.Location = New System.Drawing.Point(84, 180)
        Me.RegDomain.Name = "RegDomain"
        Me.RegDomain.Size = New System.Drawing.Size(144, 21)
        Me.RegDomain.TabIndex = 127
        '
        'WiFiSet1_PowerSave
        '
        Me.WiFiSet1_PowerSave.FormattingEnabled = True
        Me.WiFiSet1_PowerSave.Items.AddRange(New Object() {"Always On", "Power Save", "Sleep"})
        Me.WiFiSet1_PowerSave.Location = New System.Drawing.Point(302, 100)
        Me.WiFiSet1_PowerSave.Name = "WiFiSet1_PowerSave"
        Me.WiFiSet1_PowerSave.Size = New System.Drawing.Size(71, 21)
        Me.WiFiSet1_PowerSave.TabIndex = 125
        Me.WiFiSet1_PowerSave.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label15.Location = New System.Drawing.Point(13, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(86, 16)
        Me.Label15.TabIndex = 97
        Me.Label15.Text = "WiFi Settings"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(232, 102)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(68, 13)
        Me.Label13.TabIndex = 124
        Me.Label13.Text = "Power Save:"
        Me.Label13.Visible = False
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(190, 453)
        Me.ReadConfig.Name = "ReadConfig"
        Me.ReadConfig.Size = New System.Drawing.Size(75, 23)
        Me.ReadConfig.TabIndex = 123
        Me.ReadConfig.Text = "Read Config"
        Me.ReadConfig.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(167, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 98
        Me.Label2.Text = "Valid configuration: "
        Me.Label2.Visible = False
        '
        'WiFiSet1_dns
        '
        Me.WiFiSet1_dns.Location = New System.Drawing.Point(84, 377)
        Me.WiFiSet1_dns.Name = "WiFiSet1_dns"
        Me.WiFiSet1_dns.Size = New System.Drawing.Size(100, 20)
        Me.WiFiSet1_dns.TabIndex = 122
        Me.WiFiSet1_dns.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(13, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 92
        Me.Label5.Text = "WiFi Mode:"
        '
        'WiFiSet1_gateway
        '
        Me.WiFiSet1_gateway.Location = New System.Drawing.Point(84, 351)
        Me.WiFiSet1_gateway.Name = "WiFiSet1_gateway"
        Me.WiFiSet1_gateway.Size = New System.Drawing.Size(100, 20)
        Me.WiFiSet1_gateway.TabIndex = 121
        '
        'WiFiSet1_mode
        '
        Me.WiFiSet1_mode.FormattingEnabled = True
        Me.WiFiSet1_mode.Items.AddRange(New Object() {"Client", "Soft AP", "Adhoc"})
        Me.WiFiSet1_mode.Location = New System.Drawing.Point(84, 44)
        Me.WiFiSet1_mode.Name = "WiFiSet1_mode"
        Me.WiFiSet1_mode.Size = New System.Drawing.Size(144, 21)
        Me.WiFiSet1_mode.TabIndex = 97
        '
        'WiFiSet1_Mask
        '
        Me.WiFiSet1_Mask.Location = New System.Drawing.Point(85, 325)
        Me.WiFiSet1_Mask.Name = "WiFiSet1_Mask"
        Me.WiFiSet1_Mask.Size = New System.Drawing.Size(100, 20)
        Me.WiFiSet1_Mask.TabIndex = 120
        '
        'WiFiSet1_valid
        '
        Me.WiFiSet1_valid.AutoSize = True
        Me.WiFiSet1_valid.Location = New System.Drawing.Point(272, 13)
        Me.WiFiSet1_valid.Name = "WiFiSet1_valid"
        Me.WiFiSet1_valid.Size = New System.Drawing.Size(15, 14)
        Me.WiFiSet1_valid.TabIndex = 99
        Me.WiFiSet1_valid.UseVisualStyleBackColor = True
        Me.WiFiSet1_valid.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(16, 380)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 119
        Me.Label12.Text = "IP DNS"
        Me.Label12.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "SSID: "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(16, 354)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 117
        Me.Label11.Text = "IP gateway"
        '
        'WiFiSet1_SSID
        '
        Me.WiFiSet1_SSID.Location = New System.Drawing.Point(84, 71)
        Me.WiFiSet1_SSID.Name = "WiFiSet1_SSID"
        Me.WiFiSet1_SSID.Size = New System.Drawing.Size(203, 20)
        Me.WiFiSet1_SSID.TabIndex = 101
        '
        'WiFiSet1_Passcode
        '
        Me.WiFiSet1_Passcode.Location = New System.Drawing.Point(84, 150)
        Me.WiFiSet1_Passcode.Name = "WiFiSet1_Passcode"
        Me.WiFiSet1_Passcode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.WiFiSet1_Passcode.Size = New System.Drawing.Size(203, 20)
        Me.WiFiSet1_Passcode.TabIndex = 115
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(13, 271)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 102
        Me.Label4.Text = "DHCP mode:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(14, 153)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 114
        Me.Label10.Text = "Passcode:"
        '
        'WiFiSet1_DHCP
        '
        Me.WiFiSet1_DHCP.FormattingEnabled = True
        Me.WiFiSet1_DHCP.Items.AddRange(New Object() {"Fixed IP", "DHCP Client", "DHCP Server"})
        Me.WiFiSet1_DHCP.Location = New System.Drawing.Point(84, 269)
        Me.WiFiSet1_DHCP.Name = "WiFiSet1_DHCP"
        Me.WiFiSet1_DHCP.Size = New System.Drawing.Size(100, 21)
        Me.WiFiSet1_DHCP.TabIndex = 103
        Me.ToolTipWiFi.SetToolTip(Me.WiFiSet1_DHCP, "" & Global.Microsoft.VisualBasic.ChrW(34) & "DHCP Server" & Global.Microsoft.VisualBasic.ChrW(34) & " is a light weight server for i.e. smartphone connection in 'SoftAP' mode." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(14, 126)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 113
        Me.Label9.Text = "Encryption:"
        '
        'WiFiSet1_IP
        '
        Me.WiFiSet1_IP.Location = New System.Drawing.Point(85, 299)
        Me.WiFiSet1_IP.Name = "WiFiSet1_IP"
        Me.WiFiSet1_IP.Size = New System.Drawing.Size(100, 20)
        Me.WiFiSet1_IP.TabIndex = 105
        '
        'WiFiSet1_Encryption
        '
        Me.WiFiSet1_Encryption.FormattingEnabled = True
        Me.WiFiSet1_Encryption.Items.AddRange(New Object() {"None", "WEP open", "WEP shared", "WPA (auto)", "WPA (PSK)", "WPA2 (PSK)", "WPA2 (EAP)"})
        Me.WiFiSet1_Encryption.Location = New System.Drawing.Point(84, 123)
        Me.WiFiSet1_Encryption.Name = "WiFiSet1_Encryption"
        Me.WiFiSet1_Encryption.Size = New System.Drawing.Size(100, 21)
        Me.WiFiSet1_Encryption.TabIndex = 112
        Me.ToolTipWiFi.SetToolTip(Me.WiFiSet1_Encryption, "Not all encryption methods are available for all WiFi modes. Change WiFi mode fir" & _
        "st.")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 302)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 106
        Me.Label6.Text = "IP address:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(14, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 111
        Me.Label8.Text = " Channel"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(15, 328)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 108
        Me.Label7.Text = "IP mask"
        '
        'WiFiSet1_Channel
        '
        Me.WiFiSet1_Channel.Location = New System.Drawing.Point(85, 97)
        Me.WiFiSet1_Channel.Name = "WiFiSet1_Channel"
        Me.WiFiSet1_Channel.Size = New System.Drawing.Size(33, 20)
        Me.WiFiSet1_Channel.TabIndex = 110
        Me.WiFiSet1_Channel.Text = "11"
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(289, 453)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 109
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'ScanOutTimer
        '
        Me.ScanOutTimer.Interval = 1000
        '
        'TimerStatus
        '
        Me.TimerStatus.Interval = 1000
        '
        'TimerStatusAnswer
        '
        Me.TimerStatusAnswer.Interval = 250
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label14.Location = New System.Drawing.Point(13, 237)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(95, 16)
        Me.Label14.TabIndex = 140
        Me.Label14.Text = "TCP/IP Setting"
        '
        'WiFiSettings_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.WiFiSettingsPanel)
        Me.Name = "WiFiSettings_c"
        Me.Size = New System.Drawing.Size(468, 592)
        Me.WiFiSettingsPanel.ResumeLayout(False)
        Me.WiFiSettingsPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WiFiSettingsPanel As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents WiFiSet1_valid As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents WiFiSet1_mode As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents WiFiSet1_IP As System.Windows.Forms.MaskedTextBox
    Friend WithEvents WiFiSet1_DHCP As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents WiFiSet1_SSID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents WriteConfig As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents WiFiSet1_Channel As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents WiFiSet1_Encryption As System.Windows.Forms.ComboBox
    Friend WithEvents WiFiSet1_Passcode As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents WiFiSet1_dns As System.Windows.Forms.MaskedTextBox
    Friend WithEvents WiFiSet1_gateway As System.Windows.Forms.MaskedTextBox
    Friend WithEvents WiFiSet1_Mask As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ReadConfig As System.Windows.Forms.Button
    Friend WithEvents WiFiSet1_PowerSave As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ScanOutTimer As System.Windows.Forms.Timer
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TimerGUI As System.Windows.Forms.Timer
    Friend WithEvents Regulatory As System.Windows.Forms.Label
    Friend WithEvents RegDomain As System.Windows.Forms.ComboBox
    Friend WithEvents Mode As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTipWiFi As System.Windows.Forms.ToolTip
    Friend WithEvents Beacon As System.Windows.Forms.Label
    Friend WithEvents BeaconType As System.Windows.Forms.ComboBox
    Friend WithEvents WifiMac As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CustomMAC As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TimerStatus As System.Windows.Forms.Timer
    Friend WithEvents TimerStatusAnswer As System.Windows.Forms.Timer
    Friend WithEvents LinkUpDown As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label

End Class
