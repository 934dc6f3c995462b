<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DRARERIALogger_c
    Inherits System.Windows.Forms.UserControl

    'Das UserControl überschreibt die Dispose-Methode, um die Komponentenliste zu bereinigen.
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
        Me.DRARERIA_Log_Panel = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextNotes = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextVehicle = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextLoggerID = New System.Windows.Forms.TextBox()
        Me.TextTestplan = New System.Windows.Forms.TextBox()
        Me.testplan = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboProt = New System.Windows.Forms.ComboBox()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.headline = New System.Windows.Forms.Label()
        Me.DRARERIA_Log_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'DRARERIA_Log_Panel
        '
        Me.DRARERIA_Log_Panel.Controls.Add(Me.Label5)
        Me.DRARERIA_Log_Panel.Controls.Add(Me.Label2)
        Me.DRARERIA_Log_Panel.Controls.Add(Me.TextNotes)
        Me.DRARERIA_Log_Panel.Controls.Add(Me.Label4)
        Me.DRARERIA_Log_Panel.Controls.Add(Me.TextVehicle)
        Me.DRARERIA_Log_Panel.Controls.Add(Me.Label3)
        Me.DRARERIA_Log_Panel.Controls.Add(Me.TextLoggerID)
        Me.DRARERIA_Log_Panel.Controls.Add(Me.TextTestplan)
        Me.DRARERIA_Log_Panel.Controls.Add(Me.testplan)
        Me.DRARERIA_Log_Panel.Controls.Add(Me.Label10)
        Me.DRARERIA_Log_Panel.Controls.Add(Me.WriteConfig)
        Me.DRARERIA_Log_Panel.Controls.Add(Me.Label6)
        Me.DRARERIA_Log_Panel.Controls.Add(Me.ComboProt)
        Me.DRARERIA_Log_Panel.Controls.Add(Me.ReadConfig)
        Me.DRARERIA_Log_Panel.Controls.Add(Me.headline)
        Me.DRARERIA_Log_Panel.Location = New System.Drawing.Point(50, 56)
        Me.DRARERIA_Log_Panel.Name = "DRARERIA_Log_Panel"
        Me.DRARERIA_Log_Panel.Size = New System.Drawing.Size(380, 591)
        Me.DRARERIA_Log_Panel.TabIndex = 92
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 141
        Me.Label5.Text = "Test settings:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 140
        Me.Label2.Text = "Logger settings:"
        '
        'TextNotes
        '
        Me.TextNotes.Location = New System.Drawing.Point(106, 137)
        Me.TextNotes.MaxLength = 32
        Me.TextNotes.Name = "TextNotes"
        Me.TextNotes.Size = New System.Drawing.Size(188, 20)
        Me.TextNotes.TabIndex = 138
        Me.TextNotes.Text = "."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 140)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 137
        Me.Label4.Text = "Notes:"
        '
        'TextVehicle
        '
        Me.TextVehicle.Location = New System.Drawing.Point(107, 92)
        Me.TextVehicle.MaxLength = 32
        Me.TextVehicle.Name = "TextVehicle"
        Me.TextVehicle.Size = New System.Drawing.Size(188, 20)
        Me.TextVehicle.TabIndex = 136
        Me.TextVehicle.Text = "Test vehicle"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "Vehicle:"
        '
        'TextLoggerID
        '
        Me.TextLoggerID.Location = New System.Drawing.Point(107, 259)
        Me.TextLoggerID.MaxLength = 32
        Me.TextLoggerID.Name = "TextLoggerID"
        Me.TextLoggerID.Size = New System.Drawing.Size(188, 20)
        Me.TextLoggerID.TabIndex = 134
        Me.TextLoggerID.Text = "DRARERIA0000"
        '
        'TextTestplan
        '
        Me.TextTestplan.Location = New System.Drawing.Point(106, 66)
        Me.TextTestplan.MaxLength = 32
        Me.TextTestplan.Name = "TextTestplan"
        Me.TextTestplan.Size = New System.Drawing.Size(188, 20)
        Me.TextTestplan.TabIndex = 133
        Me.TextTestplan.Text = "Test plan"
        '
        'testplan
        '
        Me.testplan.AutoSize = True
        Me.testplan.Location = New System.Drawing.Point(26, 69)
        Me.testplan.Name = "testplan"
        Me.testplan.Size = New System.Drawing.Size(51, 13)
        Me.testplan.TabIndex = 132
        Me.testplan.Text = "Testplan:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(26, 262)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 130
        Me.Label10.Text = "Logger ID:"
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(247, 556)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 123
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(26, 290)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 13)
        Me.Label6.TabIndex = 119
        Me.Label6.Text = "Storage format:"
        '
        'ComboProt
        '
        Me.ComboProt.FormattingEnabled = True
        Me.ComboProt.Items.AddRange(New Object() {"DRARERIA 2.0", "CONTI 4.1"})
        Me.ComboProt.Location = New System.Drawing.Point(107, 287)
        Me.ComboProt.Name = "ComboProt"
        Me.ComboProt.Size = New System.Drawing.Size(117, 21)
        Me.ComboProt.TabIndex = 118
        Me.ComboProt.Text = "DRARERIA 2.0"
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(160, 556)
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
        Me.headline.Size = New System.Drawing.Size(92, 16)
        Me.headline.TabIndex = 88
        Me.headline.Text = "DRARERIA Logger"
        '
        'DRARERIALogger_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DRARERIA_Log_Panel)
        Me.Name = "DRARERIALogger_c"
        Me.Size = New System.Drawing.Size(480, 703)
        Me.DRARERIA_Log_Panel.ResumeLayout(False)
        Me.DRARERIA_Log_Panel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DRARERIA_Log_Panel As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TextNotes As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextVehicle As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TextLoggerID As TextBox
    Friend WithEvents TextTestplan As TextBox
    Friend WithEvents testplan As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents WriteConfig As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboProt As ComboBox
    Friend WithEvents ReadConfig As Button
    Friend WithEvents headline As Label
End Class
