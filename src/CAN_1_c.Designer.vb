<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CAN_1_c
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
        Me.CAN_1_Panel = New System.Windows.Forms.Panel()
        Me.filtertxt = New System.Windows.Forms.Label()
        Me.LineTermination = New System.Windows.Forms.CheckBox()
        Me.Value12 = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.collecttime = New System.Windows.Forms.TextBox()
        Me.confversion = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CAN1senderr = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CAN1sendcnt = New System.Windows.Forms.Label()
        Me.CAN1recerror = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ClearStats = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CAN1received = New System.Windows.Forms.Label()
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
        Me.CAN_1_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CAN_1_Panel
        '
        Me.CAN_1_Panel.Controls.Add(Me.filtertxt)
        Me.CAN_1_Panel.Controls.Add(Me.LineTermination)
        Me.CAN_1_Panel.Controls.Add(Me.Value12)
        Me.CAN_1_Panel.Controls.Add(Me.Label9)
        Me.CAN_1_Panel.Controls.Add(Me.Label8)
        Me.CAN_1_Panel.Controls.Add(Me.collecttime)
        Me.CAN_1_Panel.Controls.Add(Me.confversion)
        Me.CAN_1_Panel.Controls.Add(Me.Label13)
        Me.CAN_1_Panel.Controls.Add(Me.CAN1senderr)
        Me.CAN_1_Panel.Controls.Add(Me.Label10)
        Me.CAN_1_Panel.Controls.Add(Me.Label11)
        Me.CAN_1_Panel.Controls.Add(Me.CAN1sendcnt)
        Me.CAN_1_Panel.Controls.Add(Me.CAN1recerror)
        Me.CAN_1_Panel.Controls.Add(Me.Label7)
        Me.CAN_1_Panel.Controls.Add(Me.ClearStats)
        Me.CAN_1_Panel.Controls.Add(Me.Label6)
        Me.CAN_1_Panel.Controls.Add(Me.Label4)
        Me.CAN_1_Panel.Controls.Add(Me.CAN1received)
        Me.CAN_1_Panel.Controls.Add(Me.Label3)
        Me.CAN_1_Panel.Controls.Add(Me.FilterMode2)
        Me.CAN_1_Panel.Controls.Add(Me.Value11)
        Me.CAN_1_Panel.Controls.Add(Me.Label1)
        Me.CAN_1_Panel.Controls.Add(Me.FilterMode1)
        Me.CAN_1_Panel.Controls.Add(Me.WriteConfig)
        Me.CAN_1_Panel.Controls.Add(Me.Label5)
        Me.CAN_1_Panel.Controls.Add(Me.StreamTo)
        Me.CAN_1_Panel.Controls.Add(Me.ComboStream)
        Me.CAN_1_Panel.Controls.Add(Me.Label2)
        Me.CAN_1_Panel.Controls.Add(Me.ComboBaud)
        Me.CAN_1_Panel.Controls.Add(Me.ReadConfig)
        Me.CAN_1_Panel.Controls.Add(Me.headline)
        Me.CAN_1_Panel.Location = New System.Drawing.Point(43, 23)
        Me.CAN_1_Panel.Name = "CAN_1_Panel"
        Me.CAN_1_Panel.Size = New System.Drawing.Size(380, 540)
        Me.CAN_1_Panel.TabIndex = 91
        '
        'filtertxt
        '
        Me.filtertxt.AutoSize = True
        Me.filtertxt.Location = New System.Drawing.Point(175, 93)
        Me.filtertxt.Name = "filtertxt"
        Me.filtertxt.Size = New System.Drawing.Size(145, 26)
        Me.filtertxt.TabIndex = 154
        Me.filtertxt.Text = "place ""can1flt.txt"" file on disk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to configure IDs and interval"
        Me.filtertxt.Visible = False
        '
        'LineTermination
        '
        Me.LineTermination.AutoSize = True
        Me.LineTermination.Location = New System.Drawing.Point(176, 54)
        Me.LineTermination.Name = "LineTermination"
        Me.LineTermination.Size = New System.Drawing.Size(96, 17)
        Me.LineTermination.TabIndex = 153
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
        Me.Label13.Location = New System.Drawing.Point(169, 350)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 147
        Me.Label13.Text = "FW version"
        Me.Label13.Visible = False
        '
        'CAN1senderr
        '
        Me.CAN1senderr.AutoSize = True
        Me.CAN1senderr.Location = New System.Drawing.Point(111, 423)
        Me.CAN1senderr.Name = "CAN1senderr"
        Me.CAN1senderr.Size = New System.Drawing.Size(13, 13)
        Me.CAN1senderr.TabIndex = 146
        Me.CAN1senderr.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(68, 423)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 13)
        Me.Label10.TabIndex = 145
        Me.Label10.Text = "errors:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(34, 404)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 13)
        Me.Label11.TabIndex = 144
        Me.Label11.Text = "Frames send:"
        '
        'CAN1sendcnt
        '
        Me.CAN1sendcnt.AutoSize = True
        Me.CAN1sendcnt.Location = New System.Drawing.Point(111, 404)
        Me.CAN1sendcnt.Name = "CAN1sendcnt"
        Me.CAN1sendcnt.Size = New System.Drawing.Size(13, 13)
        Me.CAN1sendcnt.TabIndex = 143
        Me.CAN1sendcnt.Text = "0"
        '
        'CAN1recerror
        '
        Me.CAN1recerror.AutoSize = True
        Me.CAN1recerror.Location = New System.Drawing.Point(111, 369)
        Me.CAN1recerror.Name = "CAN1recerror"
        Me.CAN1recerror.Size = New System.Drawing.Size(13, 13)
        Me.CAN1recerror.TabIndex = 142
        Me.CAN1recerror.Text = "0"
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
        Me.Label6.Size = New System.Drawing.Size(118, 16)
        Me.Label6.TabIndex = 139
        Me.Label6.Text = "1st CAN - Statistics"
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
        'CAN1received
        '
        Me.CAN1received.AutoSize = True
        Me.CAN1received.Location = New System.Drawing.Point(111, 350)
        Me.CAN1received.Name = "CAN1received"
        Me.CAN1received.Size = New System.Drawing.Size(13, 13)
        Me.CAN1received.TabIndex = 137
        Me.CAN1received.Text = "0"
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
        Me.WriteConfig.Location = New System.Drawing.Point(259, 257)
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
        Me.ComboStream.Items.AddRange(New Object() {"Generic CAN", "Generic IO", "Custom CAN IXDETIX Logger", "Custom CAN IXDETIX Display", "Custom CAN DRARERIA Logger", "Custom CAN VALVIVIA Logger", "Custom CAN WELNODEX Filter"})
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
        Me.ReadConfig.Location = New System.Drawing.Point(172, 257)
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
        Me.headline.Size = New System.Drawing.Size(113, 16)
        Me.headline.TabIndex = 88
        Me.headline.Text = "1st CAN - Settings"
        '
        'TimerGUI
        '
        '
        'CAN_1_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CAN_1_Panel)
        Me.Name = "CAN_1_c"
        Me.Size = New System.Drawing.Size(585, 637)
        Me.CAN_1_Panel.ResumeLayout(False)
        Me.CAN_1_Panel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CAN_1_Panel As System.Windows.Forms.Panel
    Friend WithEvents WriteConfig As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents StreamTo As System.Windows.Forms.Label
    Friend WithEvents ComboStream As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBaud As System.Windows.Forms.ComboBox
    Friend WithEvents ReadConfig As System.Windows.Forms.Button
    Friend WithEvents headline As System.Windows.Forms.Label
    Friend WithEvents TimerGUI As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FilterMode1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FilterMode2 As System.Windows.Forms.ComboBox
    Friend WithEvents Value11 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CAN1received As System.Windows.Forms.Label
    Friend WithEvents CAN1senderr As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CAN1sendcnt As System.Windows.Forms.Label
    Friend WithEvents CAN1recerror As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ClearStats As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents confversion As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents collecttime As System.Windows.Forms.TextBox
    Friend WithEvents Value12 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LineTermination As System.Windows.Forms.CheckBox
    Friend WithEvents filtertxt As System.Windows.Forms.Label
End Class
