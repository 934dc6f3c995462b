<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnalogGeneric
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
        Me.AnalogGeneric_Panel = New System.Windows.Forms.Panel()
        Me.Calibrate = New System.Windows.Forms.Button()
        Me.CalOffset = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CalClear = New System.Windows.Forms.Button()
        Me.TestPlug = New System.Windows.Forms.Label()
        Me.CalSlope = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PT1xR = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PT1xT = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Slope2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Offset2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Slope = New System.Windows.Forms.TextBox()
        Me.Offset = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.OffsetSlope = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NetEndpoint = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FileEndpoint = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NetworkStr = New System.Windows.Forms.ComboBox()
        Me.Timestamp = New System.Windows.Forms.Label()
        Me.FileTimeStp = New System.Windows.Forms.CheckBox()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.StorageFormat = New System.Windows.Forms.ComboBox()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.headline = New System.Windows.Forms.Label()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSample = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSampleSlope = New System.Windows.Forms.Timer(Me.components)
        Me.TimerCal = New System.Windows.Forms.Timer(Me.components)
        Me.CalResult = New System.Windows.Forms.Label()
        Me.AnalogGeneric_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'AnalogGeneric_Panel
        '
        Me.AnalogGeneric_Panel.Controls.Add(Me.CalResult)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Calibrate)
        Me.AnalogGeneric_Panel.Controls.Add(Me.CalOffset)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label16)
        Me.AnalogGeneric_Panel.Controls.Add(Me.CalClear)
        Me.AnalogGeneric_Panel.Controls.Add(Me.TestPlug)
        Me.AnalogGeneric_Panel.Controls.Add(Me.CalSlope)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label15)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label14)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label13)
        Me.AnalogGeneric_Panel.Controls.Add(Me.PT1xR)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label12)
        Me.AnalogGeneric_Panel.Controls.Add(Me.PT1xT)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label11)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Slope2)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label9)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Offset2)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label10)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label8)
        Me.AnalogGeneric_Panel.Controls.Add(Me.TextBox)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label7)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Slope)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Offset)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label5)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label4)
        Me.AnalogGeneric_Panel.Controls.Add(Me.OffsetSlope)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label3)
        Me.AnalogGeneric_Panel.Controls.Add(Me.NetEndpoint)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label2)
        Me.AnalogGeneric_Panel.Controls.Add(Me.FileEndpoint)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label1)
        Me.AnalogGeneric_Panel.Controls.Add(Me.NetworkStr)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Timestamp)
        Me.AnalogGeneric_Panel.Controls.Add(Me.FileTimeStp)
        Me.AnalogGeneric_Panel.Controls.Add(Me.WriteConfig)
        Me.AnalogGeneric_Panel.Controls.Add(Me.Label6)
        Me.AnalogGeneric_Panel.Controls.Add(Me.StorageFormat)
        Me.AnalogGeneric_Panel.Controls.Add(Me.ReadConfig)
        Me.AnalogGeneric_Panel.Controls.Add(Me.headline)
        Me.AnalogGeneric_Panel.Location = New System.Drawing.Point(40, 9)
        Me.AnalogGeneric_Panel.Name = "AnalogGeneric_Panel"
        Me.AnalogGeneric_Panel.Size = New System.Drawing.Size(380, 540)
        Me.AnalogGeneric_Panel.TabIndex = 91
        '
        'Calibrate
        '
        Me.Calibrate.Location = New System.Drawing.Point(102, 398)
        Me.Calibrate.Name = "Calibrate"
        Me.Calibrate.Size = New System.Drawing.Size(75, 23)
        Me.Calibrate.TabIndex = 161
        Me.Calibrate.Text = "Calibrate"
        Me.Calibrate.UseVisualStyleBackColor = True
        '
        'CalOffset
        '
        Me.CalOffset.Enabled = False
        Me.CalOffset.Location = New System.Drawing.Point(185, 360)
        Me.CalOffset.Name = "CalOffset"
        Me.CalOffset.Size = New System.Drawing.Size(75, 23)
        Me.CalOffset.TabIndex = 160
        Me.CalOffset.Text = "(2.) Offset"
        Me.CalOffset.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Enabled = False
        Me.Label16.Location = New System.Drawing.Point(11, 365)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(87, 13)
        Me.Label16.TabIndex = 159
        Me.Label16.Text = "Calibrate PT Port"
        '
        'CalClear
        '
        Me.CalClear.Enabled = False
        Me.CalClear.Location = New System.Drawing.Point(102, 360)
        Me.CalClear.Name = "CalClear"
        Me.CalClear.Size = New System.Drawing.Size(75, 23)
        Me.CalClear.TabIndex = 158
        Me.CalClear.Text = "(1.) Clear"
        Me.CalClear.UseVisualStyleBackColor = True
        '
        'TestPlug
        '
        Me.TestPlug.AutoSize = True
        Me.TestPlug.Enabled = False
        Me.TestPlug.Location = New System.Drawing.Point(264, 311)
        Me.TestPlug.Name = "TestPlug"
        Me.TestPlug.Size = New System.Drawing.Size(16, 13)
        Me.TestPlug.TabIndex = 157
        Me.TestPlug.Text = "..."
        Me.TestPlug.Visible = False
        '
        'CalSlope
        '
        Me.CalSlope.Enabled = False
        Me.CalSlope.Location = New System.Drawing.Point(266, 360)
        Me.CalSlope.Name = "CalSlope"
        Me.CalSlope.Size = New System.Drawing.Size(75, 23)
        Me.CalSlope.TabIndex = 156
        Me.CalSlope.Text = "(3.) Slope"
        Me.CalSlope.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(225, 311)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 13)
        Me.Label15.TabIndex = 155
        Me.Label15.Text = "Ohm"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(148, 311)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 13)
        Me.Label14.TabIndex = 154
        Me.Label14.Text = "°C"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Enabled = False
        Me.Label13.Location = New System.Drawing.Point(100, 331)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(143, 13)
        Me.Label13.TabIndex = 153
        Me.Label13.Text = "click 'Read Config' to update"
        '
        'PT1xR
        '
        Me.PT1xR.Enabled = False
        Me.PT1xR.Location = New System.Drawing.Point(185, 308)
        Me.PT1xR.Name = "PT1xR"
        Me.PT1xR.Size = New System.Drawing.Size(39, 20)
        Me.PT1xR.TabIndex = 152
        Me.PT1xR.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 311)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 151
        Me.Label12.Text = "PT100 Sensor"
        '
        'PT1xT
        '
        Me.PT1xT.Enabled = False
        Me.PT1xT.Location = New System.Drawing.Point(103, 308)
        Me.PT1xT.Name = "PT1xT"
        Me.PT1xT.Size = New System.Drawing.Size(43, 20)
        Me.PT1xT.TabIndex = 150
        Me.PT1xT.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(226, 155)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 13)
        Me.Label11.TabIndex = 149
        Me.Label11.Text = "(slope)"
        Me.Label11.Visible = False
        '
        'Slope2
        '
        Me.Slope2.Location = New System.Drawing.Point(185, 152)
        Me.Slope2.Name = "Slope2"
        Me.Slope2.Size = New System.Drawing.Size(39, 20)
        Me.Slope2.TabIndex = 148
        Me.Slope2.Text = "1"
        Me.Slope2.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(143, 155)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 147
        Me.Label9.Text = "(offset)"
        Me.Label9.Visible = False
        '
        'Offset2
        '
        Me.Offset2.Location = New System.Drawing.Point(103, 152)
        Me.Offset2.Name = "Offset2"
        Me.Offset2.Size = New System.Drawing.Size(39, 20)
        Me.Offset2.TabIndex = 146
        Me.Offset2.Text = "0"
        Me.Offset2.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 155)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 13)
        Me.Label10.TabIndex = 145
        Me.Label10.Text = "Convert 'mA'"
        Me.Label10.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 13)
        Me.Label8.TabIndex = 143
        Me.Label8.Text = "Data formatting:"
        '
        'TextBox
        '
        Me.TextBox.Location = New System.Drawing.Point(267, 127)
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Size = New System.Drawing.Size(39, 20)
        Me.TextBox.TabIndex = 142
        Me.TextBox.Text = "mA"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(308, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 141
        Me.Label7.Text = "(text)"
        '
        'Slope
        '
        Me.Slope.Location = New System.Drawing.Point(185, 127)
        Me.Slope.Name = "Slope"
        Me.Slope.Size = New System.Drawing.Size(39, 20)
        Me.Slope.TabIndex = 140
        Me.Slope.Text = "1"
        '
        'Offset
        '
        Me.Offset.Location = New System.Drawing.Point(102, 127)
        Me.Offset.Name = "Offset"
        Me.Offset.Size = New System.Drawing.Size(39, 20)
        Me.Offset.TabIndex = 139
        Me.Offset.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(226, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 138
        Me.Label5.Text = "(slope)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(143, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 136
        Me.Label4.Text = "(offset)"
        '
        'OffsetSlope
        '
        Me.OffsetSlope.AutoSize = True
        Me.OffsetSlope.Location = New System.Drawing.Point(11, 129)
        Me.OffsetSlope.Name = "OffsetSlope"
        Me.OffsetSlope.Size = New System.Drawing.Size(66, 13)
        Me.OffsetSlope.TabIndex = 135
        Me.OffsetSlope.Text = "Convert 'mA'"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 262)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 133
        Me.Label3.Text = "Network endpoint"
        '
        'NetEndpoint
        '
        Me.NetEndpoint.FormattingEnabled = True
        Me.NetEndpoint.Items.AddRange(New Object() {"Off", "Network (IP)", "Serial Output"})
        Me.NetEndpoint.Location = New System.Drawing.Point(103, 259)
        Me.NetEndpoint.Name = "NetEndpoint"
        Me.NetEndpoint.Size = New System.Drawing.Size(137, 21)
        Me.NetEndpoint.TabIndex = 132
        Me.NetEndpoint.Text = "Off"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 204)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 131
        Me.Label2.Text = "Storage endpoint"
        '
        'FileEndpoint
        '
        Me.FileEndpoint.FormattingEnabled = True
        Me.FileEndpoint.Items.AddRange(New Object() {"Generic file", "CAN Output"})
        Me.FileEndpoint.Location = New System.Drawing.Point(103, 201)
        Me.FileEndpoint.Name = "FileEndpoint"
        Me.FileEndpoint.Size = New System.Drawing.Size(137, 21)
        Me.FileEndpoint.TabIndex = 130
        Me.FileEndpoint.Text = "Generic file"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 235)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 129
        Me.Label1.Text = "Network format"
        Me.Label1.Visible = False
        '
        'NetworkStr
        '
        Me.NetworkStr.FormattingEnabled = True
        Me.NetworkStr.Items.AddRange(New Object() {"Off", "4x Raw values (NMEA)", "4x Voltage (mV) (NMEA)", "8x Voltage (mV) (NMEA)", "2x Current (mA) (NMEA)", "4x Current (mA) (NMEA))"})
        Me.NetworkStr.Location = New System.Drawing.Point(103, 232)
        Me.NetworkStr.Name = "NetworkStr"
        Me.NetworkStr.Size = New System.Drawing.Size(137, 21)
        Me.NetworkStr.TabIndex = 128
        Me.NetworkStr.Text = "Off"
        Me.NetworkStr.Visible = False
        '
        'Timestamp
        '
        Me.Timestamp.AutoSize = True
        Me.Timestamp.Location = New System.Drawing.Point(11, 101)
        Me.Timestamp.Name = "Timestamp"
        Me.Timestamp.Size = New System.Drawing.Size(76, 13)
        Me.Timestamp.TabIndex = 127
        Me.Timestamp.Text = "Add timestamp"
        '
        'FileTimeStp
        '
        Me.FileTimeStp.AutoSize = True
        Me.FileTimeStp.Location = New System.Drawing.Point(103, 100)
        Me.FileTimeStp.Name = "FileTimeStp"
        Me.FileTimeStp.Size = New System.Drawing.Size(15, 14)
        Me.FileTimeStp.TabIndex = 126
        Me.FileTimeStp.UseVisualStyleBackColor = True
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(247, 446)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 123
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 119
        Me.Label6.Text = "Storage format"
        '
        'StorageFormat
        '
        Me.StorageFormat.FormattingEnabled = True
        Me.StorageFormat.Items.AddRange(New Object() {"Off", "4x Raw values (NMEA)", "2x Voltage (V) (NMEA)", "4x Voltage (V) (NMEA)", "8x Voltage (V) (NMEA)", "2x Current (mA) (NMEA)", "4x Current (mA) (NMEA)"})
        Me.StorageFormat.Location = New System.Drawing.Point(103, 71)
        Me.StorageFormat.Name = "StorageFormat"
        Me.StorageFormat.Size = New System.Drawing.Size(137, 21)
        Me.StorageFormat.TabIndex = 118
        Me.StorageFormat.Text = "Off"
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(160, 446)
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
        Me.headline.Size = New System.Drawing.Size(199, 16)
        Me.headline.TabIndex = 88
        Me.headline.Text = "Generic analog data processing"
        '
        'TimerSample
        '
        Me.TimerSample.Interval = 1000
        '
        'TimerSampleSlope
        '
        Me.TimerSampleSlope.Interval = 1000
        '
        'TimerCal
        '
        Me.TimerCal.Interval = 1000
        '
        'CalResult
        '
        Me.CalResult.AutoSize = True
        Me.CalResult.Location = New System.Drawing.Point(183, 403)
        Me.CalResult.Name = "CalResult"
        Me.CalResult.Size = New System.Drawing.Size(16, 13)
        Me.CalResult.TabIndex = 162
        Me.CalResult.Text = "..."
        '
        'AnalogGeneric
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.AnalogGeneric_Panel)
        Me.Name = "AnalogGeneric"
        Me.Size = New System.Drawing.Size(460, 558)
        Me.AnalogGeneric_Panel.ResumeLayout(False)
        Me.AnalogGeneric_Panel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AnalogGeneric_Panel As System.Windows.Forms.Panel
    Friend WithEvents WriteConfig As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents StorageFormat As System.Windows.Forms.ComboBox
    Friend WithEvents ReadConfig As System.Windows.Forms.Button
    Friend WithEvents headline As System.Windows.Forms.Label
    Friend WithEvents Timestamp As System.Windows.Forms.Label
    Friend WithEvents FileTimeStp As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NetworkStr As System.Windows.Forms.ComboBox
    Friend WithEvents TimerGUI As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NetEndpoint As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FileEndpoint As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents OffsetSlope As System.Windows.Forms.Label
    Friend WithEvents Slope As System.Windows.Forms.TextBox
    Friend WithEvents Offset As System.Windows.Forms.TextBox
    Friend WithEvents TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Slope2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Offset2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PT1xT As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PT1xR As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CalSlope As System.Windows.Forms.Button
    Friend WithEvents TestPlug As System.Windows.Forms.Label
    Friend WithEvents CalOffset As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CalClear As System.Windows.Forms.Button
    Friend WithEvents TimerSample As System.Windows.Forms.Timer
    Friend WithEvents TimerSampleSlope As System.Windows.Forms.Timer
    Friend WithEvents Calibrate As System.Windows.Forms.Button
    Friend WithEvents TimerCal As System.Windows.Forms.Timer
    Friend WithEvents CalResult As System.Windows.Forms.Label
End Class
