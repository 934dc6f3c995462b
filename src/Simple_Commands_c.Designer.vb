<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Simple_Commands_c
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
        Me.SimpleCMDPanel = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NOP = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.EchoRec = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.EchoSend = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CRLF = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Echo = New System.Windows.Forms.Button()
        Me.TimerNOP = New System.Windows.Forms.Timer(Me.components)
        Me.FWVersion = New System.Windows.Forms.Label()
        Me.FWVersionRead = New System.Windows.Forms.MaskedTextBox()
        Me.ReadFW = New System.Windows.Forms.Button()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.SimpleCMDPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'SimpleCMDPanel
        '
        Me.SimpleCMDPanel.Controls.Add(Me.ReadFW)
        Me.SimpleCMDPanel.Controls.Add(Me.FWVersion)
        Me.SimpleCMDPanel.Controls.Add(Me.FWVersionRead)
        Me.SimpleCMDPanel.Controls.Add(Me.Label5)
        Me.SimpleCMDPanel.Controls.Add(Me.NOP)
        Me.SimpleCMDPanel.Controls.Add(Me.Label4)
        Me.SimpleCMDPanel.Controls.Add(Me.EchoRec)
        Me.SimpleCMDPanel.Controls.Add(Me.Label3)
        Me.SimpleCMDPanel.Controls.Add(Me.EchoSend)
        Me.SimpleCMDPanel.Controls.Add(Me.Label2)
        Me.SimpleCMDPanel.Controls.Add(Me.CRLF)
        Me.SimpleCMDPanel.Controls.Add(Me.Label1)
        Me.SimpleCMDPanel.Controls.Add(Me.Echo)
        Me.SimpleCMDPanel.Location = New System.Drawing.Point(15, 12)
        Me.SimpleCMDPanel.Name = "SimpleCMDPanel"
        Me.SimpleCMDPanel.Size = New System.Drawing.Size(356, 295)
        Me.SimpleCMDPanel.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label5.Location = New System.Drawing.Point(121, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 92
        Me.Label5.Text = "(no operation cmd)"
        '
        'NOP
        '
        Me.NOP.Location = New System.Drawing.Point(23, 91)
        Me.NOP.Name = "NOP"
        Me.NOP.Size = New System.Drawing.Size(75, 23)
        Me.NOP.TabIndex = 91
        Me.NOP.Text = "NOP"
        Me.NOP.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(121, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 90
        Me.Label4.Text = "Rec:"
        '
        'EchoRec
        '
        Me.EchoRec.Location = New System.Drawing.Point(159, 155)
        Me.EchoRec.Name = "EchoRec"
        Me.EchoRec.ReadOnly = True
        Me.EchoRec.Size = New System.Drawing.Size(181, 20)
        Me.EchoRec.TabIndex = 89
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(121, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 88
        Me.Label3.Text = "Send:"
        '
        'EchoSend
        '
        Me.EchoSend.Location = New System.Drawing.Point(159, 129)
        Me.EchoSend.Name = "EchoSend"
        Me.EchoSend.Size = New System.Drawing.Size(181, 20)
        Me.EchoSend.TabIndex = 87
        Me.EchoSend.Text = "Hello World"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label2.Location = New System.Drawing.Point(121, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "(non binary)"
        '
        'CRLF
        '
        Me.CRLF.Location = New System.Drawing.Point(23, 51)
        Me.CRLF.Name = "CRLF"
        Me.CRLF.Size = New System.Drawing.Size(75, 23)
        Me.CRLF.TabIndex = 3
        Me.CRLF.Text = "CRLF"
        Me.CRLF.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label1.Location = New System.Drawing.Point(25, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Send simple commands"
        '
        'Echo
        '
        Me.Echo.Location = New System.Drawing.Point(23, 126)
        Me.Echo.Name = "Echo"
        Me.Echo.Size = New System.Drawing.Size(75, 23)
        Me.Echo.TabIndex = 0
        Me.Echo.Text = "Echo"
        Me.Echo.UseVisualStyleBackColor = True
        '
        'TimerNOP
        '
        Me.TimerNOP.Enabled = True
        Me.TimerNOP.Interval = 1000
        '
        'FWVersion
        '
        Me.FWVersion.AutoSize = True
        Me.FWVersion.Location = New System.Drawing.Point(121, 202)
        Me.FWVersion.Name = "FWVersion"
        Me.FWVersion.Size = New System.Drawing.Size(90, 13)
        Me.FWVersion.TabIndex = 113
        Me.FWVersion.Text = "Firmware Version:"
        '
        'FWVersionRead
        '
        Me.FWVersionRead.Location = New System.Drawing.Point(217, 199)
        Me.FWVersionRead.Name = "FWVersionRead"
        Me.FWVersionRead.ReadOnly = True
        Me.FWVersionRead.Size = New System.Drawing.Size(82, 20)
        Me.FWVersionRead.TabIndex = 112
        Me.FWVersionRead.Text = "."
        '
        'ReadFW
        '
        Me.ReadFW.Location = New System.Drawing.Point(23, 196)
        Me.ReadFW.Name = "ReadFW"
        Me.ReadFW.Size = New System.Drawing.Size(75, 23)
        Me.ReadFW.TabIndex = 114
        Me.ReadFW.Text = "Read FW"
        Me.ReadFW.UseVisualStyleBackColor = True
        '
        'TimerGUI
        '
        Me.TimerGUI.Enabled = True
        Me.TimerGUI.Interval = 250
        '
        'Simple_Commands_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SimpleCMDPanel)
        Me.Name = "Simple_Commands_c"
        Me.Size = New System.Drawing.Size(511, 416)
        Me.SimpleCMDPanel.ResumeLayout(False)
        Me.SimpleCMDPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SimpleCMDPanel As Panel
    Friend WithEvents Echo As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents CRLF As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents EchoRec As MaskedTextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents EchoSend As MaskedTextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents NOP As Button
    Friend WithEvents TimerNOP As Timer
    Friend WithEvents ReadFW As Button
    Friend WithEvents FWVersion As Label
    Friend WithEvents FWVersionRead As MaskedTextBox
    Friend WithEvents TimerGUI As Timer
End Class
