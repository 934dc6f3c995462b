<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class General_Settings_c
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Generic Device")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0: Store and Forward")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0: RS232 Logger 1x")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0: 0..10V (x49924)")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0: 10V/20mA (x48887)")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Predefined", New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode3, TreeNode4, TreeNode5})
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Standard", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode6})
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("HACH - Turbidimeter 2100")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("METTLER - Excellence Plus XP")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("METTLER - SevenExcellence Multi")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("METTLER - SevenCompact pH/Ion")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MIELE - ThermoDesinfector")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SIEMENS - Rapid Point 500")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Defined Function", New System.Windows.Forms.TreeNode() {TreeNode8, TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13})
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 Miele PG8581")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 Marum 3")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 Marum 4")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 DRARERIA Logger")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 IXDETIX Display")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 IXDETIX Logger")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 STR Log")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 BOSCH 1")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 AU HU")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 Spectrafy 2")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 Thies 1")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 CAN Scale")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 Nortal")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 GUH")
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Custom", New System.Windows.Forms.TreeNode() {TreeNode15, TreeNode16, TreeNode17, TreeNode18, TreeNode19, TreeNode20, TreeNode21, TreeNode22, TreeNode23, TreeNode24, TreeNode25, TreeNode26, TreeNode27, TreeNode28})
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4.0 Miele PG8581 - Intern")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lorsatec Intern", New System.Windows.Forms.TreeNode() {TreeNode30})
        Me.GeneralSettingPanel = New System.Windows.Forms.Panel()
        Me.CFGPasscode = New System.Windows.Forms.MaskedTextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CFGPassEnable = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FWsha = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PanicMsg = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.WiFiVersionRead = New System.Windows.Forms.MaskedTextBox()
        Me.ver = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FWVersion = New System.Windows.Forms.Label()
        Me.FWVersionRead = New System.Windows.Forms.MaskedTextBox()
        Me.DeviceName = New System.Windows.Forms.MaskedTextBox()
        Me.ChangeProtect = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.SelectedLogger = New System.Windows.Forms.MaskedTextBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.SHASalt = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Overwrite = New System.Windows.Forms.CheckBox()
        Me.GeneralSettingPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'GeneralSettingPanel
        '
        Me.GeneralSettingPanel.Controls.Add(Me.Overwrite)
        Me.GeneralSettingPanel.Controls.Add(Me.SHASalt)
        Me.GeneralSettingPanel.Controls.Add(Me.Label8)
        Me.GeneralSettingPanel.Controls.Add(Me.CFGPasscode)
        Me.GeneralSettingPanel.Controls.Add(Me.CheckBox2)
        Me.GeneralSettingPanel.Controls.Add(Me.Label7)
        Me.GeneralSettingPanel.Controls.Add(Me.CFGPassEnable)
        Me.GeneralSettingPanel.Controls.Add(Me.Label6)
        Me.GeneralSettingPanel.Controls.Add(Me.FWsha)
        Me.GeneralSettingPanel.Controls.Add(Me.Label5)
        Me.GeneralSettingPanel.Controls.Add(Me.PanicMsg)
        Me.GeneralSettingPanel.Controls.Add(Me.Label4)
        Me.GeneralSettingPanel.Controls.Add(Me.WiFiVersionRead)
        Me.GeneralSettingPanel.Controls.Add(Me.ver)
        Me.GeneralSettingPanel.Controls.Add(Me.Panel1)
        Me.GeneralSettingPanel.Controls.Add(Me.FWVersion)
        Me.GeneralSettingPanel.Controls.Add(Me.FWVersionRead)
        Me.GeneralSettingPanel.Controls.Add(Me.DeviceName)
        Me.GeneralSettingPanel.Controls.Add(Me.ChangeProtect)
        Me.GeneralSettingPanel.Controls.Add(Me.Label3)
        Me.GeneralSettingPanel.Controls.Add(Me.Label2)
        Me.GeneralSettingPanel.Controls.Add(Me.ReadConfig)
        Me.GeneralSettingPanel.Controls.Add(Me.WriteConfig)
        Me.GeneralSettingPanel.Controls.Add(Me.SelectedLogger)
        Me.GeneralSettingPanel.Controls.Add(Me.TreeView1)
        Me.GeneralSettingPanel.Controls.Add(Me.Label1)
        Me.GeneralSettingPanel.Location = New System.Drawing.Point(32, 20)
        Me.GeneralSettingPanel.Name = "GeneralSettingPanel"
        Me.GeneralSettingPanel.Size = New System.Drawing.Size(402, 551)
        Me.GeneralSettingPanel.TabIndex = 1
        '
        'CFGPasscode
        '
        Me.CFGPasscode.Location = New System.Drawing.Point(107, 275)
        Me.CFGPasscode.Name = "CFGPasscode"
        Me.CFGPasscode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.CFGPasscode.Size = New System.Drawing.Size(204, 20)
        Me.CFGPasscode.TabIndex = 132
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(322, 278)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(77, 17)
        Me.CheckBox2.TabIndex = 131
        Me.CheckBox2.Text = "Show Text"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 279)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 13)
        Me.Label7.TabIndex = 121
        Me.Label7.Text = "Config passcode"
        '
        'CFGPassEnable
        '
        Me.CFGPassEnable.AutoSize = True
        Me.CFGPassEnable.Location = New System.Drawing.Point(107, 302)
        Me.CFGPassEnable.Name = "CFGPassEnable"
        Me.CFGPassEnable.Size = New System.Drawing.Size(172, 17)
        Me.CFGPassEnable.TabIndex = 120
        Me.CFGPassEnable.Text = "Enable configuration passcode"
        Me.ToolTip1.SetToolTip(Me.CFGPassEnable, "Once this option is set and ""write config"" submitted, this can NOT be changed by n" &
        "o means anymore")
        Me.CFGPassEnable.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 423)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 119
        Me.Label6.Text = "Firmware Hash:"
        '
        'FWsha
        '
        Me.FWsha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FWsha.Location = New System.Drawing.Point(107, 423)
        Me.FWsha.Multiline = True
        Me.FWsha.Name = "FWsha"
        Me.FWsha.ReadOnly = True
        Me.FWsha.Size = New System.Drawing.Size(204, 40)
        Me.FWsha.TabIndex = 118
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 486)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 117
        Me.Label5.Text = "none"
        Me.Label5.Visible = False
        '
        'PanicMsg
        '
        Me.PanicMsg.AutoSize = True
        Me.PanicMsg.Location = New System.Drawing.Point(16, 464)
        Me.PanicMsg.Name = "PanicMsg"
        Me.PanicMsg.Size = New System.Drawing.Size(82, 13)
        Me.PanicMsg.TabIndex = 116
        Me.PanicMsg.Text = "Panic message:"
        Me.PanicMsg.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(190, 389)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 115
        Me.Label4.Text = "Wifi version:"
        '
        'WiFiVersionRead
        '
        Me.WiFiVersionRead.Location = New System.Drawing.Point(261, 386)
        Me.WiFiVersionRead.Name = "WiFiVersionRead"
        Me.WiFiVersionRead.ReadOnly = True
        Me.WiFiVersionRead.Size = New System.Drawing.Size(44, 20)
        Me.WiFiVersionRead.TabIndex = 114
        Me.WiFiVersionRead.Text = "."
        '
        'ver
        '
        Me.ver.AutoSize = True
        Me.ver.Location = New System.Drawing.Point(15, 518)
        Me.ver.Name = "ver"
        Me.ver.Size = New System.Drawing.Size(10, 13)
        Me.ver.TabIndex = 113
        Me.ver.Text = "."
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Location = New System.Drawing.Point(362, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(28, 23)
        Me.Panel1.TabIndex = 112
        '
        'FWVersion
        '
        Me.FWVersion.AutoSize = True
        Me.FWVersion.Location = New System.Drawing.Point(16, 389)
        Me.FWVersion.Name = "FWVersion"
        Me.FWVersion.Size = New System.Drawing.Size(87, 13)
        Me.FWVersion.TabIndex = 111
        Me.FWVersion.Text = "Firmware Version"
        '
        'FWVersionRead
        '
        Me.FWVersionRead.Location = New System.Drawing.Point(107, 386)
        Me.FWVersionRead.Name = "FWVersionRead"
        Me.FWVersionRead.ReadOnly = True
        Me.FWVersionRead.Size = New System.Drawing.Size(44, 20)
        Me.FWVersionRead.TabIndex = 110
        Me.FWVersionRead.Text = "."
        '
        'DeviceName
        '
        Me.DeviceName.Location = New System.Drawing.Point(107, 236)
        Me.DeviceName.Name = "DeviceName"
        Me.DeviceName.Size = New System.Drawing.Size(204, 20)
        Me.DeviceName.TabIndex = 109
        Me.DeviceName.Text = "."
        '
        'ChangeProtect
        '
        Me.ChangeProtect.AutoSize = True
        Me.ChangeProtect.Location = New System.Drawing.Point(248, 63)
        Me.ChangeProtect.Name = "ChangeProtect"
        Me.ChangeProtect.Size = New System.Drawing.Size(105, 17)
        Me.ChangeProtect.TabIndex = 108
        Me.ChangeProtect.Text = "Modify protected"
        Me.ToolTip1.SetToolTip(Me.ChangeProtect, "Once this option is set and ""write config"" submitted, this can NOT be changed by n" &
        "o means anymore")
        Me.ChangeProtect.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 239)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 107
        Me.Label3.Text = "Device name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "Global Function"
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(155, 509)
        Me.ReadConfig.Name = "ReadConfig"
        Me.ReadConfig.Size = New System.Drawing.Size(75, 23)
        Me.ReadConfig.TabIndex = 105
        Me.ReadConfig.Text = "Read Config"
        Me.ReadConfig.UseVisualStyleBackColor = True
        '
        'WriteConfig
        '
        Me.WriteConfig.Enabled = False
        Me.WriteConfig.Location = New System.Drawing.Point(254, 509)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 103
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'SelectedLogger
        '
        Me.SelectedLogger.Location = New System.Drawing.Point(15, 61)
        Me.SelectedLogger.Name = "SelectedLogger"
        Me.SelectedLogger.ReadOnly = True
        Me.SelectedLogger.Size = New System.Drawing.Size(215, 20)
        Me.SelectedLogger.TabIndex = 102
        Me.SelectedLogger.Text = "."
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(15, 103)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "GenericDevice"
        TreeNode1.Text = "Generic Device"
        TreeNode2.Name = "40_Store_and_Forward"
        TreeNode2.Text = "4.0: Store and Forward"
        TreeNode3.Name = "40_RS232_Logger_1x"
        TreeNode3.Text = "4.0: RS232 Logger 1x"
        TreeNode4.Name = "40_0..10V_(x49924)"
        TreeNode4.Text = "4.0: 0..10V (x49924)"
        TreeNode5.Name = "40_0..10V_(x48887)"
        TreeNode5.Text = "4.0: 10V/20mA (x48887)"
        TreeNode6.Name = "Predefined"
        TreeNode6.Text = "Predefined"
        TreeNode7.Name = "Standard"
        TreeNode7.Text = "Standard"
        TreeNode8.Name = "HachTurbi2100"
        TreeNode8.Text = "HACH - Turbidimeter 2100"
        TreeNode9.Name = "MettlerExcelPlusXP"
        TreeNode9.Text = "METTLER - Excellence Plus XP"
        TreeNode10.Name = "MettlerSevenMulti"
        TreeNode10.Text = "METTLER - SevenExcellence Multi"
        TreeNode11.Name = "Knoten7"
        TreeNode11.Text = "METTLER - SevenCompact pH/Ion"
        TreeNode12.Name = "MielePG8581"
        TreeNode12.Text = "MIELE - ThermoDesinfector"
        TreeNode13.Name = "SiemensRapid500"
        TreeNode13.Text = "SIEMENS - Rapid Point 500"
        TreeNode14.Name = "DefFunction"
        TreeNode14.Text = "Defined Function"
        TreeNode15.Name = "40_Miele_PG8581"
        TreeNode15.Text = "4.0 Miele PG8581"
        TreeNode16.Name = "40_Marum3"
        TreeNode16.Text = "4.0 Marum 3"
        TreeNode17.Name = "40_Marum4"
        TreeNode17.Text = "4.0 Marum 4"
        TreeNode18.Name = "40_DRARERIA_Log"
        TreeNode18.Text = "4.0 DRARERIA Logger"
        TreeNode19.Name = "40_IXDETIX_Disp"
        TreeNode19.Text = "4.0 IXDETIX Display"
        TreeNode20.Name = "40_IXDETIX_Log"
        TreeNode20.Text = "4.0 IXDETIX Logger"
        TreeNode21.Name = "40_STR_Log"
        TreeNode21.Text = "4.0 STR Log"
        TreeNode22.Name = "40_BOSCH_1"
        TreeNode22.Text = "4.0 BOSCH 1"
        TreeNode23.Name = "40_AU_HU"
        TreeNode23.Text = "4.0 AU HU"
        TreeNode24.Name = "40_Spectrafy_2"
        TreeNode24.Text = "4.0 Spectrafy 2"
        TreeNode25.Name = "40_Thies"
        TreeNode25.Text = "4.0 Thies 1"
        TreeNode26.Name = "40_CAN_Scale"
        TreeNode26.Text = "4.0 CAN Scale"
        TreeNode27.Name = "40_Custom_Nortal"
        TreeNode27.Text = "4.0 Nortal"
        TreeNode28.Name = "40_GUH"
        TreeNode28.Text = "4.0 GUH"
        TreeNode29.Name = "Custom"
        TreeNode29.Text = "Custom"
        TreeNode30.Name = "40_Miele_PG8581_Intern"
        TreeNode30.Text = "4.0 Miele PG8581 - Intern"
        TreeNode31.Name = "Lorsatec Intern"
        TreeNode31.Text = "Lorsatec Intern"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode7, TreeNode14, TreeNode29, TreeNode31})
        Me.TreeView1.Size = New System.Drawing.Size(338, 120)
        Me.TreeView1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "General Settings"
        '
        'TimerGUI
        '
        '
        'SHASalt
        '
        Me.SHASalt.Enabled = False
        Me.SHASalt.Location = New System.Drawing.Point(107, 335)
        Me.SHASalt.Name = "SHASalt"
        Me.SHASalt.Size = New System.Drawing.Size(204, 20)
        Me.SHASalt.TabIndex = 134
        Me.SHASalt.Text = "write only"
        Me.SHASalt.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 339)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 133
        Me.Label8.Text = "SHA SALT value"
        Me.Label8.Visible = False
        '
        'Overwrite
        '
        Me.Overwrite.AutoSize = True
        Me.Overwrite.Location = New System.Drawing.Point(322, 337)
        Me.Overwrite.Name = "Overwrite"
        Me.Overwrite.Size = New System.Drawing.Size(71, 17)
        Me.Overwrite.TabIndex = 135
        Me.Overwrite.Text = "Overwrite"
        Me.Overwrite.UseVisualStyleBackColor = True
        Me.Overwrite.Visible = False
        '
        'General_Settings_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GeneralSettingPanel)
        Me.Name = "General_Settings_c"
        Me.Size = New System.Drawing.Size(556, 626)
        Me.GeneralSettingPanel.ResumeLayout(False)
        Me.GeneralSettingPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GeneralSettingPanel As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents WriteConfig As Button
    Friend WithEvents SelectedLogger As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ReadConfig As Button
    Friend WithEvents TimerGUI As Timer
    Friend WithEvents Label2 As Label
    Friend WithEvents ChangeProtect As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents DeviceName As System.Windows.Forms.MaskedTextBox
    Friend WithEvents FWVersion As Label
    Friend WithEvents FWVersionRead As MaskedTextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents ver As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents WiFiVersionRead As MaskedTextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents PanicMsg As Label
    Friend WithEvents FWsha As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents CFGPassEnable As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CFGPasscode As MaskedTextBox
    Friend WithEvents Overwrite As CheckBox
    Friend WithEvents SHASalt As MaskedTextBox
    Friend WithEvents Label8 As Label
End Class
