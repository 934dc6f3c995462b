<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RS232_2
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
        Me.RS232_2_Panel = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.endchar = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LocalLoopBack = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.collecttime = New System.Windows.Forms.TextBox()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.StreamTo = New System.Windows.Forms.Label()
        Me.ComboStream = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboProt = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboStop = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboParity = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboDatabits = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBaud = New System.Windows.Forms.ComboBox()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.headline = New System.Windows.Forms.Label()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.RS232_2_Panel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RS232_2_Panel
        '
        Me.RS232_2_Panel.Controls.Add(Me.Panel1)
        Me.RS232_2_Panel.Controls.Add(Me.Label12)
        Me.RS232_2_Panel.Controls.Add(Me.Label13)
        Me.RS232_2_Panel.Controls.Add(Me.Label8)
        Me.RS232_2_Panel.Controls.Add(Me.collecttime)
        Me.RS232_2_Panel.Controls.Add(Me.WriteConfig)
        Me.RS232_2_Panel.Controls.Add(Me.Label5)
        Me.RS232_2_Panel.Controls.Add(Me.StreamTo)
        Me.RS232_2_Panel.Controls.Add(Me.ComboStream)
        Me.RS232_2_Panel.Controls.Add(Me.Label6)
        Me.RS232_2_Panel.Controls.Add(Me.ComboProt)
        Me.RS232_2_Panel.Controls.Add(Me.Label4)
        Me.RS232_2_Panel.Controls.Add(Me.ComboStop)
        Me.RS232_2_Panel.Controls.Add(Me.Label1)
        Me.RS232_2_Panel.Controls.Add(Me.ComboParity)
        Me.RS232_2_Panel.Controls.Add(Me.Label3)
        Me.RS232_2_Panel.Controls.Add(Me.ComboDatabits)
        Me.RS232_2_Panel.Controls.Add(Me.Label2)
        Me.RS232_2_Panel.Controls.Add(Me.ComboBaud)
        Me.RS232_2_Panel.Controls.Add(Me.ReadConfig)
        Me.RS232_2_Panel.Controls.Add(Me.headline)
        Me.RS232_2_Panel.Location = New System.Drawing.Point(26, 18)
        Me.RS232_2_Panel.Name = "RS232_2_Panel"
        Me.RS232_2_Panel.Size = New System.Drawing.Size(380, 540)
        Me.RS232_2_Panel.TabIndex = 91
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.endchar)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.LocalLoopBack)
        Me.Panel1.Location = New System.Drawing.Point(18, 315)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(361, 93)
        Me.Panel1.TabIndex = 138
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(119, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(126, 13)
        Me.Label10.TabIndex = 135
        Me.Label10.Text = "char (HEX) for end of line"
        '
        'endchar
        '
        Me.endchar.Location = New System.Drawing.Point(70, 5)
        Me.endchar.MaxLength = 10
        Me.endchar.Name = "endchar"
        Me.endchar.Size = New System.Drawing.Size(48, 20)
        Me.endchar.TabIndex = 134
        Me.endchar.Text = "off"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 125
        Me.Label7.Text = "Loopback"
        '
        'LocalLoopBack
        '
        Me.LocalLoopBack.AutoSize = True
        Me.LocalLoopBack.Location = New System.Drawing.Point(76, 48)
        Me.LocalLoopBack.Name = "LocalLoopBack"
        Me.LocalLoopBack.Size = New System.Drawing.Size(147, 17)
        Me.LocalLoopBack.TabIndex = 124
        Me.LocalLoopBack.Text = "( for testing purpose only )"
        Me.LocalLoopBack.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label12.Location = New System.Drawing.Point(281, 297)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(71, 13)
        Me.Label12.TabIndex = 137
        Me.Label12.Text = "('0' to disable)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(137, 298)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(132, 13)
        Me.Label13.TabIndex = 133
        Me.Label13.Text = "ms before forwarding, or ..."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(29, 297)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 130
        Me.Label8.Text = "Collect"
        '
        'collecttime
        '
        Me.collecttime.Location = New System.Drawing.Point(87, 294)
        Me.collecttime.MaxLength = 10
        Me.collecttime.Name = "collecttime"
        Me.collecttime.Size = New System.Drawing.Size(48, 20)
        Me.collecttime.TabIndex = 129
        Me.collecttime.Text = "500"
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(206, 233)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 122
        Me.Label5.Text = "processing unit"
        '
        'StreamTo
        '
        Me.StreamTo.AutoSize = True
        Me.StreamTo.Location = New System.Drawing.Point(25, 233)
        Me.StreamTo.Name = "StreamTo"
        Me.StreamTo.Size = New System.Drawing.Size(52, 13)
        Me.StreamTo.TabIndex = 121
        Me.StreamTo.Text = "Stream to"
        '
        'ComboStream
        '
        Me.ComboStream.FormattingEnabled = True
        Me.ComboStream.Items.AddRange(New Object() {"Generic RS232", "Generic GPS"})
        Me.ComboStream.Location = New System.Drawing.Point(88, 230)
        Me.ComboStream.Name = "ComboStream"
        Me.ComboStream.Size = New System.Drawing.Size(117, 21)
        Me.ComboStream.TabIndex = 120
        Me.ComboStream.Text = "Generic RS232"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 188)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 119
        Me.Label6.Text = "Protocoll"
        '
        'ComboProt
        '
        Me.ComboProt.FormattingEnabled = True
        Me.ComboProt.Items.AddRange(New Object() {"None", "Regular RS232", "Regular RS485", "Char Terminated", "Custom", "GPS (uBlox)", "Marum 3", "Modbus(Master)"})
        Me.ComboProt.Location = New System.Drawing.Point(88, 185)
        Me.ComboProt.Name = "ComboProt"
        Me.ComboProt.Size = New System.Drawing.Size(117, 21)
        Me.ComboProt.TabIndex = 118
        Me.ComboProt.Text = "Regular RS232"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 115
        Me.Label4.Text = "Stopbits"
        '
        'ComboStop
        '
        Me.ComboStop.FormattingEnabled = True
        Me.ComboStop.Items.AddRange(New Object() {"1", "2"})
        Me.ComboStop.Location = New System.Drawing.Point(88, 128)
        Me.ComboStop.Name = "ComboStop"
        Me.ComboStop.Size = New System.Drawing.Size(75, 21)
        Me.ComboStop.TabIndex = 114
        Me.ComboStop.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "Parity"
        '
        'ComboParity
        '
        Me.ComboParity.FormattingEnabled = True
        Me.ComboParity.Items.AddRange(New Object() {"none", "odd", "even"})
        Me.ComboParity.Location = New System.Drawing.Point(88, 101)
        Me.ComboParity.Name = "ComboParity"
        Me.ComboParity.Size = New System.Drawing.Size(75, 21)
        Me.ComboParity.TabIndex = 112
        Me.ComboParity.Text = "none"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "Databits"
        '
        'ComboDatabits
        '
        Me.ComboDatabits.FormattingEnabled = True
        Me.ComboDatabits.Items.AddRange(New Object() {"8", "7"})
        Me.ComboDatabits.Location = New System.Drawing.Point(88, 74)
        Me.ComboDatabits.Name = "ComboDatabits"
        Me.ComboDatabits.Size = New System.Drawing.Size(75, 21)
        Me.ComboDatabits.TabIndex = 110
        Me.ComboDatabits.Text = "8"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 109
        Me.Label2.Text = "Baudrate"
        '
        'ComboBaud
        '
        Me.ComboBaud.FormattingEnabled = True
        Me.ComboBaud.Items.AddRange(New Object() {"1.000.000", "921.600", "460.800", "230.400", "115.200", "57.600", "38.400", "19.200", "9.600", "4.800", "2.400", "1.200", "600", "300"})
        Me.ComboBaud.Location = New System.Drawing.Point(88, 47)
        Me.ComboBaud.Name = "ComboBaud"
        Me.ComboBaud.Size = New System.Drawing.Size(75, 21)
        Me.ComboBaud.TabIndex = 107
        Me.ComboBaud.Text = "9.600"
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
        Me.headline.Size = New System.Drawing.Size(131, 16)
        Me.headline.TabIndex = 88
        Me.headline.Text = "2nd RS232 - Settings"
        '
        'TimerGUI
        '
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label9.Location = New System.Drawing.Point(263, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 13)
        Me.Label9.TabIndex = 151
        Me.Label9.Text = "(i.e. '0A' for LF)"
        '
        'RS232_2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RS232_2_Panel)
        Me.Name = "RS232_2"
        Me.Size = New System.Drawing.Size(522, 591)
        Me.RS232_2_Panel.ResumeLayout(False)
        Me.RS232_2_Panel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RS232_2_Panel As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents LocalLoopBack As CheckBox
    Friend WithEvents WriteConfig As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents StreamTo As Label
    Friend WithEvents ComboStream As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboProt As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboStop As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboParity As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboDatabits As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBaud As ComboBox
    Friend WithEvents ReadConfig As Button
    Friend WithEvents headline As Label
    Friend WithEvents TimerGUI As Timer
    Friend WithEvents Label8 As Label
    Friend WithEvents collecttime As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents endchar As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label9 As Label
End Class
