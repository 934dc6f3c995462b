<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class IP_Endpoint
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel = New System.Windows.Forms.Panel()
        Me.LocalPort1 = New System.Windows.Forms.MaskedTextBox()
        Me.TextLocalPort1 = New System.Windows.Forms.Label()
        Me.TargetPort1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TargetIP1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Protocol1 = New System.Windows.Forms.ComboBox()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.headline = New System.Windows.Forms.Label()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel
        '
        Me.Panel.Controls.Add(Me.LocalPort1)
        Me.Panel.Controls.Add(Me.TextLocalPort1)
        Me.Panel.Controls.Add(Me.TargetPort1)
        Me.Panel.Controls.Add(Me.Label2)
        Me.Panel.Controls.Add(Me.TargetIP1)
        Me.Panel.Controls.Add(Me.Label1)
        Me.Panel.Controls.Add(Me.Label6)
        Me.Panel.Controls.Add(Me.Protocol1)
        Me.Panel.Controls.Add(Me.WriteConfig)
        Me.Panel.Controls.Add(Me.ReadConfig)
        Me.Panel.Controls.Add(Me.headline)
        Me.Panel.Location = New System.Drawing.Point(26, 14)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(395, 540)
        Me.Panel.TabIndex = 92
        '
        'LocalPort1
        '
        Me.LocalPort1.Location = New System.Drawing.Point(99, 128)
        Me.LocalPort1.Name = "LocalPort1"
        Me.LocalPort1.Size = New System.Drawing.Size(59, 20)
        Me.LocalPort1.TabIndex = 148
        '
        'TextLocalPort1
        '
        Me.TextLocalPort1.AutoSize = True
        Me.TextLocalPort1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextLocalPort1.Location = New System.Drawing.Point(30, 131)
        Me.TextLocalPort1.Name = "TextLocalPort1"
        Me.TextLocalPort1.Size = New System.Drawing.Size(57, 13)
        Me.TextLocalPort1.TabIndex = 149
        Me.TextLocalPort1.Text = "Local port:"
        '
        'TargetPort1
        '
        Me.TargetPort1.Location = New System.Drawing.Point(99, 102)
        Me.TargetPort1.Name = "TargetPort1"
        Me.TargetPort1.Size = New System.Drawing.Size(59, 20)
        Me.TargetPort1.TabIndex = 146
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(30, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 147
        Me.Label2.Text = "Target port:"
        '
        'TargetIP1
        '
        Me.TargetIP1.Location = New System.Drawing.Point(99, 76)
        Me.TargetIP1.Name = "TargetIP1"
        Me.TargetIP1.Size = New System.Drawing.Size(100, 20)
        Me.TargetIP1.TabIndex = 144
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(30, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 145
        Me.Label1.Text = "Target IP:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(33, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 143
        Me.Label6.Text = "Protocol"
        '
        'Protocol1
        '
        Me.Protocol1.FormattingEnabled = True
        Me.Protocol1.Items.AddRange(New Object() {"<off>", "UDP/IP", "TCP/IP (client)", "TCP/IP (client, ID)", "TCP/IP (server)"})
        Me.Protocol1.Location = New System.Drawing.Point(99, 46)
        Me.Protocol1.Name = "Protocol1"
        Me.Protocol1.Size = New System.Drawing.Size(135, 21)
        Me.Protocol1.TabIndex = 142
        Me.Protocol1.Text = "<off>"
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(283, 253)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 141
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(196, 253)
        Me.ReadConfig.Name = "ReadConfig"
        Me.ReadConfig.Size = New System.Drawing.Size(75, 23)
        Me.ReadConfig.TabIndex = 140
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
        Me.headline.Size = New System.Drawing.Size(197, 16)
        Me.headline.TabIndex = 88
        Me.headline.Text = "Network endpoint (TCP or UDP)"
        '
        'TimerGUI
        '
        '
        'IP_Endpoint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel)
        Me.Name = "IP_Endpoint"
        Me.Size = New System.Drawing.Size(655, 718)
        Me.Panel.ResumeLayout(False)
        Me.Panel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Protocol1 As ComboBox
    Friend WithEvents WriteConfig As Button
    Friend WithEvents ReadConfig As Button
    Friend WithEvents headline As Label
    Friend WithEvents TimerGUI As Timer
    Friend WithEvents TargetIP1 As MaskedTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents LocalPort1 As MaskedTextBox
    Friend WithEvents TextLocalPort1 As Label
    Friend WithEvents TargetPort1 As MaskedTextBox
    Friend WithEvents Label2 As Label
End Class
