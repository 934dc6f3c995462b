<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeAndDate_c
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
        Me.TimeAndDatePanel = New System.Windows.Forms.Panel()
        Me.GPS_TimeOnFail = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TimeZoneM = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TimeZoneH = New System.Windows.Forms.MaskedTextBox()
        Me.UseTimeZone = New System.Windows.Forms.CheckBox()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.PCtime = New System.Windows.Forms.MaskedTextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SNTPServer = New System.Windows.Forms.MaskedTextBox()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ReadTimeDate = New System.Windows.Forms.MaskedTextBox()
        Me.GPS_Time_OnOff = New System.Windows.Forms.CheckBox()
        Me.SNTP_OnOff = New System.Windows.Forms.CheckBox()
        Me.SetTime = New System.Windows.Forms.Button()
        Me.DateTime = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TimerReadTime = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimeAndDatePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimeAndDatePanel
        '
        Me.TimeAndDatePanel.Controls.Add(Me.GPS_TimeOnFail)
        Me.TimeAndDatePanel.Controls.Add(Me.Label5)
        Me.TimeAndDatePanel.Controls.Add(Me.ReadConfig)
        Me.TimeAndDatePanel.Controls.Add(Me.Label4)
        Me.TimeAndDatePanel.Controls.Add(Me.TimeZoneM)
        Me.TimeAndDatePanel.Controls.Add(Me.Label3)
        Me.TimeAndDatePanel.Controls.Add(Me.TimeZoneH)
        Me.TimeAndDatePanel.Controls.Add(Me.UseTimeZone)
        Me.TimeAndDatePanel.Controls.Add(Me.MaskedTextBox1)
        Me.TimeAndDatePanel.Controls.Add(Me.PCtime)
        Me.TimeAndDatePanel.Controls.Add(Me.Button1)
        Me.TimeAndDatePanel.Controls.Add(Me.SNTPServer)
        Me.TimeAndDatePanel.Controls.Add(Me.WriteConfig)
        Me.TimeAndDatePanel.Controls.Add(Me.Label2)
        Me.TimeAndDatePanel.Controls.Add(Me.ReadTimeDate)
        Me.TimeAndDatePanel.Controls.Add(Me.GPS_Time_OnOff)
        Me.TimeAndDatePanel.Controls.Add(Me.SNTP_OnOff)
        Me.TimeAndDatePanel.Controls.Add(Me.SetTime)
        Me.TimeAndDatePanel.Controls.Add(Me.DateTime)
        Me.TimeAndDatePanel.Controls.Add(Me.Label1)
        Me.TimeAndDatePanel.Location = New System.Drawing.Point(38, 26)
        Me.TimeAndDatePanel.Name = "TimeAndDatePanel"
        Me.TimeAndDatePanel.Size = New System.Drawing.Size(356, 490)
        Me.TimeAndDatePanel.TabIndex = 2
        '
        'GPS_TimeOnFail
        '
        Me.GPS_TimeOnFail.AutoSize = True
        Me.GPS_TimeOnFail.Location = New System.Drawing.Point(23, 283)
        Me.GPS_TimeOnFail.Name = "GPS_TimeOnFail"
        Me.GPS_TimeOnFail.Size = New System.Drawing.Size(168, 17)
        Me.GPS_TimeOnFail.TabIndex = 126
        Me.GPS_TimeOnFail.Text = "Use GPS signal on failure only"
        Me.GPS_TimeOnFail.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label5.Location = New System.Drawing.Point(19, 167)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(145, 16)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "Time and Date settings"
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(163, 371)
        Me.ReadConfig.Name = "ReadConfig"
        Me.ReadConfig.Size = New System.Drawing.Size(75, 23)
        Me.ReadConfig.TabIndex = 124
        Me.ReadConfig.Text = "Read Config"
        Me.ReadConfig.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(158, 225)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 112
        Me.Label4.Text = "+ Minute"
        '
        'TimeZoneM
        '
        Me.TimeZoneM.Location = New System.Drawing.Point(127, 222)
        Me.TimeZoneM.Name = "TimeZoneM"
        Me.TimeZoneM.Size = New System.Drawing.Size(29, 20)
        Me.TimeZoneM.TabIndex = 111
        Me.TimeZoneM.Text = "0"
        Me.TimeZoneM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(75, 225)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 110
        Me.Label3.Text = "+/- Hour"
        '
        'TimeZoneH
        '
        Me.TimeZoneH.Location = New System.Drawing.Point(44, 222)
        Me.TimeZoneH.Name = "TimeZoneH"
        Me.TimeZoneH.Size = New System.Drawing.Size(29, 20)
        Me.TimeZoneH.TabIndex = 109
        Me.TimeZoneH.Text = "0"
        Me.TimeZoneH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UseTimeZone
        '
        Me.UseTimeZone.AutoSize = True
        Me.UseTimeZone.Location = New System.Drawing.Point(23, 199)
        Me.UseTimeZone.Name = "UseTimeZone"
        Me.UseTimeZone.Size = New System.Drawing.Size(273, 17)
        Me.UseTimeZone.TabIndex = 108
        Me.UseTimeZone.Text = "Use time zone setting when sync with GPS/SNTP/.."
        Me.UseTimeZone.UseVisualStyleBackColor = True
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(44, 450)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(175, 20)
        Me.MaskedTextBox1.TabIndex = 107
        Me.MaskedTextBox1.Text = "SNTP Server"
        Me.MaskedTextBox1.Visible = False
        '
        'PCtime
        '
        Me.PCtime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PCtime.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.PCtime.Location = New System.Drawing.Point(118, 72)
        Me.PCtime.Name = "PCtime"
        Me.PCtime.ReadOnly = True
        Me.PCtime.Size = New System.Drawing.Size(121, 13)
        Me.PCtime.TabIndex = 106
        Me.PCtime.Text = "date time"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(17, 67)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(94, 23)
        Me.Button1.TabIndex = 103
        Me.Button1.Text = "Set to UTC time"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SNTPServer
        '
        Me.SNTPServer.Location = New System.Drawing.Point(45, 339)
        Me.SNTPServer.Name = "SNTPServer"
        Me.SNTPServer.Size = New System.Drawing.Size(175, 20)
        Me.SNTPServer.TabIndex = 102
        Me.SNTPServer.Text = "SNTP Server"
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(250, 371)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 101
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Time of device"
        '
        'ReadTimeDate
        '
        Me.ReadTimeDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReadTimeDate.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.ReadTimeDate.Location = New System.Drawing.Point(118, 42)
        Me.ReadTimeDate.Name = "ReadTimeDate"
        Me.ReadTimeDate.ReadOnly = True
        Me.ReadTimeDate.Size = New System.Drawing.Size(121, 13)
        Me.ReadTimeDate.TabIndex = 99
        Me.ReadTimeDate.Text = "date time"
        '
        'GPS_Time_OnOff
        '
        Me.GPS_Time_OnOff.AutoSize = True
        Me.GPS_Time_OnOff.Location = New System.Drawing.Point(23, 260)
        Me.GPS_Time_OnOff.Name = "GPS_Time_OnOff"
        Me.GPS_Time_OnOff.Size = New System.Drawing.Size(159, 17)
        Me.GPS_Time_OnOff.TabIndex = 98
        Me.GPS_Time_OnOff.Text = "Use GPS signal to sync time"
        Me.GPS_Time_OnOff.UseVisualStyleBackColor = True
        '
        'SNTP_OnOff
        '
        Me.SNTP_OnOff.AutoSize = True
        Me.SNTP_OnOff.Location = New System.Drawing.Point(22, 316)
        Me.SNTP_OnOff.Name = "SNTP_OnOff"
        Me.SNTP_OnOff.Size = New System.Drawing.Size(197, 17)
        Me.SNTP_OnOff.TabIndex = 97
        Me.SNTP_OnOff.Text = "Use network time (SNTP) to set time"
        Me.SNTP_OnOff.UseVisualStyleBackColor = True
        '
        'SetTime
        '
        Me.SetTime.Location = New System.Drawing.Point(17, 99)
        Me.SetTime.Name = "SetTime"
        Me.SetTime.Size = New System.Drawing.Size(94, 23)
        Me.SetTime.TabIndex = 96
        Me.SetTime.Text = "Set to user time"
        Me.SetTime.UseVisualStyleBackColor = True
        '
        'DateTime
        '
        Me.DateTime.Location = New System.Drawing.Point(114, 101)
        Me.DateTime.Name = "DateTime"
        Me.DateTime.Size = New System.Drawing.Size(121, 20)
        Me.DateTime.TabIndex = 95
        Me.DateTime.Text = "yyyy/MM/dd hh:mm:ss"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label1.Location = New System.Drawing.Point(19, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Time and Date"
        '
        'TimerReadTime
        '
        Me.TimerReadTime.Enabled = True
        Me.TimerReadTime.Interval = 1000
        '
        'TimeAndDate_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TimeAndDatePanel)
        Me.Name = "TimeAndDate_c"
        Me.Size = New System.Drawing.Size(582, 615)
        Me.TimeAndDatePanel.ResumeLayout(False)
        Me.TimeAndDatePanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimeAndDatePanel As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ReadTimeDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GPS_Time_OnOff As System.Windows.Forms.CheckBox
    Friend WithEvents SNTP_OnOff As System.Windows.Forms.CheckBox
    Friend WithEvents SetTime As System.Windows.Forms.Button
    Friend WithEvents DateTime As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Friend WithEvents TimerReadTime As Timer
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents WriteConfig As Button
    Friend WithEvents SNTPServer As MaskedTextBox
    Friend WithEvents PCtime As MaskedTextBox
    Friend WithEvents Button1 As Button

    Friend WithEvents Label4 As Label
    Friend WithEvents TimeZoneM As MaskedTextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TimeZoneH As MaskedTextBox
    Friend WithEvents UseTimeZone As CheckBox
    Friend WithEvents MaskedTextBox1 As MaskedTextBox
    Friend WithEvents ReadConfig As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents GPS_TimeOnFail As CheckBox
End Class
