<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FirmwareGenerator_c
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
        Me.FWGeneratorPanel = New System.Windows.Forms.Panel()
        Me.BootFile = New System.Windows.Forms.MaskedTextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DescLength = New System.Windows.Forms.Label()
        Me.TextDesc = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.HWVersionSub = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.HWVersionMain = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FWVersionSub = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.FWVersionMain = New System.Windows.Forms.MaskedTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TypeGainSpan = New System.Windows.Forms.RadioButton()
        Me.TypeFirmware = New System.Windows.Forms.RadioButton()
        Me.TypeBoot = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.infoFW = New System.Windows.Forms.Label()
        Me.ChooseFWFile = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ProgressUpload = New System.Windows.Forms.ProgressBar()
        Me.FWFileSize = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FWFile = New System.Windows.Forms.MaskedTextBox()
        Me.FWUpload = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FWGeneratorPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FWGeneratorPanel
        '
        Me.FWGeneratorPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FWGeneratorPanel.Controls.Add(Me.BootFile)
        Me.FWGeneratorPanel.Controls.Add(Me.Button2)
        Me.FWGeneratorPanel.Controls.Add(Me.Button1)
        Me.FWGeneratorPanel.Controls.Add(Me.Label11)
        Me.FWGeneratorPanel.Controls.Add(Me.DescLength)
        Me.FWGeneratorPanel.Controls.Add(Me.TextDesc)
        Me.FWGeneratorPanel.Controls.Add(Me.TextBox1)
        Me.FWGeneratorPanel.Controls.Add(Me.Label10)
        Me.FWGeneratorPanel.Controls.Add(Me.Label9)
        Me.FWGeneratorPanel.Controls.Add(Me.ComboBox1)
        Me.FWGeneratorPanel.Controls.Add(Me.Label7)
        Me.FWGeneratorPanel.Controls.Add(Me.HWVersionSub)
        Me.FWGeneratorPanel.Controls.Add(Me.Label8)
        Me.FWGeneratorPanel.Controls.Add(Me.HWVersionMain)
        Me.FWGeneratorPanel.Controls.Add(Me.Label6)
        Me.FWGeneratorPanel.Controls.Add(Me.FWVersionSub)
        Me.FWGeneratorPanel.Controls.Add(Me.Label5)
        Me.FWGeneratorPanel.Controls.Add(Me.FWVersionMain)
        Me.FWGeneratorPanel.Controls.Add(Me.Panel1)
        Me.FWGeneratorPanel.Controls.Add(Me.Label4)
        Me.FWGeneratorPanel.Controls.Add(Me.infoFW)
        Me.FWGeneratorPanel.Controls.Add(Me.ChooseFWFile)
        Me.FWGeneratorPanel.Controls.Add(Me.Label3)
        Me.FWGeneratorPanel.Controls.Add(Me.Label2)
        Me.FWGeneratorPanel.Controls.Add(Me.ProgressUpload)
        Me.FWGeneratorPanel.Controls.Add(Me.FWFileSize)
        Me.FWGeneratorPanel.Controls.Add(Me.Label1)
        Me.FWGeneratorPanel.Controls.Add(Me.FWFile)
        Me.FWGeneratorPanel.Controls.Add(Me.FWUpload)
        Me.FWGeneratorPanel.Controls.Add(Me.ShapeContainer1)
        Me.FWGeneratorPanel.Location = New System.Drawing.Point(29, 58)
        Me.FWGeneratorPanel.Name = "FWGeneratorPanel"
        Me.FWGeneratorPanel.Size = New System.Drawing.Size(401, 540)
        Me.FWGeneratorPanel.TabIndex = 88
        '
        'BootFile
        '
        Me.BootFile.Location = New System.Drawing.Point(27, 460)
        Me.BootFile.Name = "BootFile"
        Me.BootFile.Size = New System.Drawing.Size(296, 20)
        Me.BootFile.TabIndex = 123
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(27, 499)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(153, 23)
        Me.Button2.TabIndex = 122
        Me.Button2.Text = "Generate Combined Image"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(27, 431)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 23)
        Me.Button1.TabIndex = 121
        Me.Button1.Text = "Select bootloader"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(26, 404)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(278, 13)
        Me.Label11.TabIndex = 120
        Me.Label11.Text = "Generate combined raw firmware (bootloader & FW image):"
        '
        'DescLength
        '
        Me.DescLength.AutoSize = True
        Me.DescLength.Location = New System.Drawing.Point(144, 121)
        Me.DescLength.Name = "DescLength"
        Me.DescLength.Size = New System.Drawing.Size(19, 13)
        Me.DescLength.TabIndex = 119
        Me.DescLength.Text = "32"
        '
        'TextDesc
        '
        Me.TextDesc.Location = New System.Drawing.Point(29, 137)
        Me.TextDesc.Name = "TextDesc"
        Me.TextDesc.Size = New System.Drawing.Size(273, 20)
        Me.TextDesc.TabIndex = 118
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(119, 237)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(207, 20)
        Me.TextBox1.TabIndex = 117
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(25, 240)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 13)
        Me.Label10.TabIndex = 116
        Me.Label10.Text = "Product ID (Hex):"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(25, 216)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 13)
        Me.Label9.TabIndex = 114
        Me.Label9.Text = "Family ID:"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Lorsatec 4.0 Generic Device (2015)", "Lorsatec 4.0 Product ID must match (2015)", "Siemens BMZ Datenlogger (2015)", "EVVITEC RS232 Datenlogger (2015)", "Bridetix (2025)"})
        Me.ComboBox1.Location = New System.Drawing.Point(91, 213)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(235, 21)
        Me.ComboBox1.TabIndex = 113
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(209, 190)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 13)
        Me.Label7.TabIndex = 112
        Me.Label7.Text = "."
        '
        'HWVersionSub
        '
        Me.HWVersionSub.Location = New System.Drawing.Point(221, 183)
        Me.HWVersionSub.Name = "HWVersionSub"
        Me.HWVersionSub.Size = New System.Drawing.Size(44, 20)
        Me.HWVersionSub.TabIndex = 111
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(161, 167)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(141, 13)
        Me.Label8.TabIndex = 110
        Me.Label8.Text = "... min Required HW Version"
        '
        'HWVersionMain
        '
        Me.HWVersionMain.Location = New System.Drawing.Point(163, 183)
        Me.HWVersionMain.Name = "HWVersionMain"
        Me.HWVersionMain.Size = New System.Drawing.Size(44, 20)
        Me.HWVersionMain.TabIndex = 109
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(74, 190)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(10, 13)
        Me.Label6.TabIndex = 108
        Me.Label6.Text = "."
        '
        'FWVersionSub
        '
        Me.FWVersionSub.Location = New System.Drawing.Point(86, 183)
        Me.FWVersionSub.Name = "FWVersionSub"
        Me.FWVersionSub.Size = New System.Drawing.Size(44, 20)
        Me.FWVersionSub.TabIndex = 107
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 167)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 106
        Me.Label5.Text = "FW Version"
        '
        'FWVersionMain
        '
        Me.FWVersionMain.Location = New System.Drawing.Point(28, 183)
        Me.FWVersionMain.Name = "FWVersionMain"
        Me.FWVersionMain.Size = New System.Drawing.Size(44, 20)
        Me.FWVersionMain.TabIndex = 105
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TypeGainSpan)
        Me.Panel1.Controls.Add(Me.TypeFirmware)
        Me.Panel1.Controls.Add(Me.TypeBoot)
        Me.Panel1.Location = New System.Drawing.Point(29, 83)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(297, 24)
        Me.Panel1.TabIndex = 104
        '
        'TypeGainSpan
        '
        Me.TypeGainSpan.AutoSize = True
        Me.TypeGainSpan.Location = New System.Drawing.Point(156, 3)
        Me.TypeGainSpan.Name = "TypeGainSpan"
        Me.TypeGainSpan.Size = New System.Drawing.Size(93, 17)
        Me.TypeGainSpan.TabIndex = 103
        Me.TypeGainSpan.TabStop = True
        Me.TypeGainSpan.Text = "GainSpanWiFi"
        Me.TypeGainSpan.UseVisualStyleBackColor = True
        '
        'TypeFirmware
        '
        Me.TypeFirmware.AutoSize = True
        Me.TypeFirmware.Location = New System.Drawing.Point(2, 3)
        Me.TypeFirmware.Name = "TypeFirmware"
        Me.TypeFirmware.Size = New System.Drawing.Size(67, 17)
        Me.TypeFirmware.TabIndex = 101
        Me.TypeFirmware.TabStop = True
        Me.TypeFirmware.Text = "Firmware"
        Me.TypeFirmware.UseVisualStyleBackColor = True
        '
        'TypeBoot
        '
        Me.TypeBoot.AutoSize = True
        Me.TypeBoot.Location = New System.Drawing.Point(75, 3)
        Me.TypeBoot.Name = "TypeBoot"
        Me.TypeBoot.Size = New System.Drawing.Size(76, 17)
        Me.TypeBoot.TabIndex = 102
        Me.TypeBoot.TabStop = True
        Me.TypeBoot.Text = "Bootloader"
        Me.TypeBoot.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 13)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Description: (32 chars)"
        '
        'infoFW
        '
        Me.infoFW.AutoSize = True
        Me.infoFW.Location = New System.Drawing.Point(290, 47)
        Me.infoFW.Name = "infoFW"
        Me.infoFW.Size = New System.Drawing.Size(36, 13)
        Me.infoFW.TabIndex = 98
        Me.infoFW.Text = "<info>"
        '
        'ChooseFWFile
        '
        Me.ChooseFWFile.Location = New System.Drawing.Point(29, 33)
        Me.ChooseFWFile.Name = "ChooseFWFile"
        Me.ChooseFWFile.Size = New System.Drawing.Size(112, 23)
        Me.ChooseFWFile.TabIndex = 94
        Me.ChooseFWFile.Text = "Select FW image"
        Me.ChooseFWFile.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(306, 272)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 93
        Me.Label3.Text = "0"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(167, 272)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "File size:"
        '
        'ProgressUpload
        '
        Me.ProgressUpload.Location = New System.Drawing.Point(30, 299)
        Me.ProgressUpload.Name = "ProgressUpload"
        Me.ProgressUpload.Size = New System.Drawing.Size(294, 19)
        Me.ProgressUpload.TabIndex = 90
        '
        'FWFileSize
        '
        Me.FWFileSize.AutoSize = True
        Me.FWFileSize.Location = New System.Drawing.Point(210, 272)
        Me.FWFileSize.Name = "FWFileSize"
        Me.FWFileSize.Size = New System.Drawing.Size(60, 13)
        Me.FWFileSize.TabIndex = 89
        Me.FWFileSize.Text = "FWFileSize"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label1.Location = New System.Drawing.Point(26, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 16)
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "Firmware Generator"
        '
        'FWFile
        '
        Me.FWFile.Location = New System.Drawing.Point(29, 63)
        Me.FWFile.Name = "FWFile"
        Me.FWFile.Size = New System.Drawing.Size(296, 20)
        Me.FWFile.TabIndex = 84
        '
        'FWUpload
        '
        Me.FWUpload.Location = New System.Drawing.Point(29, 267)
        Me.FWUpload.Name = "FWUpload"
        Me.FWUpload.Size = New System.Drawing.Size(134, 23)
        Me.FWUpload.TabIndex = 83
        Me.FWUpload.Text = "Generate Update File"
        Me.FWUpload.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(399, 538)
        Me.ShapeContainer1.TabIndex = 124
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 31
        Me.LineShape1.X2 = 322
        Me.LineShape1.Y1 = 361
        Me.LineShape1.Y2 = 361
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "FW Image|*.bin"
        '
        'FirmwareGenerator_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.FWGeneratorPanel)
        Me.Name = "FirmwareGenerator_c"
        Me.Size = New System.Drawing.Size(459, 620)
        Me.FWGeneratorPanel.ResumeLayout(False)
        Me.FWGeneratorPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FWGeneratorPanel As System.Windows.Forms.Panel
    Friend WithEvents infoFW As System.Windows.Forms.Label
    Friend WithEvents ChooseFWFile As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ProgressUpload As System.Windows.Forms.ProgressBar
    Friend WithEvents FWFileSize As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FWFile As System.Windows.Forms.MaskedTextBox
    Friend WithEvents FWUpload As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TypeGainSpan As System.Windows.Forms.RadioButton
    Friend WithEvents TypeBoot As System.Windows.Forms.RadioButton
    Friend WithEvents TypeFirmware As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FWVersionSub As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FWVersionMain As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents HWVersionSub As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents HWVersionMain As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextDesc As System.Windows.Forms.TextBox
    Friend WithEvents DescLength As System.Windows.Forms.Label
    Friend WithEvents BootFile As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape

End Class
