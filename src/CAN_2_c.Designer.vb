<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CAN_2_c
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

    'Required by the UserControl component
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the component designer
    'It can be modified using the component designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CAN_2_Panel = New System.Windows.Forms.Panel()
        Me.filtertxt = New System.Windows.Forms.Label()
        Me.LineTermination = New System.Windows.Forms.CheckBox()
        Me.Value12 = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.collecttime = New System.Windows.Forms.TextBox()
        Me.confversion = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CAN2senderr = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CAN2sendcnt = New System.Windows.Forms.Label()
        Me.CAN2recerror = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ClearStats = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CAN2received = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FilterMode2 = New System.Windows.Forms.ComboBox()
        Me.Value11 = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FilterMode1 = New System.Windows.Forms.ComboBox()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.StreamTo = New System.Windows.Forms.Label()
        Me.ComboStream = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBaud = New System.Windows.Forms.ComboBox()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.headline = New System.Windows.Forms.Label()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.CAN_2_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CAN_2_Panel
        '
        Me.CAN_2_Panel.Controls.Add(Me.filtertxt)
        Me.CAN_2_Panel.Controls.Add(Me.LineTermination)
        Me.CAN_2_Panel.Controls.Add(Me.Value12)
        Me.CAN_2_Panel.Controls.Add(Me.Label9)
        Me.CAN_2_Panel.Controls.Add(Me.Label8)
        Me.CAN_2_Panel.Controls.Add(Me.collecttime)
        Me.CAN_2_Panel.Controls.Add(Me.confversion)
        Me.CAN_2_Panel.Controls.Add(Me.Label13)
        Me.CAN_2_Panel.Controls.Add(Me.CAN2senderr)
        Me.CAN_2_Panel.Controls.Add(Me.Label10)
        Me.CAN_2_Panel.Controls.Add(Me.Label11)
        Me.CAN_2_Panel.Controls.Add(Me.CAN2sendcnt)
        Me.CAN_2_Panel.Controls.Add(Me.CAN2recerror)
        Me.CAN_2_Panel.Controls.Add(Me.Label7)
        Me.CAN_2_Panel.Controls.Add(Me.ClearStats)
        Me.CAN_2_Panel.Controls.Add(Me.Label6)
        Me.CAN_2_Panel.Controls.Add(Me.Label4)
        Me.CAN_2_Panel.Controls.Add(Me.CAN2received)
        Me.CAN_2_Panel.Controls.Add(Me.Label3)
        Me.CAN_2_Panel.Controls.Add(Me.FilterMode2)
        Me.CAN_2_Panel.Controls.Add(Me.Value11)
        Me.CAN_2_Panel.Controls.Add(Me.Label1)
        Me.CAN_2_Panel.Controls.Add(Me.FilterMode1)
        Me.CAN_2_Panel.Controls.Add(Me.WriteConfig)
        Me.CAN_2_Panel.Controls.Add(Me.Label5)
        Me.CAN_2_Panel.Controls.Add(Me.StreamTo)
        Me.CAN_2_Panel.Controls.Add(Me.ComboStream)
        Me.CAN_2_Panel.Controls.Add(Me.Label2)
        Me.CAN_2_Panel.Controls.Add(Me.ComboBaud)
        Me.CAN_2_Panel.Controls.Add(Me.ReadConfig)
        Me.CAN_2_Panel.Controls.Add(Me.headline)
        Me.CAN_2_Panel.Location = New System.Drawing.Point(27, 33)
        Me.CAN_2_Panel.Name = "CAN_2_Panel"
        Me.CAN_2_Panel.Size = New System.Drawing.Size(380, 540)
        Me.CAN_2_Panel.TabIndex = 92
        '
        'filtertxt
        '
        Me.filtertxt.AutoSize = True
        Me.filtertxt.Location = New System.Drawing.Point(175, 93)
        Me.filtertxt.Name = "filtertxt"
        Me.filtertxt.Size = New System.Drawing.Size(145, 26)
        Me.filtertxt.TabIndex = 155
        Me.filtertxt.Text = "place ""can2flt.txt"" file on disk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to configure IDs and interval"
        Me.filtertxt.Visible = False
        '
        'LineTermination
        '
        Me.LineTermination.AutoSize = True
        Me.LineTermination.Location = New System.Drawing.Point(175, 53)
        Me.LineTermination.Name = "LineTermination"
        Me.LineTermination.Size = New System.Drawing.Size(96, 17)
        Me.LineTermination.TabIndex = 154
        Me.LineTermination.Text = "line termination"
        Me.LineTermination.UseVisualStyleBackColor = True
        '
        'Value12
        '
        Me.Value12.Location = New System.Drawing.Point(274, 91)
        Me.Value12.Name = "Value12"
        Me.Value12.Size = New System.Drawing.Size(93, 20)
        Me.Value12.TabIndex = 152
        Me.Value12.Text = "0"
        Me.Value12.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(144, 164)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 13)
        Me.Label9.TabIndex = 151
        Me.Label9.Text = "ms before forwarding"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 164)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 150
        Me.Label8.Text = "Collect"
        '
        'collecttime
        '
        Me.collecttime.Location = New System.Drawing.Point(78, 161)
        Me.collecttime.MaxLength = 10
        Me.collecttime.Name = "collecttime"
        Me.collecttime.Size = New System.Drawing.Size(60, 20)
        Me.collecttime.TabIndex = 149
        Me.collecttime.Text = "500"
        '
        'confversion
        '
        Me.confversion.AutoSize = True
        Me.confversion.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.confversion.Location = New System.Drawing.Point(359, 6)
        Me.confversion.Name = "confversion"
        Me.confversion.Size = New System.Drawing.Size(13, 13)
        Me.confversion.TabIndex = 148
        Me.confversion.Text = "0"
        Me.confversion.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(77, 244)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 147
        Me.Label13.Text = "FW version"
        Me.Label13.Visible = False
        '
        'CAN2senderr
        '
        Me.CAN2senderr.AutoSize = True
        Me.CAN2senderr.Location = New System.Drawing.Point(111, 423)
        Me.CAN2senderr.Name = "CAN2senderr"
        Me.CAN2senderr.Size = New System.Drawing.Size(13, 13)
        Me.CAN2senderr.TabIndex = 146
        Me.CAN2senderr.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(72, 423)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 13)
        Me.Label10.TabIndex = 145
        Me.Label10.Text = "errors:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(38, 404)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 13)
        Me.Label11.TabIndex = 144
        Me.Label11.Text = "Frames send:"
        '
        'CAN2sendcnt
        '
        Me.CAN2sendcnt.AutoSize = True
        Me.CAN2sendcnt.Location = New System.Drawing.Point(111, 404)
        Me.CAN2sendcnt.Name = "CAN2sendcnt"
        Me.CAN2sendcnt.Size = New System.Drawing.Size(13, 13)
        Me.CAN2sendcnt.TabIndex = 143
        Me.CAN2sendcnt.Text = "0"
        '
        'CAN2recerror
        '
        Me.CAN2recerror.AutoSize = True
        Me.CAN2recerror.Location = New System.Drawing.Point(111, 369)
        Me.CAN2recerror.Name = "CAN2recerror"
        Me.CAN2recerror.Size = New System.Drawing.Size(13, 13)
        Me.CAN2recerror.TabIndex = 142
        Me.CAN2recerror.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(72, 369)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 141
        Me.Label7.Text = "errors:"
        '
        'ClearStats
        '
        Me.ClearStats.Location = New System.Drawing.Point(259, 423)
        Me.ClearStats.Name = "ClearStats"
        Me.ClearStats.Size = New System.Drawing.Size(75, 23)
        Me.ClearStats.TabIndex = 140
        Me.ClearStats.Text = "Clear counts"
        Me.ClearStats.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label6.Location = New System.Drawing.Point(3, 314)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 16)
        Me.Label6.TabIndex = 139
        Me.Label6.Text = "2nd CAN - Statistics"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 350)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 138
        Me.Label4.Text = "Frames received:"
        '
        'CAN2received
        '
        Me.CAN2received.AutoSize = True
        Me.CAN2received.Location = New System.Drawing.Point(111, 350)
        Me.CAN2received.Name = "CAN2received"
        Me.CAN2received.Size = New System.Drawing.Size(13, 13)
        Me.CAN2received.TabIndex = 137
        Me.CAN2received.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 136
        Me.Label3.Text = "Filter 2:"
        '
        'FilterMode2
        '
        Me.FilterMode2.FormattingEnabled = True
        Me.FilterMode2.Items.AddRange(New Object() {"Off", "Range", "Single IDs"})
        Me.FilterMode2.Location = New System.Drawing.Point(78, 118)
        Me.FilterMode2.Name = "FilterMode2"
        Me.FilterMode2.Size = New System.Drawing.Size(91, 21)
        Me.FilterMode2.TabIndex = 135
        Me.FilterMode2.Text = "Off"
        '
        'Value11
        '
        Me.Value11.Location = New System.Drawing.Point(175, 91)
        Me.Value11.Name = "Value11"
        Me.Value11.Size = New System.Drawing.Size(93, 20)
        Me.Value11.TabIndex = 134
        Me.Value11.Text = "0"
        Me.Value11.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "Filter 1:"
        '
        'FilterMode1
        '
        Me.FilterMode1.FormattingEnabled = True
        Me.FilterMode1.Items.AddRange(New Object() {"Off", "Range", "Single IDs"})
        Me.FilterMode1.Location = New System.Drawing.Point(78, 91)
        Me.FilterMode1.Name = "FilterMode1"
        Me.FilterMode1.Size = New System.Drawing.Size(91, 21)
        Me.FilterMode1.TabIndex = 124
        Me.FilterMode1.Text = "Off"
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(259, 267)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 123
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(256, 202)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 122
        Me.Label5.Text = "processing unit"
        '
        'StreamTo
        '
        Me.StreamTo.AutoSize = True
        Me.StreamTo.Location = New System.Drawing.Point(22, 202)
        Me.StreamTo.Name = "StreamTo"
        Me.StreamTo.Size = New System.Drawing.Size(52, 13)
        Me.StreamTo.TabIndex = 121
        Me.StreamTo.Text = "Stream to"
        '
        'ComboStream
        '
        Me.ComboStream.FormattingEnabled = True
        Me.ComboStream.Items.AddRange(New Object() {"Generic CAN", "Custom CAN IXDETIX Logger", "Custom CAN IXDETIX Display", "Custom CAN DRARERIA Logger", "Custom CAN WELNODEX Filter"})
        Me.ComboStream.Location = New System.Drawing.Point(78, 199)
        Me.ComboStream.Name = "ComboStream"
        Me.ComboStream.Size = New System.Drawing.Size(172, 21)
        Me.ComboStream.TabIndex = 120
        Me.ComboStream.Text = "Generic CAN"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 109
        Me.Label2.Text = "Baudrate"
        '
        'ComboBaud
        '
        Me.ComboBaud.FormattingEnabled = True
        Me.ComboBaud.Items.AddRange(New Object() {"1.000.000", "666.667", "500.000", "250.000", "125.000", "100.000", "50.000", "33.333"})
        Me.ComboBaud.Location = New System.Drawing.Point(78, 51)
        Me.ComboBaud.Name = "ComboBaud"
        Me.ComboBaud.Size = New System.Drawing.Size(91, 21)
        Me.ComboBaud.TabIndex = 107
        Me.ComboBaud.Text = "125.000"
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(172, 267)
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
        Me.headline.Size = New System.Drawing.Size(119, 16)
        Me.headline.TabIndex = 88
        Me.headline.Text = "2nd CAN - Settings"
        '
        'CAN_2_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CAN_2_Panel)
        Me.Name = "CAN_2_c"
        Me.Size = New System.Drawing.Size(432, 525)
        Me.CAN_2_Panel.ResumeLayout(False)
        Me.CAN_2_Panel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CAN_2_Panel As System.Windows.Forms.Panel
    Friend WithEvents Value12 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents collecttime As System.Windows.Forms.TextBox
    Friend WithEvents confversion As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CAN2senderr As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CAN2sendcnt As System.Windows.Forms.Label
    Friend WithEvents CAN2recerror As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ClearStats As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CAN2received As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FilterMode2 As System.Windows.Forms.ComboBox
    Friend WithEvents Value11 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FilterMode1 As System.Windows.Forms.ComboBox
    Friend WithEvents WriteConfig As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents StreamTo As System.Windows.Forms.Label
    Friend WithEvents ComboStream As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBaud As System.Windows.Forms.ComboBox
    Friend WithEvents ReadConfig As System.Windows.Forms.Button
    Friend WithEvents headline As System.Windows.Forms.Label
    Friend WithEvents TimerGUI As System.Windows.Forms.Timer
    Friend WithEvents LineTermination As System.Windows.Forms.CheckBox
    Friend WithEvents filtertxt As System.Windows.Forms.Label

End Class
