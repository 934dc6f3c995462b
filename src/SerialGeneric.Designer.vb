<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SerialGeneric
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
        Me.Panel = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.userdefprefix = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Store1Pos4 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Store1Pos3 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Store1Pos2 = New System.Windows.Forms.ComboBox()
        Me.UserDefPos1 = New System.Windows.Forms.Label()
        Me.Store1Pos1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.StorageFormatA = New System.Windows.Forms.ComboBox()
        Me.NetworkStrA = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FileEndpointA = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NetEndpointA = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.StorageFormatB = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NetEndpointB = New System.Windows.Forms.ComboBox()
        Me.NetworkStrB = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.FileEndpointB = New System.Windows.Forms.ComboBox()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.headline = New System.Windows.Forms.Label()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.userdefprefix2 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Store2Pos4 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Store2Pos3 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Store2Pos2 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Store2Pos1 = New System.Windows.Forms.ComboBox()
        Me.Panel.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.userdefprefix.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.userdefprefix2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel
        '
        Me.Panel.Controls.Add(Me.TabControl1)
        Me.Panel.Controls.Add(Me.WriteConfig)
        Me.Panel.Controls.Add(Me.ReadConfig)
        Me.Panel.Controls.Add(Me.headline)
        Me.Panel.Location = New System.Drawing.Point(27, 16)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(380, 540)
        Me.Panel.TabIndex = 92
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(6, 35)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(362, 405)
        Me.TabControl1.TabIndex = 145
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.userdefprefix)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.StorageFormatA)
        Me.TabPage1.Controls.Add(Me.NetworkStrA)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.FileEndpointA)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.NetEndpointA)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(354, 379)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "1st Channel"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'userdefprefix
        '
        Me.userdefprefix.Controls.Add(Me.Label13)
        Me.userdefprefix.Controls.Add(Me.Store1Pos4)
        Me.userdefprefix.Controls.Add(Me.Label12)
        Me.userdefprefix.Controls.Add(Me.Store1Pos3)
        Me.userdefprefix.Controls.Add(Me.Label11)
        Me.userdefprefix.Controls.Add(Me.Store1Pos2)
        Me.userdefprefix.Controls.Add(Me.UserDefPos1)
        Me.userdefprefix.Controls.Add(Me.Store1Pos1)
        Me.userdefprefix.Location = New System.Drawing.Point(10, 191)
        Me.userdefprefix.Name = "userdefprefix"
        Me.userdefprefix.Size = New System.Drawing.Size(240, 143)
        Me.userdefprefix.TabIndex = 137
        Me.userdefprefix.TabStop = False
        Me.userdefprefix.Text = "Storage Format: User defined prefix"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(14, 103)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 13)
        Me.Label13.TabIndex = 145
        Me.Label13.Text = "Position 4"
        '
        'Store1Pos4
        '
        Me.Store1Pos4.FormattingEnabled = True
        Me.Store1Pos4.Items.AddRange(New Object() {"Off", "IMU (xyz)", "GPS (v, LAT, LON)"})
        Me.Store1Pos4.Location = New System.Drawing.Point(89, 100)
        Me.Store1Pos4.Name = "Store1Pos4"
        Me.Store1Pos4.Size = New System.Drawing.Size(128, 21)
        Me.Store1Pos4.TabIndex = 144
        Me.Store1Pos4.Text = "Off"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 13)
        Me.Label12.TabIndex = 143
        Me.Label12.Text = "Position 3"
        '
        'Store1Pos3
        '
        Me.Store1Pos3.FormattingEnabled = True
        Me.Store1Pos3.Items.AddRange(New Object() {"Off", "IMU (xyz)", "GPS (v, LAT, LON)"})
        Me.Store1Pos3.Location = New System.Drawing.Point(89, 73)
        Me.Store1Pos3.Name = "Store1Pos3"
        Me.Store1Pos3.Size = New System.Drawing.Size(128, 21)
        Me.Store1Pos3.TabIndex = 142
        Me.Store1Pos3.Text = "Off"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 49)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 13)
        Me.Label11.TabIndex = 141
        Me.Label11.Text = "Position 2"
        '
        'Store1Pos2
        '
        Me.Store1Pos2.FormattingEnabled = True
        Me.Store1Pos2.Items.AddRange(New Object() {"Off", "Date,Time", "Date,Time,MSec", "Source ($Rx)"})
        Me.Store1Pos2.Location = New System.Drawing.Point(89, 46)
        Me.Store1Pos2.Name = "Store1Pos2"
        Me.Store1Pos2.Size = New System.Drawing.Size(128, 21)
        Me.Store1Pos2.TabIndex = 140
        Me.Store1Pos2.Text = "Off"
        '
        'UserDefPos1
        '
        Me.UserDefPos1.AutoSize = True
        Me.UserDefPos1.Location = New System.Drawing.Point(14, 22)
        Me.UserDefPos1.Name = "UserDefPos1"
        Me.UserDefPos1.Size = New System.Drawing.Size(53, 13)
        Me.UserDefPos1.TabIndex = 139
        Me.UserDefPos1.Text = "Position 1"
        '
        'Store1Pos1
        '
        Me.Store1Pos1.FormattingEnabled = True
        Me.Store1Pos1.Items.AddRange(New Object() {"Off", "Date,Time", "Date,Time,MSec", "Source ($Rx)"})
        Me.Store1Pos1.Location = New System.Drawing.Point(89, 19)
        Me.Store1Pos1.Name = "Store1Pos1"
        Me.Store1Pos1.Size = New System.Drawing.Size(128, 21)
        Me.Store1Pos1.TabIndex = 138
        Me.Store1Pos1.Text = "Off"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label4.Location = New System.Drawing.Point(6, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 16)
        Me.Label4.TabIndex = 136
        Me.Label4.Text = "1st Channel"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 119
        Me.Label6.Text = "Storage format"
        '
        'StorageFormatA
        '
        Me.StorageFormatA.FormattingEnabled = True
        Me.StorageFormatA.Items.AddRange(New Object() {"Off", "Raw data", "Timestamp+ASCII", "Timestamp+HEX", "User defined prefix+ASCII"})
        Me.StorageFormatA.Location = New System.Drawing.Point(99, 47)
        Me.StorageFormatA.Name = "StorageFormatA"
        Me.StorageFormatA.Size = New System.Drawing.Size(151, 21)
        Me.StorageFormatA.TabIndex = 118
        Me.StorageFormatA.Text = "Off"
        '
        'NetworkStrA
        '
        Me.NetworkStrA.FormattingEnabled = True
        Me.NetworkStrA.Items.AddRange(New Object() {"Off", "Raw data"})
        Me.NetworkStrA.Location = New System.Drawing.Point(99, 115)
        Me.NetworkStrA.Name = "NetworkStrA"
        Me.NetworkStrA.Size = New System.Drawing.Size(151, 21)
        Me.NetworkStrA.TabIndex = 128
        Me.NetworkStrA.Text = "Off"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 129
        Me.Label1.Text = "Forward data as"
        '
        'FileEndpointA
        '
        Me.FileEndpointA.FormattingEnabled = True
        Me.FileEndpointA.Items.AddRange(New Object() {"Off", "Generic file (A)", "Generic file (B)"})
        Me.FileEndpointA.Location = New System.Drawing.Point(99, 74)
        Me.FileEndpointA.Name = "FileEndpointA"
        Me.FileEndpointA.Size = New System.Drawing.Size(151, 21)
        Me.FileEndpointA.TabIndex = 130
        Me.FileEndpointA.Text = "Generic file (A)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 131
        Me.Label2.Text = "Storage endpoint"
        '
        'NetEndpointA
        '
        Me.NetEndpointA.FormattingEnabled = True
        Me.NetEndpointA.Items.AddRange(New Object() {"Off", "2nd RS232", "Network (IP)"})
        Me.NetEndpointA.Location = New System.Drawing.Point(99, 142)
        Me.NetEndpointA.Name = "NetEndpointA"
        Me.NetEndpointA.Size = New System.Drawing.Size(151, 21)
        Me.NetEndpointA.TabIndex = 132
        Me.NetEndpointA.Text = "Off"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 133
        Me.Label3.Text = "Forward endpoint"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.userdefprefix2)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.StorageFormatB)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.NetEndpointB)
        Me.TabPage2.Controls.Add(Me.NetworkStrB)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.FileEndpointB)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(354, 379)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "2nd Channel"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label5.Location = New System.Drawing.Point(6, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 16)
        Me.Label5.TabIndex = 144
        Me.Label5.Text = "2nd Channel"
        '
        'StorageFormatB
        '
        Me.StorageFormatB.FormattingEnabled = True
        Me.StorageFormatB.Items.AddRange(New Object() {"Off", "Raw data", "Timestamp+ASCII", "Timestamp+HEX", "User defined prefix+ASCII"})
        Me.StorageFormatB.Location = New System.Drawing.Point(101, 47)
        Me.StorageFormatB.Name = "StorageFormatB"
        Me.StorageFormatB.Size = New System.Drawing.Size(151, 21)
        Me.StorageFormatB.TabIndex = 136
        Me.StorageFormatB.Text = "Off"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 13)
        Me.Label7.TabIndex = 143
        Me.Label7.Text = "Forward endpoint"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 13)
        Me.Label10.TabIndex = 137
        Me.Label10.Text = "Storage format"
        '
        'NetEndpointB
        '
        Me.NetEndpointB.FormattingEnabled = True
        Me.NetEndpointB.Items.AddRange(New Object() {"Off", "1st RS232", "Network (IP)"})
        Me.NetEndpointB.Location = New System.Drawing.Point(101, 148)
        Me.NetEndpointB.Name = "NetEndpointB"
        Me.NetEndpointB.Size = New System.Drawing.Size(151, 21)
        Me.NetEndpointB.TabIndex = 142
        Me.NetEndpointB.Text = "Off"
        '
        'NetworkStrB
        '
        Me.NetworkStrB.FormattingEnabled = True
        Me.NetworkStrB.Items.AddRange(New Object() {"Off", "Raw data"})
        Me.NetworkStrB.Location = New System.Drawing.Point(101, 121)
        Me.NetworkStrB.Name = "NetworkStrB"
        Me.NetworkStrB.Size = New System.Drawing.Size(151, 21)
        Me.NetworkStrB.TabIndex = 138
        Me.NetworkStrB.Text = "Off"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 141
        Me.Label8.Text = "Storage endpoint"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 124)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 139
        Me.Label9.Text = "Forward data as"
        '
        'FileEndpointB
        '
        Me.FileEndpointB.FormattingEnabled = True
        Me.FileEndpointB.Items.AddRange(New Object() {"Generic file (A)", "Generic file (B)"})
        Me.FileEndpointB.Location = New System.Drawing.Point(101, 74)
        Me.FileEndpointB.Name = "FileEndpointB"
        Me.FileEndpointB.Size = New System.Drawing.Size(151, 21)
        Me.FileEndpointB.TabIndex = 140
        Me.FileEndpointB.Text = "Generic file (A)"
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(289, 461)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 123
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(202, 461)
        Me.ReadConfig.Name = "ReadConfig"
        Me.ReadConfig.Size = New System.Drawing.Size(75, 23)
        Me.ReadConfig.TabIndex = 106
        Me.ReadConfig.Text = "Read Config"
        Me.ReadConfig.UseVisualStyleBackColor = True
        '
        'headline
        '
        Me.headline.AutoSize = True
        Me.headline.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headline.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.headline.Location = New System.Drawing.Point(3, 3)
        Me.headline.Name = "headline"
        Me.headline.Size = New System.Drawing.Size(191, 16)
        Me.headline.TabIndex = 88
        Me.headline.Text = "Generic serial data processing"
        '
        'TimerGUI
        '
        '
        'userdefprefix2
        '
        Me.userdefprefix2.Controls.Add(Me.Label14)
        Me.userdefprefix2.Controls.Add(Me.Store2Pos4)
        Me.userdefprefix2.Controls.Add(Me.Label15)
        Me.userdefprefix2.Controls.Add(Me.Store2Pos3)
        Me.userdefprefix2.Controls.Add(Me.Label16)
        Me.userdefprefix2.Controls.Add(Me.Store2Pos2)
        Me.userdefprefix2.Controls.Add(Me.Label17)
        Me.userdefprefix2.Controls.Add(Me.Store2Pos1)
        Me.userdefprefix2.Location = New System.Drawing.Point(12, 191)
        Me.userdefprefix2.Name = "userdefprefix2"
        Me.userdefprefix2.Size = New System.Drawing.Size(240, 143)
        Me.userdefprefix2.TabIndex = 145
        Me.userdefprefix2.TabStop = False
        Me.userdefprefix2.Text = "Storage Format: User defined prefix"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(14, 103)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 13)
        Me.Label14.TabIndex = 145
        Me.Label14.Text = "Position 4"
        '
        'Store2Pos4
        '
        Me.Store2Pos4.FormattingEnabled = True
        Me.Store2Pos4.Items.AddRange(New Object() {"Off", "IMU (xyz)", "GPS (v, LAT, LON)"})
        Me.Store2Pos4.Location = New System.Drawing.Point(89, 100)
        Me.Store2Pos4.Name = "Store2Pos4"
        Me.Store2Pos4.Size = New System.Drawing.Size(128, 21)
        Me.Store2Pos4.TabIndex = 144
        Me.Store2Pos4.Text = "Off"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 76)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 13)
        Me.Label15.TabIndex = 143
        Me.Label15.Text = "Position 3"
        '
        'Store2Pos3
        '
        Me.Store2Pos3.FormattingEnabled = True
        Me.Store2Pos3.Items.AddRange(New Object() {"Off", "IMU (xyz)", "GPS (v, LAT, LON)"})
        Me.Store2Pos3.Location = New System.Drawing.Point(89, 73)
        Me.Store2Pos3.Name = "Store2Pos3"
        Me.Store2Pos3.Size = New System.Drawing.Size(128, 21)
        Me.Store2Pos3.TabIndex = 142
        Me.Store2Pos3.Text = "Off"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(14, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 13)
        Me.Label16.TabIndex = 141
        Me.Label16.Text = "Position 2"
        '
        'Store2Pos2
        '
        Me.Store2Pos2.FormattingEnabled = True
        Me.Store2Pos2.Items.AddRange(New Object() {"Off", "Date,Time", "Date,Time,MSec", "Source ($Rx)"})
        Me.Store2Pos2.Location = New System.Drawing.Point(89, 46)
        Me.Store2Pos2.Name = "Store2Pos2"
        Me.Store2Pos2.Size = New System.Drawing.Size(128, 21)
        Me.Store2Pos2.TabIndex = 140
        Me.Store2Pos2.Text = "Off"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(14, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 13)
        Me.Label17.TabIndex = 139
        Me.Label17.Text = "Position 1"
        '
        'Store2Pos1
        '
        Me.Store2Pos1.FormattingEnabled = True
        Me.Store2Pos1.Items.AddRange(New Object() {"Off", "Date,Time", "Date,Time,MSec", "Source ($Rx)"})
        Me.Store2Pos1.Location = New System.Drawing.Point(89, 19)
        Me.Store2Pos1.Name = "Store2Pos1"
        Me.Store2Pos1.Size = New System.Drawing.Size(128, 21)
        Me.Store2Pos1.TabIndex = 138
        Me.Store2Pos1.Text = "Off"
        '
        'SerialGeneric
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel)
        Me.Name = "SerialGeneric"
        Me.Size = New System.Drawing.Size(547, 671)
        Me.Panel.ResumeLayout(False)
        Me.Panel.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.userdefprefix.ResumeLayout(False)
        Me.userdefprefix.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.userdefprefix2.ResumeLayout(False)
        Me.userdefprefix2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NetEndpointA As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FileEndpointA As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NetworkStrA As System.Windows.Forms.ComboBox
    Friend WithEvents WriteConfig As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents StorageFormatA As System.Windows.Forms.ComboBox
    Friend WithEvents ReadConfig As System.Windows.Forms.Button
    Friend WithEvents headline As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NetEndpointB As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents FileEndpointB As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents NetworkStrB As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents StorageFormatB As System.Windows.Forms.ComboBox
    Friend WithEvents TimerGUI As System.Windows.Forms.Timer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents userdefprefix As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Store1Pos4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Store1Pos3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Store1Pos2 As System.Windows.Forms.ComboBox
    Friend WithEvents UserDefPos1 As System.Windows.Forms.Label
    Friend WithEvents Store1Pos1 As System.Windows.Forms.ComboBox
    Friend WithEvents userdefprefix2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Store2Pos4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Store2Pos3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Store2Pos2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Store2Pos1 As System.Windows.Forms.ComboBox

End Class
