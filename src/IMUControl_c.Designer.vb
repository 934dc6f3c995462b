<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IMUControl_c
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
        Me.IMUSettingsPanel = New System.Windows.Forms.Panel()
        Me.headline = New System.Windows.Forms.Label()
        Me.StreamTo = New System.Windows.Forms.Label()
        Me.ComboStream = New System.Windows.Forms.ComboBox()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.LiveGroup = New System.Windows.Forms.GroupBox()
        Me.IMU1 = New System.Windows.Forms.TextBox()
        Me.LabelIMU1 = New System.Windows.Forms.Label()
        Me.IMU2 = New System.Windows.Forms.TextBox()
        Me.LabelIMU2 = New System.Windows.Forms.Label()
        Me.IMU3 = New System.Windows.Forms.TextBox()
        Me.LabelIMU3 = New System.Windows.Forms.Label()
        Me.IMU4 = New System.Windows.Forms.TextBox()
        Me.LabelIMU4 = New System.Windows.Forms.Label()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerReadIMU = New System.Windows.Forms.Timer(Me.components)
        Me.IMUSettingsPanel.SuspendLayout()
        Me.LiveGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'IMUSettingsPanel
        '
        Me.IMUSettingsPanel.Controls.Add(Me.headline)
        Me.IMUSettingsPanel.Controls.Add(Me.StreamTo)
        Me.IMUSettingsPanel.Controls.Add(Me.ComboStream)
        Me.IMUSettingsPanel.Controls.Add(Me.LiveGroup)
        Me.IMUSettingsPanel.Controls.Add(Me.ReadConfig)
        Me.IMUSettingsPanel.Controls.Add(Me.WriteConfig)
        Me.IMUSettingsPanel.Location = New System.Drawing.Point(27, 27)
        Me.IMUSettingsPanel.Name = "IMUSettingsPanel"
        Me.IMUSettingsPanel.Size = New System.Drawing.Size(395, 540)
        '
        'headline
        '
        Me.headline.AutoSize = True
        Me.headline.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headline.Location = New System.Drawing.Point(3, 3)
        Me.headline.Name = "headline"
        Me.headline.Text = "IMU Settings"
        '
        'StreamTo
        '
        Me.StreamTo.AutoSize = True
        Me.StreamTo.Location = New System.Drawing.Point(25, 50)
        Me.StreamTo.Name = "StreamTo"
        Me.StreamTo.Text = "Stream to"
        '
        'ComboStream
        '
        Me.ComboStream.FormattingEnabled = True
        Me.ComboStream.Location = New System.Drawing.Point(88, 47)
        Me.ComboStream.Name = "ComboStream"
        Me.ComboStream.Size = New System.Drawing.Size(160, 21)
        '
        'LiveGroup
        '
        Me.LiveGroup.Controls.Add(Me.LabelIMU1)
        Me.LiveGroup.Controls.Add(Me.IMU1)
        Me.LiveGroup.Controls.Add(Me.LabelIMU2)
        Me.LiveGroup.Controls.Add(Me.IMU2)
        Me.LiveGroup.Controls.Add(Me.LabelIMU3)
        Me.LiveGroup.Controls.Add(Me.IMU3)
        Me.LiveGroup.Controls.Add(Me.LabelIMU4)
        Me.LiveGroup.Controls.Add(Me.IMU4)
        Me.LiveGroup.Location = New System.Drawing.Point(25, 90)
        Me.LiveGroup.Name = "LiveGroup"
        Me.LiveGroup.Size = New System.Drawing.Size(223, 130)
        Me.LiveGroup.TabStop = False
        Me.LiveGroup.Text = "Live values"
        '
        'LabelIMU1
        '
        Me.LabelIMU1.AutoSize = True
        Me.LabelIMU1.Location = New System.Drawing.Point(6, 23)
        Me.LabelIMU1.Name = "LabelIMU1"
        Me.LabelIMU1.Text = "Channel 1"
        '
        'IMU1
        '
        Me.IMU1.Location = New System.Drawing.Point(70, 20)
        Me.IMU1.Name = "IMU1"
        Me.IMU1.ReadOnly = True
        Me.IMU1.Size = New System.Drawing.Size(140, 20)
        '
        'LabelIMU2
        '
        Me.LabelIMU2.AutoSize = True
        Me.LabelIMU2.Location = New System.Drawing.Point(6, 49)
        Me.LabelIMU2.Name = "LabelIMU2"
        Me.LabelIMU2.Text = "Channel 2"
        '
        'IMU2
        '
        Me.IMU2.Location = New System.Drawing.Point(70, 46)
        Me.IMU2.Name = "IMU2"
        Me.IMU2.ReadOnly = True
        Me.IMU2.Size = New System.Drawing.Size(140, 20)
        '
        'LabelIMU3
        '
        Me.LabelIMU3.AutoSize = True
        Me.LabelIMU3.Location = New System.Drawing.Point(6, 75)
        Me.LabelIMU3.Name = "LabelIMU3"
        Me.LabelIMU3.Text = "Channel 3"
        '
        'IMU3
        '
        Me.IMU3.Location = New System.Drawing.Point(70, 72)
        Me.IMU3.Name = "IMU3"
        Me.IMU3.ReadOnly = True
        Me.IMU3.Size = New System.Drawing.Size(140, 20)
        '
        'LabelIMU4
        '
        Me.LabelIMU4.AutoSize = True
        Me.LabelIMU4.Location = New System.Drawing.Point(6, 101)
        Me.LabelIMU4.Name = "LabelIMU4"
        Me.LabelIMU4.Text = "Channel 4"
        '
        'IMU4
        '
        Me.IMU4.Location = New System.Drawing.Point(70, 98)
        Me.IMU4.Name = "IMU4"
        Me.IMU4.ReadOnly = True
        Me.IMU4.Size = New System.Drawing.Size(140, 20)
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(160, 446)
        Me.ReadConfig.Name = "ReadConfig"
        Me.ReadConfig.Size = New System.Drawing.Size(75, 23)
        Me.ReadConfig.Text = "Read Config"
        Me.ReadConfig.UseVisualStyleBackColor = True
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(247, 446)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'TimerGUI
        '
        Me.TimerGUI.Interval = 500
        '
        'TimerReadIMU
        '
        Me.TimerReadIMU.Interval = 50
        '
        'IMUControl_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.IMUSettingsPanel)
        Me.Name = "IMUControl_c"
        Me.Size = New System.Drawing.Size(455, 651)
        Me.IMUSettingsPanel.ResumeLayout(False)
        Me.IMUSettingsPanel.PerformLayout()
        Me.LiveGroup.ResumeLayout(False)
        Me.LiveGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents IMUSettingsPanel As System.Windows.Forms.Panel
    Friend WithEvents headline As System.Windows.Forms.Label
    Friend WithEvents StreamTo As System.Windows.Forms.Label
    Friend WithEvents ComboStream As System.Windows.Forms.ComboBox
    Friend WithEvents ReadConfig As System.Windows.Forms.Button
    Friend WithEvents WriteConfig As System.Windows.Forms.Button
    Friend WithEvents LiveGroup As System.Windows.Forms.GroupBox
    Friend WithEvents IMU1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelIMU1 As System.Windows.Forms.Label
    Friend WithEvents IMU2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelIMU2 As System.Windows.Forms.Label
    Friend WithEvents IMU3 As System.Windows.Forms.TextBox
    Friend WithEvents LabelIMU3 As System.Windows.Forms.Label
    Friend WithEvents IMU4 As System.Windows.Forms.TextBox
    Friend WithEvents LabelIMU4 As System.Windows.Forms.Label
    Friend WithEvents TimerGUI As System.Windows.Forms.Timer
    Friend WithEvents TimerReadIMU As System.Windows.Forms.Timer
End Class
