<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GlobalHWSetting_c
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
        Me.GlobalHWSettingsPanel = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.MotionHighG = New System.Windows.Forms.CheckBox()
        Me.ADS131MO4 = New System.Windows.Forms.CheckBox()
        Me.MotionSenseExt = New System.Windows.Forms.CheckBox()
        Me.ADConverter2 = New System.Windows.Forms.CheckBox()
        Me.MotionSense = New System.Windows.Forms.CheckBox()
        Me.ADConverter1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.PT1BB = New System.Windows.Forms.CheckBox()
        Me.V010 = New System.Windows.Forms.CheckBox()
        Me.MA4_20 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RS232_4 = New System.Windows.Forms.CheckBox()
        Me.RS232_3 = New System.Windows.Forms.CheckBox()
        Me.RS232_1 = New System.Windows.Forms.CheckBox()
        Me.RS232_2 = New System.Windows.Forms.CheckBox()
        Me.CAN_1 = New System.Windows.Forms.CheckBox()
        Me.CAN_2 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.WiFiModule = New System.Windows.Forms.CheckBox()
        Me.MobileData = New System.Windows.Forms.CheckBox()
        Me.LAN_ENC = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FileSystem = New System.Windows.Forms.CheckBox()
        Me.TCPStack = New System.Windows.Forms.CheckBox()
        Me.Feedback = New System.Windows.Forms.Label()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.GlobalHWSettingsPanel.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GlobalHWSettingsPanel
        '
        Me.GlobalHWSettingsPanel.Controls.Add(Me.CheckBox1)
        Me.GlobalHWSettingsPanel.Controls.Add(Me.GroupBox5)
        Me.GlobalHWSettingsPanel.Controls.Add(Me.GroupBox4)
        Me.GlobalHWSettingsPanel.Controls.Add(Me.GroupBox3)
        Me.GlobalHWSettingsPanel.Controls.Add(Me.GroupBox2)
        Me.GlobalHWSettingsPanel.Controls.Add(Me.GroupBox1)
        Me.GlobalHWSettingsPanel.Controls.Add(Me.Feedback)
        Me.GlobalHWSettingsPanel.Controls.Add(Me.RadioButton3)
        Me.GlobalHWSettingsPanel.Controls.Add(Me.RadioButton2)
        Me.GlobalHWSettingsPanel.Controls.Add(Me.RadioButton1)
        Me.GlobalHWSettingsPanel.Controls.Add(Me.ReadConfig)
        Me.GlobalHWSettingsPanel.Controls.Add(Me.WriteConfig)
        Me.GlobalHWSettingsPanel.Controls.Add(Me.Label1)
        Me.GlobalHWSettingsPanel.Location = New System.Drawing.Point(41, 18)
        Me.GlobalHWSettingsPanel.Name = "GlobalHWSettingsPanel"
        Me.GlobalHWSettingsPanel.Size = New System.Drawing.Size(402, 551)
        Me.GlobalHWSettingsPanel.TabIndex = 2
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(302, 16)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(96, 17)
        Me.CheckBox1.TabIndex = 120
        Me.CheckBox1.Text = "= uinit is active"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.MotionHighG)
        Me.GroupBox5.Controls.Add(Me.ADS131MO4)
        Me.GroupBox5.Controls.Add(Me.MotionSenseExt)
        Me.GroupBox5.Controls.Add(Me.ADConverter2)
        Me.GroupBox5.Controls.Add(Me.MotionSense)
        Me.GroupBox5.Controls.Add(Me.ADConverter1)
        Me.GroupBox5.Location = New System.Drawing.Point(15, 388)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(384, 99)
        Me.GroupBox5.TabIndex = 127
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Sensors"
        '
        'MotionHighG
        '
        Me.MotionHighG.AutoSize = True
        Me.MotionHighG.Location = New System.Drawing.Point(263, 24)
        Me.MotionHighG.Name = "MotionHighG"
        Me.MotionHighG.Size = New System.Drawing.Size(82, 17)
        Me.MotionHighG.TabIndex = 125
        Me.MotionHighG.Text = "IMU High G"
        Me.MotionHighG.UseVisualStyleBackColor = True
        '
        'ADS131MO4
        '
        Me.ADS131MO4.AutoSize = True
        Me.ADS131MO4.Location = New System.Drawing.Point(18, 70)
        Me.ADS131MO4.Name = "ADS131MO4"
        Me.ADS131MO4.Size = New System.Drawing.Size(89, 17)
        Me.ADS131MO4.TabIndex = 124
        Me.ADS131MO4.Text = "ADS131MO4"
        Me.ADS131MO4.UseVisualStyleBackColor = True
        '
        'MotionSenseExt
        '
        Me.MotionSenseExt.AutoSize = True
        Me.MotionSenseExt.Location = New System.Drawing.Point(139, 24)
        Me.MotionSenseExt.Name = "MotionSenseExt"
        Me.MotionSenseExt.Size = New System.Drawing.Size(121, 17)
        Me.MotionSenseExt.TabIndex = 118
        Me.MotionSenseExt.Text = "IMU/Motion (extern)"
        Me.MotionSenseExt.UseVisualStyleBackColor = True
        '
        'ADConverter2
        '
        Me.ADConverter2.AutoSize = True
        Me.ADConverter2.Location = New System.Drawing.Point(139, 47)
        Me.ADConverter2.Name = "ADConverter2"
        Me.ADConverter2.Size = New System.Drawing.Size(101, 17)
        Me.ADConverter2.TabIndex = 123
        Me.ADConverter2.Text = "2nd ADC HiRes"
        Me.ADConverter2.UseVisualStyleBackColor = True
        '
        'MotionSense
        '
        Me.MotionSense.AutoSize = True
        Me.MotionSense.Location = New System.Drawing.Point(18, 24)
        Me.MotionSense.Name = "MotionSense"
        Me.MotionSense.Size = New System.Drawing.Size(118, 17)
        Me.MotionSense.TabIndex = 117
        Me.MotionSense.Text = "IMU/Motion (intern)"
        Me.MotionSense.UseVisualStyleBackColor = True
        '
        'ADConverter1
        '
        Me.ADConverter1.AutoSize = True
        Me.ADConverter1.Location = New System.Drawing.Point(18, 47)
        Me.ADConverter1.Name = "ADConverter1"
        Me.ADConverter1.Size = New System.Drawing.Size(97, 17)
        Me.ADConverter1.TabIndex = 121
        Me.ADConverter1.Text = "1st ADC HiRes"
        Me.ADConverter1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PT1BB)
        Me.GroupBox4.Controls.Add(Me.V010)
        Me.GroupBox4.Controls.Add(Me.MA4_20)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 311)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(384, 67)
        Me.GroupBox4.TabIndex = 126
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Interfaces (Analog)"
        '
        'PT1BB
        '
        Me.PT1BB.AutoSize = True
        Me.PT1BB.Location = New System.Drawing.Point(274, 25)
        Me.PT1BB.Name = "PT1BB"
        Me.PT1BB.Size = New System.Drawing.Size(87, 17)
        Me.PT1BB.TabIndex = 125
        Me.PT1BB.Text = "PT100/1000"
        Me.PT1BB.UseVisualStyleBackColor = True
        '
        'V010
        '
        Me.V010.AutoSize = True
        Me.V010.Location = New System.Drawing.Point(139, 25)
        Me.V010.Name = "V010"
        Me.V010.Size = New System.Drawing.Size(60, 17)
        Me.V010.TabIndex = 124
        Me.V010.Text = "0..10 V"
        Me.V010.UseVisualStyleBackColor = True
        '
        'MA4_20
        '
        Me.MA4_20.AutoSize = True
        Me.MA4_20.Location = New System.Drawing.Point(11, 25)
        Me.MA4_20.Name = "MA4_20"
        Me.MA4_20.Size = New System.Drawing.Size(68, 17)
        Me.MA4_20.TabIndex = 122
        Me.MA4_20.Text = "4..20 mA"
        Me.MA4_20.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RS232_4)
        Me.GroupBox3.Controls.Add(Me.RS232_3)
        Me.GroupBox3.Controls.Add(Me.RS232_1)
        Me.GroupBox3.Controls.Add(Me.RS232_2)
        Me.GroupBox3.Controls.Add(Me.CAN_1)
        Me.GroupBox3.Controls.Add(Me.CAN_2)
        Me.GroupBox3.Location = New System.Drawing.Point(15, 187)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(384, 113)
        Me.GroupBox3.TabIndex = 125
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Interfaces (Digital)"
        '
        'RS232_4
        '
        Me.RS232_4.AutoSize = True
        Me.RS232_4.Location = New System.Drawing.Point(139, 48)
        Me.RS232_4.Name = "RS232_4"
        Me.RS232_4.Size = New System.Drawing.Size(121, 17)
        Me.RS232_4.TabIndex = 118
        Me.RS232_4.Text = "4th RS232 / RS485"
        Me.RS232_4.UseVisualStyleBackColor = True
        '
        'RS232_3
        '
        Me.RS232_3.AutoSize = True
        Me.RS232_3.Location = New System.Drawing.Point(14, 48)
        Me.RS232_3.Name = "RS232_3"
        Me.RS232_3.Size = New System.Drawing.Size(121, 17)
        Me.RS232_3.TabIndex = 117
        Me.RS232_3.Text = "3rd RS232 / RS485"
        Me.RS232_3.UseVisualStyleBackColor = True
        '
        'RS232_1
        '
        Me.RS232_1.AutoSize = True
        Me.RS232_1.Location = New System.Drawing.Point(14, 25)
        Me.RS232_1.Name = "RS232_1"
        Me.RS232_1.Size = New System.Drawing.Size(120, 17)
        Me.RS232_1.TabIndex = 113
        Me.RS232_1.Text = "1st RS232 / RS485"
        Me.RS232_1.UseVisualStyleBackColor = True
        '
        'RS232_2
        '
        Me.RS232_2.AutoSize = True
        Me.RS232_2.Location = New System.Drawing.Point(139, 25)
        Me.RS232_2.Name = "RS232_2"
        Me.RS232_2.Size = New System.Drawing.Size(124, 17)
        Me.RS232_2.TabIndex = 114
        Me.RS232_2.Text = "2nd RS232 / RS485"
        Me.RS232_2.UseVisualStyleBackColor = True
        '
        'CAN_1
        '
        Me.CAN_1.AutoSize = True
        Me.CAN_1.Location = New System.Drawing.Point(14, 77)
        Me.CAN_1.Name = "CAN_1"
        Me.CAN_1.Size = New System.Drawing.Size(65, 17)
        Me.CAN_1.TabIndex = 115
        Me.CAN_1.Text = "1st CAN"
        Me.CAN_1.UseVisualStyleBackColor = True
        '
        'CAN_2
        '
        Me.CAN_2.AutoSize = True
        Me.CAN_2.Location = New System.Drawing.Point(139, 77)
        Me.CAN_2.Name = "CAN_2"
        Me.CAN_2.Size = New System.Drawing.Size(69, 17)
        Me.CAN_2.TabIndex = 116
        Me.CAN_2.Text = "2nd CAN"
        Me.CAN_2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.WiFiModule)
        Me.GroupBox2.Controls.Add(Me.MobileData)
        Me.GroupBox2.Controls.Add(Me.LAN_ENC)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 118)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(384, 59)
        Me.GroupBox2.TabIndex = 124
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Networking"
        '
        'WiFiModule
        '
        Me.WiFiModule.AutoSize = True
        Me.WiFiModule.Location = New System.Drawing.Point(14, 24)
        Me.WiFiModule.Name = "WiFiModule"
        Me.WiFiModule.Size = New System.Drawing.Size(85, 17)
        Me.WiFiModule.TabIndex = 108
        Me.WiFiModule.Text = "WiFi Module"
        Me.WiFiModule.UseVisualStyleBackColor = True
        '
        'MobileData
        '
        Me.MobileData.AutoSize = True
        Me.MobileData.Location = New System.Drawing.Point(274, 24)
        Me.MobileData.Name = "MobileData"
        Me.MobileData.Size = New System.Drawing.Size(83, 17)
        Me.MobileData.TabIndex = 120
        Me.MobileData.Text = "Mobile Data"
        Me.MobileData.UseVisualStyleBackColor = True
        '
        'LAN_ENC
        '
        Me.LAN_ENC.AutoSize = True
        Me.LAN_ENC.Location = New System.Drawing.Point(139, 24)
        Me.LAN_ENC.Name = "LAN_ENC"
        Me.LAN_ENC.Size = New System.Drawing.Size(92, 17)
        Me.LAN_ENC.TabIndex = 112
        Me.LAN_ENC.Text = "LAN Interface"
        Me.LAN_ENC.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FileSystem)
        Me.GroupBox1.Controls.Add(Me.TCPStack)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(384, 59)
        Me.GroupBox1.TabIndex = 123
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "System functions"
        '
        'FileSystem
        '
        Me.FileSystem.AutoSize = True
        Me.FileSystem.Location = New System.Drawing.Point(139, 25)
        Me.FileSystem.Name = "FileSystem"
        Me.FileSystem.Size = New System.Drawing.Size(79, 17)
        Me.FileSystem.TabIndex = 119
        Me.FileSystem.Text = "File System"
        Me.FileSystem.UseVisualStyleBackColor = True
        '
        'TCPStack
        '
        Me.TCPStack.AutoSize = True
        Me.TCPStack.Location = New System.Drawing.Point(14, 25)
        Me.TCPStack.Name = "TCPStack"
        Me.TCPStack.Size = New System.Drawing.Size(78, 17)
        Me.TCPStack.TabIndex = 118
        Me.TCPStack.Text = "TCP Stack"
        Me.TCPStack.UseVisualStyleBackColor = True
        '
        'Feedback
        '
        Me.Feedback.AutoSize = True
        Me.Feedback.BackColor = System.Drawing.SystemColors.Control
        Me.Feedback.ForeColor = System.Drawing.Color.Red
        Me.Feedback.Location = New System.Drawing.Point(12, 490)
        Me.Feedback.Name = "Feedback"
        Me.Feedback.Size = New System.Drawing.Size(10, 13)
        Me.Feedback.TabIndex = 122
        Me.Feedback.Text = "."
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(83, 506)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(62, 17)
        Me.RadioButton3.TabIndex = 111
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Board 3"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton3.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(15, 534)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(62, 17)
        Me.RadioButton2.TabIndex = 110
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Board 2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(15, 506)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(62, 17)
        Me.RadioButton1.TabIndex = 109
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Board 1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(212, 506)
        Me.ReadConfig.Name = "ReadConfig"
        Me.ReadConfig.Size = New System.Drawing.Size(75, 23)
        Me.ReadConfig.TabIndex = 105
        Me.ReadConfig.Text = "Read Config"
        Me.ReadConfig.UseVisualStyleBackColor = True
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(311, 506)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 103
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Global Blocks Control"
        '
        'GlobalHWSetting_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GlobalHWSettingsPanel)
        Me.Name = "GlobalHWSetting_c"
        Me.Size = New System.Drawing.Size(484, 586)
        Me.GlobalHWSettingsPanel.ResumeLayout(False)
        Me.GlobalHWSettingsPanel.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GlobalHWSettingsPanel As Panel
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents WiFiModule As CheckBox
    Friend WithEvents ReadConfig As Button
    Friend WithEvents WriteConfig As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents TimerGUI As Timer
    Friend WithEvents MotionSense As CheckBox
    Friend WithEvents CAN_2 As CheckBox
    Friend WithEvents CAN_1 As CheckBox
    Friend WithEvents RS232_2 As CheckBox
    Friend WithEvents RS232_1 As CheckBox
    Friend WithEvents LAN_ENC As CheckBox
    Friend WithEvents FileSystem As CheckBox
    Friend WithEvents TCPStack As CheckBox
    Friend WithEvents MobileData As CheckBox
    Friend WithEvents ADConverter1 As CheckBox
    Friend WithEvents Feedback As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents MA4_20 As CheckBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents ADConverter2 As CheckBox
    Friend WithEvents MotionSenseExt As CheckBox
    Friend WithEvents RS232_4 As CheckBox
    Friend WithEvents RS232_3 As CheckBox
    Friend WithEvents V010 As CheckBox
    Friend WithEvents PT1BB As CheckBox
    Friend WithEvents MotionHighG As CheckBox
    Friend WithEvents ADS131MO4 As CheckBox
End Class
