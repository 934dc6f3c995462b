<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeviceControl_c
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
        Me.DeviceControlPanel = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ResetStats = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.autoreconn = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RebootDevice = New System.Windows.Forms.Button()
        Me.DefaultConfiguration = New System.Windows.Forms.Button()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.UpdateStats = New System.Windows.Forms.Timer(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.DeviceControlPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'DeviceControlPanel
        '
        Me.DeviceControlPanel.Controls.Add(Me.Button3)
        Me.DeviceControlPanel.Controls.Add(Me.Label5)
        Me.DeviceControlPanel.Controls.Add(Me.Label6)
        Me.DeviceControlPanel.Controls.Add(Me.ResetStats)
        Me.DeviceControlPanel.Controls.Add(Me.Label4)
        Me.DeviceControlPanel.Controls.Add(Me.autoreconn)
        Me.DeviceControlPanel.Controls.Add(Me.Label3)
        Me.DeviceControlPanel.Controls.Add(Me.Button2)
        Me.DeviceControlPanel.Controls.Add(Me.Label1)
        Me.DeviceControlPanel.Controls.Add(Me.Button1)
        Me.DeviceControlPanel.Controls.Add(Me.Label15)
        Me.DeviceControlPanel.Controls.Add(Me.Label2)
        Me.DeviceControlPanel.Controls.Add(Me.RebootDevice)
        Me.DeviceControlPanel.Controls.Add(Me.DefaultConfiguration)
        Me.DeviceControlPanel.Location = New System.Drawing.Point(20, 19)
        Me.DeviceControlPanel.Name = "DeviceControlPanel"
        Me.DeviceControlPanel.Size = New System.Drawing.Size(388, 382)
        Me.DeviceControlPanel.TabIndex = 88
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label5.Location = New System.Drawing.Point(13, 185)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(134, 16)
        Me.Label5.TabIndex = 144
        Me.Label5.Text = "Clear statistic counter"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label6.Location = New System.Drawing.Point(147, 210)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(158, 13)
        Me.Label6.TabIndex = 143
        Me.Label6.Text = "Sets all statistics counter to zero"
        '
        'ResetStats
        '
        Me.ResetStats.Location = New System.Drawing.Point(41, 210)
        Me.ResetStats.Name = "ResetStats"
        Me.ResetStats.Size = New System.Drawing.Size(93, 30)
        Me.ResetStats.TabIndex = 142
        Me.ResetStats.Text = "Reset statistics"
        Me.ResetStats.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label4.Location = New System.Drawing.Point(13, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 16)
        Me.Label4.TabIndex = 141
        Me.Label4.Text = "Reset to default values"
        '
        'autoreconn
        '
        Me.autoreconn.AutoSize = True
        Me.autoreconn.Checked = True
        Me.autoreconn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.autoreconn.Location = New System.Drawing.Point(150, 47)
        Me.autoreconn.Name = "autoreconn"
        Me.autoreconn.Size = New System.Drawing.Size(170, 17)
        Me.autoreconn.TabIndex = 140
        Me.autoreconn.Text = "PC tries reconnect after reboot"
        Me.autoreconn.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label3.Location = New System.Drawing.Point(257, 306)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 39)
        Me.Label3.TabIndex = 131
        Me.Label3.Text = "Backup or restore " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "all settings of the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lorsatec device."
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(150, 294)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(93, 30)
        Me.Button2.TabIndex = 130
        Me.Button2.Text = "Restore (XML)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label1.Location = New System.Drawing.Point(13, 265)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 16)
        Me.Label1.TabIndex = 129
        Me.Label1.Text = "Configuration"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(41, 294)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 30)
        Me.Button1.TabIndex = 128
        Me.Button1.Text = "Backup (XML)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label15.Location = New System.Drawing.Point(13, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(94, 16)
        Me.Label15.TabIndex = 127
        Me.Label15.Text = "Device control"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label2.Location = New System.Drawing.Point(147, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(141, 39)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Clears all custom settings," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click on headline to activate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "button."
        '
        'RebootDevice
        '
        Me.RebootDevice.Location = New System.Drawing.Point(41, 39)
        Me.RebootDevice.Name = "RebootDevice"
        Me.RebootDevice.Size = New System.Drawing.Size(93, 30)
        Me.RebootDevice.TabIndex = 125
        Me.RebootDevice.Text = "Reboot Device"
        Me.RebootDevice.UseVisualStyleBackColor = True
        '
        'DefaultConfiguration
        '
        Me.DefaultConfiguration.Location = New System.Drawing.Point(41, 125)
        Me.DefaultConfiguration.Name = "DefaultConfiguration"
        Me.DefaultConfiguration.Size = New System.Drawing.Size(93, 30)
        Me.DefaultConfiguration.TabIndex = 124
        Me.DefaultConfiguration.Text = "Factory Settings"
        Me.DefaultConfiguration.UseVisualStyleBackColor = True
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.InitialDirectory = "c:\"
        Me.SaveFileDialog.RestoreDirectory = True
        Me.SaveFileDialog.Title = "Save Configuration to ..."
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.DefaultExt = "*.xml"
        Me.OpenFileDialog.InitialDirectory = "c:\"
        Me.OpenFileDialog.RestoreDirectory = True
        '
        'TimerGUI
        '
        '
        'UpdateStats
        '
        Me.UpdateStats.Enabled = True
        Me.UpdateStats.Interval = 1000
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(41, 336)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(93, 30)
        Me.Button3.TabIndex = 145
        Me.Button3.Text = "Backup (BIN)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'DeviceControl_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DeviceControlPanel)
        Me.Name = "DeviceControl_c"
        Me.Size = New System.Drawing.Size(510, 424)
        Me.DeviceControlPanel.ResumeLayout(False)
        Me.DeviceControlPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DeviceControlPanel As Panel
    Friend WithEvents RebootDevice As Button
    Friend WithEvents DefaultConfiguration As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents SaveFileDialog As SaveFileDialog
    Friend WithEvents OpenFileDialog As OpenFileDialog
    Friend WithEvents autoreconn As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents ResetStats As Button
    Friend WithEvents TimerGUI As Timer
    Friend WithEvents UpdateStats As Timer
    Friend WithEvents Button3 As Button
End Class
