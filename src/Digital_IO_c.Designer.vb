<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Digital_IO_c
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Digital_IOPanel = New System.Windows.Forms.Panel()
        Me.Sum4 = New System.Windows.Forms.MaskedTextBox()
        Me.Sum3 = New System.Windows.Forms.MaskedTextBox()
        Me.Sum2 = New System.Windows.Forms.MaskedTextBox()
        Me.Sum1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Unit = New System.Windows.Forms.ComboBox()
        Me.EveryT = New System.Windows.Forms.Label()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.StreamTo = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Value4 = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Mode4 = New System.Windows.Forms.ComboBox()
        Me.Value3 = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Mode3 = New System.Windows.Forms.ComboBox()
        Me.Value2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Mode2 = New System.Windows.Forms.ComboBox()
        Me.Value1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Mode1 = New System.Windows.Forms.ComboBox()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.Digital_IOPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Digital_IOPanel
        '
        Me.Digital_IOPanel.Controls.Add(Me.Sum4)
        Me.Digital_IOPanel.Controls.Add(Me.Sum3)
        Me.Digital_IOPanel.Controls.Add(Me.Sum2)
        Me.Digital_IOPanel.Controls.Add(Me.Sum1)
        Me.Digital_IOPanel.Controls.Add(Me.Label7)
        Me.Digital_IOPanel.Controls.Add(Me.Unit)
        Me.Digital_IOPanel.Controls.Add(Me.EveryT)
        Me.Digital_IOPanel.Controls.Add(Me.MaskedTextBox1)
        Me.Digital_IOPanel.Controls.Add(Me.StreamTo)
        Me.Digital_IOPanel.Controls.Add(Me.ComboBox1)
        Me.Digital_IOPanel.Controls.Add(Me.Value4)
        Me.Digital_IOPanel.Controls.Add(Me.Label6)
        Me.Digital_IOPanel.Controls.Add(Me.Mode4)
        Me.Digital_IOPanel.Controls.Add(Me.Value3)
        Me.Digital_IOPanel.Controls.Add(Me.Label4)
        Me.Digital_IOPanel.Controls.Add(Me.Mode3)
        Me.Digital_IOPanel.Controls.Add(Me.Value2)
        Me.Digital_IOPanel.Controls.Add(Me.Label3)
        Me.Digital_IOPanel.Controls.Add(Me.Mode2)
        Me.Digital_IOPanel.Controls.Add(Me.Value1)
        Me.Digital_IOPanel.Controls.Add(Me.Label2)
        Me.Digital_IOPanel.Controls.Add(Me.Label1)
        Me.Digital_IOPanel.Controls.Add(Me.Label15)
        Me.Digital_IOPanel.Controls.Add(Me.ReadConfig)
        Me.Digital_IOPanel.Controls.Add(Me.Label5)
        Me.Digital_IOPanel.Controls.Add(Me.Mode1)
        Me.Digital_IOPanel.Controls.Add(Me.WriteConfig)
        Me.Digital_IOPanel.Location = New System.Drawing.Point(38, 10)
        Me.Digital_IOPanel.Name = "Digital_IOPanel"
        Me.Digital_IOPanel.Size = New System.Drawing.Size(402, 551)
        Me.Digital_IOPanel.TabIndex = 2
        '
        'Sum4
        '
        Me.Sum4.Location = New System.Drawing.Point(327, 156)
        Me.Sum4.Name = "Sum4"
        Me.Sum4.Size = New System.Drawing.Size(69, 20)
        Me.Sum4.TabIndex = 152
        Me.Sum4.Text = "0"
        '
        'Sum3
        '
        Me.Sum3.Location = New System.Drawing.Point(327, 129)
        Me.Sum3.Name = "Sum3"
        Me.Sum3.Size = New System.Drawing.Size(69, 20)
        Me.Sum3.TabIndex = 151
        Me.Sum3.Text = "0"
        '
        'Sum2
        '
        Me.Sum2.Location = New System.Drawing.Point(327, 101)
        Me.Sum2.Name = "Sum2"
        Me.Sum2.Size = New System.Drawing.Size(69, 20)
        Me.Sum2.TabIndex = 150
        Me.Sum2.Text = "0"
        '
        'Sum1
        '
        Me.Sum1.Location = New System.Drawing.Point(327, 74)
        Me.Sum1.Name = "Sum1"
        Me.Sum1.Size = New System.Drawing.Size(69, 20)
        Me.Sum1.TabIndex = 149
        Me.Sum1.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(327, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 39)
        Me.Label7.TabIndex = 148
        Me.Label7.Text = "Raw meter " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "count" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(if applicable)"
        '
        'Unit
        '
        Me.Unit.FormattingEnabled = True
        Me.Unit.Items.AddRange(New Object() {"msec", "sec", "minute", "hour"})
        Me.Unit.Location = New System.Drawing.Point(163, 261)
        Me.Unit.Name = "Unit"
        Me.Unit.Size = New System.Drawing.Size(75, 21)
        Me.Unit.TabIndex = 147
        Me.Unit.Text = "sec"
        Me.Unit.Visible = False
        '
        'EveryT
        '
        Me.EveryT.AutoSize = True
        Me.EveryT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EveryT.Location = New System.Drawing.Point(15, 264)
        Me.EveryT.Name = "EveryT"
        Me.EveryT.Size = New System.Drawing.Size(34, 13)
        Me.EveryT.TabIndex = 146
        Me.EveryT.Text = "Every"
        Me.EveryT.Visible = False
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(82, 261)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(75, 20)
        Me.MaskedTextBox1.TabIndex = 145
        Me.MaskedTextBox1.Text = "0"
        Me.MaskedTextBox1.Visible = False
        '
        'StreamTo
        '
        Me.StreamTo.AutoSize = True
        Me.StreamTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StreamTo.Location = New System.Drawing.Point(14, 237)
        Me.StreamTo.Name = "StreamTo"
        Me.StreamTo.Size = New System.Drawing.Size(52, 13)
        Me.StreamTo.TabIndex = 144
        Me.StreamTo.Text = "Stream to"
        Me.StreamTo.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Off", "Text file with timestamp"})
        Me.ComboBox1.Location = New System.Drawing.Point(82, 234)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(156, 21)
        Me.ComboBox1.TabIndex = 143
        Me.ComboBox1.Text = "Off"
        Me.ComboBox1.Visible = False
        '
        'Value4
        '
        Me.Value4.Location = New System.Drawing.Point(234, 156)
        Me.Value4.Name = "Value4"
        Me.Value4.Size = New System.Drawing.Size(69, 20)
        Me.Value4.TabIndex = 142
        Me.Value4.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(15, 158)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 141
        Me.Label6.Text = "Channel 4"
        '
        'Mode4
        '
        Me.Mode4.FormattingEnabled = True
        Me.Mode4.Items.AddRange(New Object() {"Off", "Status: ADC", "Status: IO", "Impulse: Rising edge", "Impulse: Falling edge", "Impulse: Both edges", "Level: High", "Level: Low", "Flash: On", "Flash: Off"})
        Me.Mode4.Location = New System.Drawing.Point(80, 155)
        Me.Mode4.Name = "Mode4"
        Me.Mode4.Size = New System.Drawing.Size(130, 21)
        Me.Mode4.TabIndex = 140
        Me.Mode4.Text = "Off"
        '
        'Value3
        '
        Me.Value3.Location = New System.Drawing.Point(234, 129)
        Me.Value3.Name = "Value3"
        Me.Value3.Size = New System.Drawing.Size(69, 20)
        Me.Value3.TabIndex = 139
        Me.Value3.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(15, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 138
        Me.Label4.Text = "Channel 3"
        '
        'Mode3
        '
        Me.Mode3.FormattingEnabled = True
        Me.Mode3.Items.AddRange(New Object() {"Off", "Status: ADC", "Status: IO", "Impulse: Rising edge", "Impulse: Falling edge", "Impulse: Both edges", "Level: High", "Level: Low", "Flash: On", "Flash: Off"})
        Me.Mode3.Location = New System.Drawing.Point(80, 128)
        Me.Mode3.Name = "Mode3"
        Me.Mode3.Size = New System.Drawing.Size(130, 21)
        Me.Mode3.TabIndex = 137
        Me.Mode3.Text = "Off"
        '
        'Value2
        '
        Me.Value2.Location = New System.Drawing.Point(234, 102)
        Me.Value2.Name = "Value2"
        Me.Value2.Size = New System.Drawing.Size(69, 20)
        Me.Value2.TabIndex = 136
        Me.Value2.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(15, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "Channel 2"
        '
        'Mode2
        '
        Me.Mode2.FormattingEnabled = True
        Me.Mode2.Items.AddRange(New Object() {"Off", "Status: ADC", "Status: IO", "Impulse: Rising edge", "Impulse: Falling edge", "Impulse: Both edges", "Level: High", "Level: Low", "Flash: On", "Flash: Off"})
        Me.Mode2.Location = New System.Drawing.Point(80, 101)
        Me.Mode2.Name = "Mode2"
        Me.Mode2.Size = New System.Drawing.Size(130, 21)
        Me.Mode2.TabIndex = 134
        Me.Mode2.Text = "Off"
        '
        'Value1
        '
        Me.Value1.Location = New System.Drawing.Point(234, 75)
        Me.Value1.Name = "Value1"
        Me.Value1.Size = New System.Drawing.Size(69, 20)
        Me.Value1.TabIndex = 133
        Me.Value1.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(231, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 39)
        Me.Label2.TabIndex = 132
        Me.Label2.Text = "Valency " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(per impuls or " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "time tick)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(15, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 131
        Me.Label1.Text = "Channel 1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label15.Location = New System.Drawing.Point(13, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(66, 16)
        Me.Label15.TabIndex = 97
        Me.Label15.Text = "Digital I/O"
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
        Me.Label5.Location = New System.Drawing.Point(79, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 92
        Me.Label5.Text = "Mode"
        '
        'Mode1
        '
        Me.Mode1.FormattingEnabled = True
        Me.Mode1.Items.AddRange(New Object() {"Off", "Status: ADC", "Status: IO", "Impulse: Rising edge", "Impulse: Falling edge", "Impulse: Both edges", "Level: High", "Level: Low", "Flash: On", "Flash: Off"})
        Me.Mode1.Location = New System.Drawing.Point(80, 74)
        Me.Mode1.Name = "Mode1"
        Me.Mode1.Size = New System.Drawing.Size(130, 21)
        Me.Mode1.TabIndex = 97
        Me.Mode1.Text = "Off"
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
        'Digital_IO_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Digital_IOPanel)
        Me.Name = "Digital_IO_c"
        Me.Size = New System.Drawing.Size(479, 571)
        Me.Digital_IOPanel.ResumeLayout(False)
        Me.Digital_IOPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Digital_IOPanel As Panel
    Friend WithEvents Label15 As Label
    Friend WithEvents ReadConfig As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Mode1 As ComboBox
    Friend WithEvents WriteConfig As Button
    Friend WithEvents Value1 As MaskedTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Value4 As MaskedTextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Mode4 As ComboBox
    Friend WithEvents Value3 As MaskedTextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Mode3 As ComboBox
    Friend WithEvents Value2 As MaskedTextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Mode2 As ComboBox
    Friend WithEvents EveryT As Label
    Friend WithEvents MaskedTextBox1 As MaskedTextBox
    Friend WithEvents StreamTo As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Unit As ComboBox
    Friend WithEvents TimerGUI As Timer
    Friend WithEvents Sum4 As MaskedTextBox
    Friend WithEvents Sum3 As MaskedTextBox
    Friend WithEvents Sum2 As MaskedTextBox
    Friend WithEvents Sum1 As MaskedTextBox
    Friend WithEvents Label7 As Label
End Class
