<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EthSettings_c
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
        Me.EthSettingsPanel = New System.Windows.Forms.Panel()
        Me.LinkUpDown = New System.Windows.Forms.Label()
        Me.CustomMAC = New System.Windows.Forms.MaskedTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.WifiMac = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Beacon = New System.Windows.Forms.Label()
        Me.BeaconType = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.ETH_dns = New System.Windows.Forms.MaskedTextBox()
        Me.ETH_gateway = New System.Windows.Forms.MaskedTextBox()
        Me.ETH_Mask = New System.Windows.Forms.MaskedTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Eth_DHCP = New System.Windows.Forms.ComboBox()
        Me.ETH_IP = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.EthSettingsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'EthSettingsPanel
        '
        Me.EthSettingsPanel.Controls.Add(Me.LinkUpDown)
        Me.EthSettingsPanel.Controls.Add(Me.CustomMAC)
        Me.EthSettingsPanel.Controls.Add(Me.Label17)
        Me.EthSettingsPanel.Controls.Add(Me.WifiMac)
        Me.EthSettingsPanel.Controls.Add(Me.Label16)
        Me.EthSettingsPanel.Controls.Add(Me.Beacon)
        Me.EthSettingsPanel.Controls.Add(Me.BeaconType)
        Me.EthSettingsPanel.Controls.Add(Me.Label15)
        Me.EthSettingsPanel.Controls.Add(Me.ReadConfig)
        Me.EthSettingsPanel.Controls.Add(Me.ETH_dns)
        Me.EthSettingsPanel.Controls.Add(Me.ETH_gateway)
        Me.EthSettingsPanel.Controls.Add(Me.ETH_Mask)
        Me.EthSettingsPanel.Controls.Add(Me.Label12)
        Me.EthSettingsPanel.Controls.Add(Me.Label11)
        Me.EthSettingsPanel.Controls.Add(Me.Label4)
        Me.EthSettingsPanel.Controls.Add(Me.Eth_DHCP)
        Me.EthSettingsPanel.Controls.Add(Me.ETH_IP)
        Me.EthSettingsPanel.Controls.Add(Me.Label6)
        Me.EthSettingsPanel.Controls.Add(Me.Label7)
        Me.EthSettingsPanel.Controls.Add(Me.WriteConfig)
        Me.EthSettingsPanel.Location = New System.Drawing.Point(37, 15)
        Me.EthSettingsPanel.Name = "EthSettingsPanel"
        Me.EthSettingsPanel.Size = New System.Drawing.Size(402, 551)
        Me.EthSettingsPanel.TabIndex = 2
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
        Me.CustomMAC.Location = New System.Drawing.Point(292, 116)
        Me.CustomMAC.Name = "CustomMAC"
        Me.CustomMAC.Size = New System.Drawing.Size(107, 20)
        Me.CustomMAC.TabIndex = 137
        Me.CustomMAC.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(263, 101)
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
        Me.WifiMac.Location = New System.Drawing.Point(263, 81)
        Me.WifiMac.Name = "WifiMac"
        Me.WifiMac.Size = New System.Drawing.Size(31, 13)
        Me.WifiMac.TabIndex = 136
        Me.WifiMac.Text = "Mac:"
        Me.WifiMac.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(263, 61)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 135
        Me.Label16.Text = "Status:"
        Me.Label16.Visible = False
        '
        'Beacon
        '
        Me.Beacon.AutoSize = True
        Me.Beacon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Beacon.Location = New System.Drawing.Point(16, 208)
        Me.Beacon.Name = "Beacon"
        Me.Beacon.Size = New System.Drawing.Size(44, 13)
        Me.Beacon.TabIndex = 133
        Me.Beacon.Text = "Beacon"
        Me.Beacon.Visible = False
        '
        'BeaconType
        '
        Me.BeaconType.FormattingEnabled = True
        Me.BeaconType.Items.AddRange(New Object() {"off", "2.0 alike"})
        Me.BeaconType.Location = New System.Drawing.Point(85, 205)
        Me.BeaconType.Name = "BeaconType"
        Me.BeaconType.Size = New System.Drawing.Size(144, 21)
        Me.BeaconType.TabIndex = 134
        Me.BeaconType.Text = "off"
        Me.BeaconType.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label15.Location = New System.Drawing.Point(13, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(108, 16)
        Me.Label15.TabIndex = 97
        Me.Label15.Text = "Ethernet Settings"
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(190, 245)
        Me.ReadConfig.Name = "ReadConfig"
        Me.ReadConfig.Size = New System.Drawing.Size(75, 23)
        Me.ReadConfig.TabIndex = 123
        Me.ReadConfig.Text = "Read Config"
        Me.ReadConfig.UseVisualStyleBackColor = True
        '
        'ETH_dns
        '
        Me.ETH_dns.Location = New System.Drawing.Point(84, 169)
        Me.ETH_dns.Name = "ETH_dns"
        Me.ETH_dns.Size = New System.Drawing.Size(100, 20)
        Me.ETH_dns.TabIndex = 122
        '
        'ETH_gateway
        '
        Me.ETH_gateway.Location = New System.Drawing.Point(84, 143)
        Me.ETH_gateway.Name = "ETH_gateway"
        Me.ETH_gateway.Size = New System.Drawing.Size(100, 20)
        Me.ETH_gateway.TabIndex = 121
        '
        'ETH_Mask
        '
        Me.ETH_Mask.Location = New System.Drawing.Point(85, 117)
        Me.ETH_Mask.Name = "ETH_Mask"
        Me.ETH_Mask.Size = New System.Drawing.Size(100, 20)
        Me.ETH_Mask.TabIndex = 120
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(16, 172)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 119
        Me.Label12.Text = "IP DNS"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(16, 146)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 117
        Me.Label11.Text = "IP gateway"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(13, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 102
        Me.Label4.Text = "DHCP mode:"
        '
        'Eth_DHCP
        '
        Me.Eth_DHCP.FormattingEnabled = True
        Me.Eth_DHCP.Items.AddRange(New Object() {"Fixed IP", "DHCP Client"})
        Me.Eth_DHCP.Location = New System.Drawing.Point(84, 61)
        Me.Eth_DHCP.Name = "Eth_DHCP"
        Me.Eth_DHCP.Size = New System.Drawing.Size(100, 21)
        Me.Eth_DHCP.TabIndex = 103
        '
        'ETH_IP
        '
        Me.ETH_IP.Location = New System.Drawing.Point(85, 91)
        Me.ETH_IP.Name = "ETH_IP"
        Me.ETH_IP.Size = New System.Drawing.Size(100, 20)
        Me.ETH_IP.TabIndex = 105
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 106
        Me.Label6.Text = "IP address:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(15, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 108
        Me.Label7.Text = "IP mask"
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(289, 245)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 109
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'EthSettings_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.EthSettingsPanel)
        Me.Name = "EthSettings_c"
        Me.Size = New System.Drawing.Size(513, 583)
        Me.EthSettingsPanel.ResumeLayout(False)
        Me.EthSettingsPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EthSettingsPanel As System.Windows.Forms.Panel
    Friend WithEvents LinkUpDown As System.Windows.Forms.Label
    Friend WithEvents CustomMAC As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents WifiMac As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Beacon As System.Windows.Forms.Label
    Friend WithEvents BeaconType As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ReadConfig As System.Windows.Forms.Button
    Friend WithEvents ETH_dns As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ETH_gateway As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ETH_Mask As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Eth_DHCP As System.Windows.Forms.ComboBox
    Friend WithEvents ETH_IP As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents WriteConfig As System.Windows.Forms.Button
    Friend WithEvents TimerGUI As System.Windows.Forms.Timer
End Class
