<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class about_c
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(about_c))
        Me.AboutPanel = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ConfigPath = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.headline = New System.Windows.Forms.Label()
        Me.AboutPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'AboutPanel
        '
        Me.AboutPanel.Controls.Add(Me.Label2)
        Me.AboutPanel.Controls.Add(Me.RichTextBox1)
        Me.AboutPanel.Controls.Add(Me.ConfigPath)
        Me.AboutPanel.Controls.Add(Me.Label1)
        Me.AboutPanel.Controls.Add(Me.headline)
        Me.AboutPanel.Location = New System.Drawing.Point(76, 60)
        Me.AboutPanel.Name = "AboutPanel"
        Me.AboutPanel.Size = New System.Drawing.Size(395, 540)
        Me.AboutPanel.TabIndex = 91
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 93
        Me.Label2.Text = "Version history:"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(6, 66)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(375, 344)
        Me.RichTextBox1.TabIndex = 92
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'ConfigPath
        '
        Me.ConfigPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfigPath.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.ConfigPath.Location = New System.Drawing.Point(3, 509)
        Me.ConfigPath.Name = "ConfigPath"
        Me.ConfigPath.Size = New System.Drawing.Size(378, 21)
        Me.ConfigPath.TabIndex = 91
        Me.ConfigPath.Text = "c:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label1.Location = New System.Drawing.Point(3, 490)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 13)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Configuration data path:"
        '
        'headline
        '
        Me.headline.AutoSize = True
        Me.headline.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headline.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.headline.Location = New System.Drawing.Point(3, 3)
        Me.headline.Name = "headline"
        Me.headline.Size = New System.Drawing.Size(97, 16)
        Me.headline.TabIndex = 88
        Me.headline.Text = "About this utility"
        '
        'about_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.AboutPanel)
        Me.Name = "about_c"
        Me.Size = New System.Drawing.Size(546, 660)
        Me.AboutPanel.ResumeLayout(False)
        Me.AboutPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents AboutPanel As Panel
    Friend WithEvents headline As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents ConfigPath As Label
    Friend WithEvents Label1 As Label
End Class
