<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class USBstick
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
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.FSsynctime = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.FastMount = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.FileTwoType = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FileOneType = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.formatstick = New System.Windows.Forms.TextBox()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.headline = New System.Windows.Forms.Label()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel
        '
        Me.Panel.Controls.Add(Me.Label10)
        Me.Panel.Controls.Add(Me.Label14)
        Me.Panel.Controls.Add(Me.FSsynctime)
        Me.Panel.Controls.Add(Me.Label12)
        Me.Panel.Controls.Add(Me.Label11)
        Me.Panel.Controls.Add(Me.FastMount)
        Me.Panel.Controls.Add(Me.Label13)
        Me.Panel.Controls.Add(Me.Label9)
        Me.Panel.Controls.Add(Me.FileTwoType)
        Me.Panel.Controls.Add(Me.Label7)
        Me.Panel.Controls.Add(Me.Label1)
        Me.Panel.Controls.Add(Me.FileOneType)
        Me.Panel.Controls.Add(Me.Label6)
        Me.Panel.Controls.Add(Me.Label4)
        Me.Panel.Controls.Add(Me.Label5)
        Me.Panel.Controls.Add(Me.Label3)
        Me.Panel.Controls.Add(Me.Label2)
        Me.Panel.Controls.Add(Me.Label8)
        Me.Panel.Controls.Add(Me.formatstick)
        Me.Panel.Controls.Add(Me.WriteConfig)
        Me.Panel.Controls.Add(Me.ReadConfig)
        Me.Panel.Controls.Add(Me.headline)
        Me.Panel.Location = New System.Drawing.Point(59, 35)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(395, 540)
        Me.Panel.TabIndex = 92
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(230, 203)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 13)
        Me.Label10.TabIndex = 165
        Me.Label10.Text = "(valid: 100ms - 1 min)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(33, 203)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(127, 13)
        Me.Label14.TabIndex = 164
        Me.Label14.Text = "File system sync time (ms)"
        '
        'FSsynctime
        '
        Me.FSsynctime.Location = New System.Drawing.Point(166, 200)
        Me.FSsynctime.MaxLength = 10
        Me.FSsynctime.Name = "FSsynctime"
        Me.FSsynctime.Size = New System.Drawing.Size(58, 20)
        Me.FSsynctime.TabIndex = 163
        Me.FSsynctime.Text = "5000"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 175)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 13)
        Me.Label12.TabIndex = 162
        Me.Label12.Text = "Expert settings:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(33, 231)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 13)
        Me.Label11.TabIndex = 161
        Me.Label11.Text = "USB stick mounting"
        '
        'FastMount
        '
        Me.FastMount.AutoSize = True
        Me.FastMount.Location = New System.Drawing.Point(166, 230)
        Me.FastMount.Name = "FastMount"
        Me.FastMount.Size = New System.Drawing.Size(174, 17)
        Me.FastMount.TabIndex = 159
        Me.FastMount.Text = "Fast (no free space verification)"
        Me.FastMount.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(67, 116)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 158
        Me.Label13.Text = "FW version"
        Me.Label13.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 157
        Me.Label9.Text = "2nd file:"
        '
        'FileTwoType
        '
        Me.FileTwoType.FormattingEnabled = True
        Me.FileTwoType.Items.AddRange(New Object() {"OFF", "one file", "every new start", "every hour", "every day"})
        Me.FileTwoType.Location = New System.Drawing.Point(70, 82)
        Me.FileTwoType.Name = "FileTwoType"
        Me.FileTwoType.Size = New System.Drawing.Size(164, 21)
        Me.FileTwoType.TabIndex = 156
        Me.FileTwoType.Text = "OFF"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 13)
        Me.Label7.TabIndex = 155
        Me.Label7.Text = """Create new file"" policy:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 154
        Me.Label1.Text = "1st file:"
        '
        'FileOneType
        '
        Me.FileOneType.FormattingEnabled = True
        Me.FileOneType.Items.AddRange(New Object() {"Off", "one file", "every new start", "every hour", "every hour with ringbuffer", "every day", "at new event (time)", "at new event (keyword)(PDF)"})
        Me.FileOneType.Location = New System.Drawing.Point(70, 55)
        Me.FileOneType.Name = "FileOneType"
        Me.FileOneType.Size = New System.Drawing.Size(164, 21)
        Me.FileOneType.TabIndex = 153
        Me.FileOneType.Text = "OFF"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 506)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 13)
        Me.Label6.TabIndex = 152
        Me.Label6.Text = "Enter command:"
        Me.Label6.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(58, 481)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(165, 13)
        Me.Label4.TabIndex = 151
        Me.Label4.Text = "Type ""USBSTRESS"" to activate."
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 459)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(374, 13)
        Me.Label5.TabIndex = 150
        Me.Label5.Text = "USB Stick endless stress test. Format stick afterwards. Check ""System News"""
        Me.Label5.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(58, 436)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 13)
        Me.Label3.TabIndex = 148
        Me.Label3.Text = "Type ""KILLALL"" to activate."
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label2.Location = New System.Drawing.Point(19, 383)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(279, 16)
        Me.Label2.TabIndex = 147
        Me.Label2.Text = "USB memory expert services (click to enable)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 414)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(261, 13)
        Me.Label8.TabIndex = 145
        Me.Label8.Text = "Format: DELETES ALL DATA WITH NO RECOVERY"
        Me.Label8.Visible = False
        '
        'formatstick
        '
        Me.formatstick.Location = New System.Drawing.Point(106, 503)
        Me.formatstick.MaxLength = 10
        Me.formatstick.Name = "formatstick"
        Me.formatstick.Size = New System.Drawing.Size(93, 20)
        Me.formatstick.TabIndex = 144
        Me.formatstick.Visible = False
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(295, 304)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 143
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(208, 304)
        Me.ReadConfig.Name = "ReadConfig"
        Me.ReadConfig.Size = New System.Drawing.Size(75, 23)
        Me.ReadConfig.TabIndex = 142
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
        Me.headline.Size = New System.Drawing.Size(168, 16)
        Me.headline.TabIndex = 88
        Me.headline.Text = "USB Storage Configuration"
        '
        'TimerGUI
        '
        '
        'USBstick
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel)
        Me.Name = "USBstick"
        Me.Size = New System.Drawing.Size(512, 611)
        Me.Panel.ResumeLayout(False)
        Me.Panel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents headline As Label
    Friend WithEvents TimerGUI As Timer
    Friend WithEvents WriteConfig As Button
    Friend WithEvents ReadConfig As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents formatstick As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents FileOneType As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents FileTwoType As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents FastMount As CheckBox
    Friend WithEvents Label14 As Label
    Friend WithEvents FSsynctime As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label10 As Label
End Class
