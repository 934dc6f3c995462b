<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FWUpdate_c
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.FWUpdatePanel = New System.Windows.Forms.Panel()
        Me.FWInfo = New System.Windows.Forms.RichTextBox()
        Me.ChooseFWFile = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FWVerify = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ProgressUpload = New System.Windows.Forms.ProgressBar()
        Me.FWFileSize = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DoUpdate = New System.Windows.Forms.Button()
        Me.FWFile = New System.Windows.Forms.MaskedTextBox()
        Me.FWUpload = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FWUpdatePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'FWUpdatePanel
        '
        Me.FWUpdatePanel.Controls.Add(Me.FWInfo)
        Me.FWUpdatePanel.Controls.Add(Me.ChooseFWFile)
        Me.FWUpdatePanel.Controls.Add(Me.Label3)
        Me.FWUpdatePanel.Controls.Add(Me.FWVerify)
        Me.FWUpdatePanel.Controls.Add(Me.Label2)
        Me.FWUpdatePanel.Controls.Add(Me.ProgressUpload)
        Me.FWUpdatePanel.Controls.Add(Me.FWFileSize)
        Me.FWUpdatePanel.Controls.Add(Me.Label1)
        Me.FWUpdatePanel.Controls.Add(Me.DoUpdate)
        Me.FWUpdatePanel.Controls.Add(Me.FWFile)
        Me.FWUpdatePanel.Controls.Add(Me.FWUpload)
        Me.FWUpdatePanel.Location = New System.Drawing.Point(21, 22)
        Me.FWUpdatePanel.Name = "FWUpdatePanel"
        Me.FWUpdatePanel.Size = New System.Drawing.Size(401, 349)
        Me.FWUpdatePanel.TabIndex = 87
        '
        'FWInfo
        '
        Me.FWInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FWInfo.Location = New System.Drawing.Point(30, 89)
        Me.FWInfo.Name = "FWInfo"
        Me.FWInfo.ReadOnly = True
        Me.FWInfo.Size = New System.Drawing.Size(292, 81)
        Me.FWInfo.TabIndex = 99
        Me.FWInfo.Text = ""
        '
        'ChooseFWFile
        '
        Me.ChooseFWFile.Location = New System.Drawing.Point(29, 33)
        Me.ChooseFWFile.Name = "ChooseFWFile"
        Me.ChooseFWFile.Size = New System.Drawing.Size(112, 23)
        Me.ChooseFWFile.TabIndex = 94
        Me.ChooseFWFile.Text = "Select file"
        Me.ChooseFWFile.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(350, 213)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 93
        Me.Label3.Text = "0"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FWVerify
        '
        Me.FWVerify.Location = New System.Drawing.Point(30, 272)
        Me.FWVerify.Name = "FWVerify"
        Me.FWVerify.Size = New System.Drawing.Size(112, 23)
        Me.FWVerify.TabIndex = 92
        Me.FWVerify.Text = "Verify"
        Me.FWVerify.UseVisualStyleBackColor = True
        Me.FWVerify.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(147, 213)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "File size:"
        '
        'ProgressUpload
        '
        Me.ProgressUpload.Location = New System.Drawing.Point(30, 240)
        Me.ProgressUpload.Name = "ProgressUpload"
        Me.ProgressUpload.Size = New System.Drawing.Size(294, 19)
        Me.ProgressUpload.TabIndex = 90
        '
        'FWFileSize
        '
        Me.FWFileSize.AutoSize = True
        Me.FWFileSize.Location = New System.Drawing.Point(190, 213)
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
        Me.Label1.Size = New System.Drawing.Size(111, 16)
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "Firmware Update"
        '
        'DoUpdate
        '
        Me.DoUpdate.Location = New System.Drawing.Point(29, 305)
        Me.DoUpdate.Name = "DoUpdate"
        Me.DoUpdate.Size = New System.Drawing.Size(112, 23)
        Me.DoUpdate.TabIndex = 85
        Me.DoUpdate.Text = "DoUpdate"
        Me.DoUpdate.UseVisualStyleBackColor = True
        '
        'FWFile
        '
        Me.FWFile.Location = New System.Drawing.Point(29, 63)
        Me.FWFile.Name = "FWFile"
        Me.FWFile.Size = New System.Drawing.Size(296, 20)
        Me.FWFile.TabIndex = 84
        Me.ToolTip1.SetToolTip(Me.FWFile, "test")
        '
        'FWUpload
        '
        Me.FWUpload.Location = New System.Drawing.Point(29, 208)
        Me.FWUpload.Name = "FWUpload"
        Me.FWUpload.Size = New System.Drawing.Size(112, 23)
        Me.FWUpload.TabIndex = 83
        Me.FWUpload.Text = "FWUpload"
        Me.FWUpload.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "Select Firmware"
        Me.OpenFileDialog1.Filter = "Lorsatec FW File|*.bin"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 50
        Me.ToolTip1.ReshowDelay = 100
        '
        'FWUpdate_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.FWUpdatePanel)
        Me.Name = "FWUpdate_c"
        Me.Size = New System.Drawing.Size(495, 396)
        Me.FWUpdatePanel.ResumeLayout(False)
        Me.FWUpdatePanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FWUpdatePanel As System.Windows.Forms.Panel
    Friend WithEvents DoUpdate As System.Windows.Forms.Button
    Friend WithEvents FWFile As System.Windows.Forms.MaskedTextBox
    Friend WithEvents FWUpload As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FWFileSize As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ProgressUpload As System.Windows.Forms.ProgressBar
    Friend WithEvents FWVerify As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChooseFWFile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FWInfo As System.Windows.Forms.RichTextBox

End Class
