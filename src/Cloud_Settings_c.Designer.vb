<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cloud_Settings_c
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
        Me.CloudSettingsPanel = New System.Windows.Forms.Panel()
        Me.TestText = New System.Windows.Forms.Label()
        Me.FTPtest = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FWrUpdate = New System.Windows.Forms.CheckBox()
        Me.LastUpload = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FTPUserlabel = New System.Windows.Forms.Label()
        Me.FTPUser = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ShowText = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CloudMode = New System.Windows.Forms.ComboBox()
        Me.FTPServerlabel = New System.Windows.Forms.Label()
        Me.FTPServer = New System.Windows.Forms.MaskedTextBox()
        Me.FTPPass = New System.Windows.Forms.MaskedTextBox()
        Me.FTPPasslabel = New System.Windows.Forms.Label()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerFTPTest = New System.Windows.Forms.Timer(Me.components)
        Me.TimerGUIFTP = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CloudSettingsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CloudSettingsPanel
        '
        Me.CloudSettingsPanel.Controls.Add(Me.Label7)
        Me.CloudSettingsPanel.Controls.Add(Me.Button1)
        Me.CloudSettingsPanel.Controls.Add(Me.TestText)
        Me.CloudSettingsPanel.Controls.Add(Me.FTPtest)
        Me.CloudSettingsPanel.Controls.Add(Me.Label6)
        Me.CloudSettingsPanel.Controls.Add(Me.Label4)
        Me.CloudSettingsPanel.Controls.Add(Me.Label8)
        Me.CloudSettingsPanel.Controls.Add(Me.FWrUpdate)
        Me.CloudSettingsPanel.Controls.Add(Me.LastUpload)
        Me.CloudSettingsPanel.Controls.Add(Me.Label3)
        Me.CloudSettingsPanel.Controls.Add(Me.Label2)
        Me.CloudSettingsPanel.Controls.Add(Me.FTPUserlabel)
        Me.CloudSettingsPanel.Controls.Add(Me.FTPUser)
        Me.CloudSettingsPanel.Controls.Add(Me.Label1)
        Me.CloudSettingsPanel.Controls.Add(Me.ShowText)
        Me.CloudSettingsPanel.Controls.Add(Me.Label15)
        Me.CloudSettingsPanel.Controls.Add(Me.ReadConfig)
        Me.CloudSettingsPanel.Controls.Add(Me.Label5)
        Me.CloudSettingsPanel.Controls.Add(Me.CloudMode)
        Me.CloudSettingsPanel.Controls.Add(Me.FTPServerlabel)
        Me.CloudSettingsPanel.Controls.Add(Me.FTPServer)
        Me.CloudSettingsPanel.Controls.Add(Me.FTPPass)
        Me.CloudSettingsPanel.Controls.Add(Me.FTPPasslabel)
        Me.CloudSettingsPanel.Controls.Add(Me.WriteConfig)
        Me.CloudSettingsPanel.Location = New System.Drawing.Point(43, 16)
        Me.CloudSettingsPanel.Name = "CloudSettingsPanel"
        Me.CloudSettingsPanel.Size = New System.Drawing.Size(402, 551)
        Me.CloudSettingsPanel.TabIndex = 2
        '
        'TestText
        '
        Me.TestText.AutoSize = True
        Me.TestText.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.TestText.Location = New System.Drawing.Point(20, 489)
        Me.TestText.Name = "TestText"
        Me.TestText.Size = New System.Drawing.Size(10, 13)
        Me.TestText.TabIndex = 142
        Me.TestText.Text = "."
        '
        'FTPtest
        '
        Me.FTPtest.Location = New System.Drawing.Point(16, 463)
        Me.FTPtest.Name = "FTPtest"
        Me.FTPtest.Size = New System.Drawing.Size(92, 23)
        Me.FTPtest.TabIndex = 141
        Me.FTPtest.Text = "Upload testfile"
        Me.FTPtest.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label6.Location = New System.Drawing.Point(84, 212)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 140
        Me.Label6.Text = "date / time"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label4.Location = New System.Drawing.Point(81, 232)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 139
        Me.Label4.Text = "(sec since 1970)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 317)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 138
        Me.Label8.Text = "Enable:"
        '
        'FWrUpdate
        '
        Me.FWrUpdate.AutoSize = True
        Me.FWrUpdate.Location = New System.Drawing.Point(84, 317)
        Me.FWrUpdate.Name = "FWrUpdate"
        Me.FWrUpdate.Size = New System.Drawing.Size(15, 14)
        Me.FWrUpdate.TabIndex = 137
        Me.FWrUpdate.UseVisualStyleBackColor = True
        '
        'LastUpload
        '
        Me.LastUpload.Location = New System.Drawing.Point(84, 188)
        Me.LastUpload.Name = "LastUpload"
        Me.LastUpload.Size = New System.Drawing.Size(126, 20)
        Me.LastUpload.TabIndex = 136
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 191)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "Last upload:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 290)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 13)
        Me.Label2.TabIndex = 134
        Me.Label2.Text = "Remote firmware update"
        '
        'FTPUserlabel
        '
        Me.FTPUserlabel.AutoSize = True
        Me.FTPUserlabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FTPUserlabel.Location = New System.Drawing.Point(16, 130)
        Me.FTPUserlabel.Name = "FTPUserlabel"
        Me.FTPUserlabel.Size = New System.Drawing.Size(32, 13)
        Me.FTPUserlabel.TabIndex = 132
        Me.FTPUserlabel.Text = "User:"
        '
        'FTPUser
        '
        Me.FTPUser.Location = New System.Drawing.Point(84, 127)
        Me.FTPUser.Name = "FTPUser"
        Me.FTPUser.Size = New System.Drawing.Size(203, 20)
        Me.FTPUser.TabIndex = 133
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 131
        Me.Label1.Text = "Data upload"
        '
        'ShowText
        '
        Me.ShowText.AutoSize = True
        Me.ShowText.Location = New System.Drawing.Point(295, 155)
        Me.ShowText.Name = "ShowText"
        Me.ShowText.Size = New System.Drawing.Size(77, 17)
        Me.ShowText.TabIndex = 130
        Me.ShowText.Text = "Show Text"
        Me.ShowText.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label15.Location = New System.Drawing.Point(16, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(91, 16)
        Me.Label15.TabIndex = 97
        Me.Label15.Text = "Cloud settings"
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(190, 463)
        Me.ReadConfig.Name = "ReadConfig"
        Me.ReadConfig.Size = New System.Drawing.Size(75, 23)
        Me.ReadConfig.TabIndex = 123
        Me.ReadConfig.Text = "Read Config"
        Me.ReadConfig.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 92
        Me.Label5.Text = "Mode:"
        '
        'CloudMode
        '
        Me.CloudMode.FormattingEnabled = True
        Me.CloudMode.Items.AddRange(New Object() {"OFF", "FTP Upload", "MQTT Client", "Store & Collect"})
        Me.CloudMode.Location = New System.Drawing.Point(84, 74)
        Me.CloudMode.Name = "CloudMode"
        Me.CloudMode.Size = New System.Drawing.Size(101, 21)
        Me.CloudMode.TabIndex = 97
        Me.CloudMode.Text = "OFF"
        '
        'FTPServerlabel
        '
        Me.FTPServerlabel.AutoSize = True
        Me.FTPServerlabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FTPServerlabel.Location = New System.Drawing.Point(16, 104)
        Me.FTPServerlabel.Name = "FTPServerlabel"
        Me.FTPServerlabel.Size = New System.Drawing.Size(41, 13)
        Me.FTPServerlabel.TabIndex = 100
        Me.FTPServerlabel.Text = "Server:"
        '
        'FTPServer
        '
        Me.FTPServer.Location = New System.Drawing.Point(84, 101)
        Me.FTPServer.Name = "FTPServer"
        Me.FTPServer.Size = New System.Drawing.Size(203, 20)
        Me.FTPServer.TabIndex = 101
        '
        'FTPPass
        '
        Me.FTPPass.Location = New System.Drawing.Point(84, 153)
        Me.FTPPass.Name = "FTPPass"
        Me.FTPPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.FTPPass.Size = New System.Drawing.Size(203, 20)
        Me.FTPPass.TabIndex = 115
        '
        'FTPPasslabel
        '
        Me.FTPPasslabel.AutoSize = True
        Me.FTPPasslabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FTPPasslabel.Location = New System.Drawing.Point(16, 156)
        Me.FTPPasslabel.Name = "FTPPasslabel"
        Me.FTPPasslabel.Size = New System.Drawing.Size(57, 13)
        Me.FTPPasslabel.TabIndex = 114
        Me.FTPPasslabel.Text = "Passcode:"
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(289, 463)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 109
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'TimerFTPTest
        '
        Me.TimerFTPTest.Interval = 1000
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(222, 186)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(91, 23)
        Me.Button1.TabIndex = 143
        Me.Button1.Text = "Set to -2 days"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(224, 212)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 13)
        Me.Label7.TabIndex = 144
        Me.Label7.Text = "(press ""Write Config"")"
        Me.Label7.Visible = False
        '
        'Cloud_Settings_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CloudSettingsPanel)
        Me.Name = "Cloud_Settings_c"
        Me.Size = New System.Drawing.Size(488, 583)
        Me.CloudSettingsPanel.ResumeLayout(False)
        Me.CloudSettingsPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CloudSettingsPanel As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ShowText As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ReadConfig As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CloudMode As System.Windows.Forms.ComboBox
    Friend WithEvents FTPServerlabel As System.Windows.Forms.Label
    Friend WithEvents FTPServer As System.Windows.Forms.MaskedTextBox
    Friend WithEvents FTPPass As System.Windows.Forms.MaskedTextBox
    Friend WithEvents FTPPasslabel As System.Windows.Forms.Label
    Friend WithEvents WriteConfig As System.Windows.Forms.Button
    Friend WithEvents FTPUserlabel As System.Windows.Forms.Label
    Friend WithEvents FTPUser As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents FWrUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents LastUpload As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TimerGUI As Timer
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents FTPtest As Button
    Friend WithEvents TimerFTPTest As Timer
    Friend WithEvents TimerGUIFTP As Timer
    Friend WithEvents TestText As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Label7 As Label
End Class
