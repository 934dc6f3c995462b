<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class COMPortConfig_c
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
        Me.SerialPort = New System.Windows.Forms.MaskedTextBox()
        Me.OpenBT1 = New System.Windows.Forms.Button()
        Me.CloseBT12 = New System.Windows.Forms.Button()
        Me.SerialCOMPort = New System.IO.Ports.SerialPort(Me.components)
        Me.COMPortConfigPanel = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ConfigPasscode = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Check = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBaud = New System.Windows.Forms.ComboBox()
        Me.COMAutoCon = New System.Windows.Forms.CheckBox()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.COMTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ProcessPakets = New System.Windows.Forms.Timer(Me.components)
        Me.COMPortConfigPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerialPort
        '
        Me.SerialPort.Location = New System.Drawing.Point(140, 99)
        Me.SerialPort.Name = "SerialPort"
        Me.SerialPort.Size = New System.Drawing.Size(54, 20)
        Me.SerialPort.TabIndex = 84
        '
        'OpenBT1
        '
        Me.OpenBT1.Location = New System.Drawing.Point(10, 97)
        Me.OpenBT1.Name = "OpenBT1"
        Me.OpenBT1.Size = New System.Drawing.Size(112, 23)
        Me.OpenBT1.TabIndex = 83
        Me.OpenBT1.Text = "Open COM Port:"
        Me.OpenBT1.UseVisualStyleBackColor = True
        '
        'CloseBT12
        '
        Me.CloseBT12.Location = New System.Drawing.Point(10, 155)
        Me.CloseBT12.Name = "CloseBT12"
        Me.CloseBT12.Size = New System.Drawing.Size(111, 23)
        Me.CloseBT12.TabIndex = 85
        Me.CloseBT12.Text = "Close COM Port"
        Me.CloseBT12.UseVisualStyleBackColor = True
        '
        'SerialCOMPort
        '
        Me.SerialCOMPort.BaudRate = 115200
        '
        'COMPortConfigPanel
        '
        Me.COMPortConfigPanel.Controls.Add(Me.Label1)
        Me.COMPortConfigPanel.Controls.Add(Me.CheckBox1)
        Me.COMPortConfigPanel.Controls.Add(Me.ConfigPasscode)
        Me.COMPortConfigPanel.Controls.Add(Me.Label10)
        Me.COMPortConfigPanel.Controls.Add(Me.Label2)
        Me.COMPortConfigPanel.Controls.Add(Me.Check)
        Me.COMPortConfigPanel.Controls.Add(Me.Label4)
        Me.COMPortConfigPanel.Controls.Add(Me.Label3)
        Me.COMPortConfigPanel.Controls.Add(Me.ComboBaud)
        Me.COMPortConfigPanel.Controls.Add(Me.COMAutoCon)
        Me.COMPortConfigPanel.Controls.Add(Me.CloseBT12)
        Me.COMPortConfigPanel.Controls.Add(Me.SerialPort)
        Me.COMPortConfigPanel.Controls.Add(Me.OpenBT1)
        Me.COMPortConfigPanel.Location = New System.Drawing.Point(3, 3)
        Me.COMPortConfigPanel.Name = "COMPortConfigPanel"
        Me.COMPortConfigPanel.Size = New System.Drawing.Size(458, 475)
        Me.COMPortConfigPanel.TabIndex = 86
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label1.Location = New System.Drawing.Point(10, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(305, 13)
        Me.Label1.TabIndex = 135
        Me.Label1.Text = "Configuration passcode protection is new, leave blank if not set"
        Me.Label1.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(140, 61)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(99, 17)
        Me.CheckBox1.TabIndex = 133
        Me.CheckBox1.Text = "Show clear text"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'ConfigPasscode
        '
        Me.ConfigPasscode.Location = New System.Drawing.Point(140, 33)
        Me.ConfigPasscode.Name = "ConfigPasscode"
        Me.ConfigPasscode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ConfigPasscode.Size = New System.Drawing.Size(203, 20)
        Me.ConfigPasscode.TabIndex = 132
        Me.ConfigPasscode.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(10, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(122, 13)
        Me.Label10.TabIndex = 131
        Me.Label10.Text = "Config protect passcode"
        Me.Label10.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(207, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 13)
        Me.Label2.TabIndex = 114
        Me.Label2.Text = "."
        '
        'Check
        '
        Me.Check.Location = New System.Drawing.Point(10, 126)
        Me.Check.Name = "Check"
        Me.Check.Size = New System.Drawing.Size(111, 23)
        Me.Check.TabIndex = 113
        Me.Check.Text = "Check"
        Me.Check.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 320)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(256, 13)
        Me.Label4.TabIndex = 112
        Me.Label4.Text = "If connected through 'real' RS232/RS485 interfaces:"
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(92, 347)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "Baudrate"
        Me.Label3.Visible = False
        '
        'ComboBaud
        '
        Me.ComboBaud.FormattingEnabled = True
        Me.ComboBaud.Items.AddRange(New Object() {"460.800", "230.400", "115.200", "57.600", "38.400", "19.200", "9.600", "4.800", "2.400", "1.200", "600", "300"})
        Me.ComboBaud.Location = New System.Drawing.Point(148, 344)
        Me.ComboBaud.Name = "ComboBaud"
        Me.ComboBaud.Size = New System.Drawing.Size(69, 21)
        Me.ComboBaud.TabIndex = 110
        Me.ComboBaud.Text = "115.200"
        Me.ComboBaud.Visible = False
        '
        'COMAutoCon
        '
        Me.COMAutoCon.AutoSize = True
        Me.COMAutoCon.Location = New System.Drawing.Point(140, 130)
        Me.COMAutoCon.Name = "COMAutoCon"
        Me.COMAutoCon.Size = New System.Drawing.Size(119, 17)
        Me.COMAutoCon.TabIndex = 87
        Me.COMAutoCon.Text = "Try auto re-connect"
        Me.COMAutoCon.UseVisualStyleBackColor = True
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(25, 496)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(123, 20)
        Me.MaskedTextBox1.TabIndex = 86
        '
        'COMTimer
        '
        Me.COMTimer.Enabled = True
        Me.COMTimer.Interval = 5000
        '
        'ProcessPakets
        '
        Me.ProcessPakets.Enabled = True
        Me.ProcessPakets.Interval = 20
        '
        'COMPortConfig_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.COMPortConfigPanel)
        Me.Controls.Add(Me.MaskedTextBox1)
        Me.Name = "COMPortConfig_c"
        Me.Size = New System.Drawing.Size(545, 559)
        Me.COMPortConfigPanel.ResumeLayout(False)
        Me.COMPortConfigPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SerialPort As System.Windows.Forms.MaskedTextBox
    Friend WithEvents OpenBT1 As System.Windows.Forms.Button
    Friend WithEvents CloseBT12 As System.Windows.Forms.Button
    Friend WithEvents SerialCOMPort As System.IO.Ports.SerialPort
    Friend WithEvents COMPortConfigPanel As System.Windows.Forms.Panel
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents COMAutoCon As System.Windows.Forms.CheckBox
    Friend WithEvents COMTimer As System.Windows.Forms.Timer
    Friend WithEvents ProcessPakets As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBaud As System.Windows.Forms.ComboBox
    Friend WithEvents Check As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ConfigPasscode As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
