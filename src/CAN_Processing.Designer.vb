<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CAN_Processing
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
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NetEndpointB = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FileEndpointB = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NetworkStrB = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.StorageFormatB = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NetEndpointA = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FileEndpointA = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NetworkStrA = New System.Windows.Forms.ComboBox()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.StorageFormatA = New System.Windows.Forms.ComboBox()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.headline = New System.Windows.Forms.Label()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel
        '
        Me.Panel.Controls.Add(Me.Label11)
        Me.Panel.Controls.Add(Me.Label5)
        Me.Panel.Controls.Add(Me.Label7)
        Me.Panel.Controls.Add(Me.NetEndpointB)
        Me.Panel.Controls.Add(Me.Label8)
        Me.Panel.Controls.Add(Me.FileEndpointB)
        Me.Panel.Controls.Add(Me.Label9)
        Me.Panel.Controls.Add(Me.NetworkStrB)
        Me.Panel.Controls.Add(Me.Label10)
        Me.Panel.Controls.Add(Me.StorageFormatB)
        Me.Panel.Controls.Add(Me.Label4)
        Me.Panel.Controls.Add(Me.Label3)
        Me.Panel.Controls.Add(Me.NetEndpointA)
        Me.Panel.Controls.Add(Me.Label2)
        Me.Panel.Controls.Add(Me.FileEndpointA)
        Me.Panel.Controls.Add(Me.Label1)
        Me.Panel.Controls.Add(Me.NetworkStrA)
        Me.Panel.Controls.Add(Me.WriteConfig)
        Me.Panel.Controls.Add(Me.Label6)
        Me.Panel.Controls.Add(Me.StorageFormatA)
        Me.Panel.Controls.Add(Me.ReadConfig)
        Me.Panel.Controls.Add(Me.headline)
        Me.Panel.Location = New System.Drawing.Point(39, 20)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(380, 540)
        Me.Panel.TabIndex = 93
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label11.Location = New System.Drawing.Point(285, 86)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(7, 9)
        Me.Label11.TabIndex = 145
        Me.Label11.Text = "."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label5.Location = New System.Drawing.Point(24, 234)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 16)
        Me.Label5.TabIndex = 144
        Me.Label5.Text = "2nd Channel"
        Me.Label5.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(50, 370)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 13)
        Me.Label7.TabIndex = 143
        Me.Label7.Text = "Forward endpoint"
        Me.Label7.Visible = False
        '
        'NetEndpointB
        '
        Me.NetEndpointB.FormattingEnabled = True
        Me.NetEndpointB.Items.AddRange(New Object() {"Off", "1st RS232", "Network (IP)"})
        Me.NetEndpointB.Location = New System.Drawing.Point(142, 367)
        Me.NetEndpointB.Name = "NetEndpointB"
        Me.NetEndpointB.Size = New System.Drawing.Size(137, 21)
        Me.NetEndpointB.TabIndex = 142
        Me.NetEndpointB.Text = "Off"
        Me.NetEndpointB.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(50, 296)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 141
        Me.Label8.Text = "Storage endpoint"
        Me.Label8.Visible = False
        '
        'FileEndpointB
        '
        Me.FileEndpointB.FormattingEnabled = True
        Me.FileEndpointB.Items.AddRange(New Object() {"Generic file (A)", "Generic file (B)"})
        Me.FileEndpointB.Location = New System.Drawing.Point(142, 293)
        Me.FileEndpointB.Name = "FileEndpointB"
        Me.FileEndpointB.Size = New System.Drawing.Size(137, 21)
        Me.FileEndpointB.TabIndex = 140
        Me.FileEndpointB.Text = "Generic file (A)"
        Me.FileEndpointB.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(50, 343)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 139
        Me.Label9.Text = "Forward data as"
        Me.Label9.Visible = False
        '
        'NetworkStrB
        '
        Me.NetworkStrB.FormattingEnabled = True
        Me.NetworkStrB.Items.AddRange(New Object() {"Off", "Raw data"})
        Me.NetworkStrB.Location = New System.Drawing.Point(142, 340)
        Me.NetworkStrB.Name = "NetworkStrB"
        Me.NetworkStrB.Size = New System.Drawing.Size(137, 21)
        Me.NetworkStrB.TabIndex = 138
        Me.NetworkStrB.Text = "Off"
        Me.NetworkStrB.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(50, 269)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 13)
        Me.Label10.TabIndex = 137
        Me.Label10.Text = "Storage format"
        Me.Label10.Visible = False
        '
        'StorageFormatB
        '
        Me.StorageFormatB.FormattingEnabled = True
        Me.StorageFormatB.Items.AddRange(New Object() {"Off", "Text (CSV) data", "Vector (ASC) format"})
        Me.StorageFormatB.Location = New System.Drawing.Point(142, 266)
        Me.StorageFormatB.Name = "StorageFormatB"
        Me.StorageFormatB.Size = New System.Drawing.Size(137, 21)
        Me.StorageFormatB.TabIndex = 136
        Me.StorageFormatB.Text = "Off"
        Me.StorageFormatB.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label4.Location = New System.Drawing.Point(24, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 135
        Me.Label4.Text = "1st and 2nd Channel"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(50, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 133
        Me.Label3.Text = "Forward endpoint"
        '
        'NetEndpointA
        '
        Me.NetEndpointA.FormattingEnabled = True
        Me.NetEndpointA.Items.AddRange(New Object() {"Off", "Network (IP)"})
        Me.NetEndpointA.Location = New System.Drawing.Point(142, 181)
        Me.NetEndpointA.Name = "NetEndpointA"
        Me.NetEndpointA.Size = New System.Drawing.Size(137, 21)
        Me.NetEndpointA.TabIndex = 132
        Me.NetEndpointA.Text = "Off"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(50, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 131
        Me.Label2.Text = "Storage endpoint"
        '
        'FileEndpointA
        '
        Me.FileEndpointA.FormattingEnabled = True
        Me.FileEndpointA.Items.AddRange(New Object() {"Off", "Generic file (A)", "Generic file (B)"})
        Me.FileEndpointA.Location = New System.Drawing.Point(142, 110)
        Me.FileEndpointA.Name = "FileEndpointA"
        Me.FileEndpointA.Size = New System.Drawing.Size(137, 21)
        Me.FileEndpointA.TabIndex = 130
        Me.FileEndpointA.Text = "Generic file (A)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 157)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 129
        Me.Label1.Text = "Forward data as"
        '
        'NetworkStrA
        '
        Me.NetworkStrA.FormattingEnabled = True
        Me.NetworkStrA.Items.AddRange(New Object() {"Off", "Binary data (2.0)"})
        Me.NetworkStrA.Location = New System.Drawing.Point(142, 154)
        Me.NetworkStrA.Name = "NetworkStrA"
        Me.NetworkStrA.Size = New System.Drawing.Size(137, 21)
        Me.NetworkStrA.TabIndex = 128
        Me.NetworkStrA.Text = "Off"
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
        Me.Label6.Location = New System.Drawing.Point(50, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 119
        Me.Label6.Text = "Storage format"
        '
        'StorageFormatA
        '
        Me.StorageFormatA.FormattingEnabled = True
        Me.StorageFormatA.Items.AddRange(New Object() {"Off", "Text (CSV) data", "Vector (ASC) format"})
        Me.StorageFormatA.Location = New System.Drawing.Point(142, 83)
        Me.StorageFormatA.Name = "StorageFormatA"
        Me.StorageFormatA.Size = New System.Drawing.Size(137, 21)
        Me.StorageFormatA.TabIndex = 118
        Me.StorageFormatA.Text = "Off"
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
        Me.headline.Size = New System.Drawing.Size(186, 16)
        Me.headline.TabIndex = 88
        Me.headline.Text = "Generic CAN data processing"
        '
        'TimerGUI
        '
        '
        'CAN_Processing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel)
        Me.Name = "CAN_Processing"
        Me.Size = New System.Drawing.Size(567, 616)
        Me.Panel.ResumeLayout(False)
        Me.Panel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel As Windows.Forms.Panel
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents NetEndpointB As Windows.Forms.ComboBox
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents FileEndpointB As Windows.Forms.ComboBox
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents NetworkStrB As Windows.Forms.ComboBox
    Friend WithEvents Label10 As Windows.Forms.Label
    Friend WithEvents StorageFormatB As Windows.Forms.ComboBox
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents NetEndpointA As Windows.Forms.ComboBox
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents FileEndpointA As Windows.Forms.ComboBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents NetworkStrA As Windows.Forms.ComboBox
    Friend WithEvents WriteConfig As Windows.Forms.Button
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents StorageFormatA As Windows.Forms.ComboBox
    Friend WithEvents ReadConfig As Windows.Forms.Button
    Friend WithEvents headline As Windows.Forms.Label
    Friend WithEvents TimerGUI As Windows.Forms.Timer
    Friend WithEvents Label11 As Windows.Forms.Label
End Class
