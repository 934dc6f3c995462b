<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ADCcontrol_c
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.ADCSettingsPanel = New System.Windows.Forms.Panel()
        Me.LabelCh4 = New System.Windows.Forms.Label()
        Me.LabelCh3 = New System.Windows.Forms.Label()
        Me.LabelCh2 = New System.Windows.Forms.Label()
        Me.LabelCh1 = New System.Windows.Forms.Label()
        Me.valueunit = New System.Windows.Forms.Label()
        Me.adc4_raw = New System.Windows.Forms.Label()
        Me.adc3_raw = New System.Windows.Forms.Label()
        Me.adc2_raw = New System.Windows.Forms.Label()
        Me.adc1_raw = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.data_10v = New System.Windows.Forms.RadioButton()
        Me.data_ma = New System.Windows.Forms.RadioButton()
        Me.data_digits = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chADC4 = New System.Windows.Forms.CheckBox()
        Me.chADC3 = New System.Windows.Forms.CheckBox()
        Me.chADC2 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chADC1 = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DiffSingle = New System.Windows.Forms.ComboBox()
        Me.Gain4 = New System.Windows.Forms.ComboBox()
        Me.Gain3 = New System.Windows.Forms.ComboBox()
        Me.Gain2 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Gain1 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Sampling = New System.Windows.Forms.ComboBox()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.StreamTo = New System.Windows.Forms.Label()
        Me.ComboStream = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.graphoffset = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.graphscale = New System.Windows.Forms.TextBox()
        Me.ADC4 = New System.Windows.Forms.Label()
        Me.Chart_ADC = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ADC3 = New System.Windows.Forms.Label()
        Me.ADC2 = New System.Windows.Forms.Label()
        Me.ADC1 = New System.Windows.Forms.Label()
        Me.headline = New System.Windows.Forms.Label()
        Me.TimerReadADC = New System.Windows.Forms.Timer(Me.components)
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.ADCSettingsPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Chart_ADC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ADCSettingsPanel
        '
        Me.ADCSettingsPanel.Controls.Add(Me.LabelCh4)
        Me.ADCSettingsPanel.Controls.Add(Me.LabelCh3)
        Me.ADCSettingsPanel.Controls.Add(Me.LabelCh2)
        Me.ADCSettingsPanel.Controls.Add(Me.LabelCh1)
        Me.ADCSettingsPanel.Controls.Add(Me.valueunit)
        Me.ADCSettingsPanel.Controls.Add(Me.adc4_raw)
        Me.ADCSettingsPanel.Controls.Add(Me.adc3_raw)
        Me.ADCSettingsPanel.Controls.Add(Me.adc2_raw)
        Me.ADCSettingsPanel.Controls.Add(Me.adc1_raw)
        Me.ADCSettingsPanel.Controls.Add(Me.Label14)
        Me.ADCSettingsPanel.Controls.Add(Me.Panel1)
        Me.ADCSettingsPanel.Controls.Add(Me.Label13)
        Me.ADCSettingsPanel.Controls.Add(Me.chADC4)
        Me.ADCSettingsPanel.Controls.Add(Me.chADC3)
        Me.ADCSettingsPanel.Controls.Add(Me.chADC2)
        Me.ADCSettingsPanel.Controls.Add(Me.Label11)
        Me.ADCSettingsPanel.Controls.Add(Me.chADC1)
        Me.ADCSettingsPanel.Controls.Add(Me.Label10)
        Me.ADCSettingsPanel.Controls.Add(Me.Label9)
        Me.ADCSettingsPanel.Controls.Add(Me.Label8)
        Me.ADCSettingsPanel.Controls.Add(Me.Label7)
        Me.ADCSettingsPanel.Controls.Add(Me.Label4)
        Me.ADCSettingsPanel.Controls.Add(Me.DiffSingle)
        Me.ADCSettingsPanel.Controls.Add(Me.Gain4)
        Me.ADCSettingsPanel.Controls.Add(Me.Gain3)
        Me.ADCSettingsPanel.Controls.Add(Me.Gain2)
        Me.ADCSettingsPanel.Controls.Add(Me.Label1)
        Me.ADCSettingsPanel.Controls.Add(Me.Gain1)
        Me.ADCSettingsPanel.Controls.Add(Me.Label12)
        Me.ADCSettingsPanel.Controls.Add(Me.Label6)
        Me.ADCSettingsPanel.Controls.Add(Me.Sampling)
        Me.ADCSettingsPanel.Controls.Add(Me.WriteConfig)
        Me.ADCSettingsPanel.Controls.Add(Me.ReadConfig)
        Me.ADCSettingsPanel.Controls.Add(Me.Label5)
        Me.ADCSettingsPanel.Controls.Add(Me.StreamTo)
        Me.ADCSettingsPanel.Controls.Add(Me.ComboStream)
        Me.ADCSettingsPanel.Controls.Add(Me.Label3)
        Me.ADCSettingsPanel.Controls.Add(Me.graphoffset)
        Me.ADCSettingsPanel.Controls.Add(Me.Label2)
        Me.ADCSettingsPanel.Controls.Add(Me.graphscale)
        Me.ADCSettingsPanel.Controls.Add(Me.ADC4)
        Me.ADCSettingsPanel.Controls.Add(Me.Chart_ADC)
        Me.ADCSettingsPanel.Controls.Add(Me.ADC3)
        Me.ADCSettingsPanel.Controls.Add(Me.ADC2)
        Me.ADCSettingsPanel.Controls.Add(Me.ADC1)
        Me.ADCSettingsPanel.Controls.Add(Me.headline)
        Me.ADCSettingsPanel.Location = New System.Drawing.Point(27, 27)
        Me.ADCSettingsPanel.Name = "ADCSettingsPanel"
        Me.ADCSettingsPanel.Size = New System.Drawing.Size(395, 594)
        Me.ADCSettingsPanel.TabIndex = 90
        '
        'LabelCh4
        '
        Me.LabelCh4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCh4.Location = New System.Drawing.Point(289, 494)
        Me.LabelCh4.Name = "LabelCh4"
        Me.LabelCh4.Size = New System.Drawing.Size(80, 23)
        Me.LabelCh4.TabIndex = 174
        Me.LabelCh4.Text = "adc 4"
        Me.LabelCh4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelCh3
        '
        Me.LabelCh3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCh3.Location = New System.Drawing.Point(203, 494)
        Me.LabelCh3.Name = "LabelCh3"
        Me.LabelCh3.Size = New System.Drawing.Size(80, 23)
        Me.LabelCh3.TabIndex = 173
        Me.LabelCh3.Text = "adc 3"
        Me.LabelCh3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelCh2
        '
        Me.LabelCh2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCh2.Location = New System.Drawing.Point(117, 494)
        Me.LabelCh2.Name = "LabelCh2"
        Me.LabelCh2.Size = New System.Drawing.Size(80, 23)
        Me.LabelCh2.TabIndex = 172
        Me.LabelCh2.Text = "adc 2"
        Me.LabelCh2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelCh1
        '
        Me.LabelCh1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCh1.Location = New System.Drawing.Point(36, 494)
        Me.LabelCh1.Name = "LabelCh1"
        Me.LabelCh1.Size = New System.Drawing.Size(80, 26)
        Me.LabelCh1.TabIndex = 171
        Me.LabelCh1.Text = "adc 1"
        Me.LabelCh1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'valueunit
        '
        Me.valueunit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.valueunit.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.valueunit.Location = New System.Drawing.Point(3, 516)
        Me.valueunit.Name = "valueunit"
        Me.valueunit.Size = New System.Drawing.Size(64, 26)
        Me.valueunit.TabIndex = 170
        Me.valueunit.Text = "Data:"
        '
        'adc4_raw
        '
        Me.adc4_raw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.adc4_raw.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.adc4_raw.Location = New System.Drawing.Point(289, 543)
        Me.adc4_raw.Name = "adc4_raw"
        Me.adc4_raw.Size = New System.Drawing.Size(80, 23)
        Me.adc4_raw.TabIndex = 169
        Me.adc4_raw.Text = "adc 4"
        Me.adc4_raw.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'adc3_raw
        '
        Me.adc3_raw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.adc3_raw.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.adc3_raw.Location = New System.Drawing.Point(203, 543)
        Me.adc3_raw.Name = "adc3_raw"
        Me.adc3_raw.Size = New System.Drawing.Size(80, 23)
        Me.adc3_raw.TabIndex = 168
        Me.adc3_raw.Text = "adc 3"
        Me.adc3_raw.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'adc2_raw
        '
        Me.adc2_raw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.adc2_raw.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.adc2_raw.Location = New System.Drawing.Point(117, 543)
        Me.adc2_raw.Name = "adc2_raw"
        Me.adc2_raw.Size = New System.Drawing.Size(80, 23)
        Me.adc2_raw.TabIndex = 167
        Me.adc2_raw.Text = "adc 2"
        Me.adc2_raw.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'adc1_raw
        '
        Me.adc1_raw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.adc1_raw.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.adc1_raw.Location = New System.Drawing.Point(36, 542)
        Me.adc1_raw.Name = "adc1_raw"
        Me.adc1_raw.Size = New System.Drawing.Size(80, 26)
        Me.adc1_raw.TabIndex = 166
        Me.adc1_raw.Text = "adc 1"
        Me.adc1_raw.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label14.Location = New System.Drawing.Point(3, 541)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 26)
        Me.Label14.TabIndex = 165
        Me.Label14.Text = "Raw:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.data_10v)
        Me.Panel1.Controls.Add(Me.data_ma)
        Me.Panel1.Controls.Add(Me.data_digits)
        Me.Panel1.Location = New System.Drawing.Point(106, 272)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(275, 17)
        Me.Panel1.TabIndex = 164
        '
        'data_10v
        '
        Me.data_10v.AutoSize = True
        Me.data_10v.Location = New System.Drawing.Point(138, 0)
        Me.data_10v.Name = "data_10v"
        Me.data_10v.Size = New System.Drawing.Size(56, 17)
        Me.data_10v.TabIndex = 165
        Me.data_10v.Text = "0..10V"
        Me.data_10v.UseVisualStyleBackColor = True
        '
        'data_ma
        '
        Me.data_ma.AutoSize = True
        Me.data_ma.Location = New System.Drawing.Point(66, 0)
        Me.data_ma.Name = "data_ma"
        Me.data_ma.Size = New System.Drawing.Size(67, 17)
        Me.data_ma.TabIndex = 164
        Me.data_ma.Text = "0..40 mA"
        Me.data_ma.UseVisualStyleBackColor = True
        '
        'data_digits
        '
        Me.data_digits.AutoSize = True
        Me.data_digits.Checked = True
        Me.data_digits.Location = New System.Drawing.Point(4, 0)
        Me.data_digits.Name = "data_digits"
        Me.data_digits.Size = New System.Drawing.Size(53, 17)
        Me.data_digits.TabIndex = 163
        Me.data_digits.TabStop = True
        Me.data_digits.Text = "raw %"
        Me.data_digits.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(33, 272)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 13)
        Me.Label13.TabIndex = 162
        Me.Label13.Text = "Show data as:"
        '
        'chADC4
        '
        Me.chADC4.AutoSize = True
        Me.chADC4.Checked = True
        Me.chADC4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chADC4.Location = New System.Drawing.Point(292, 246)
        Me.chADC4.Name = "chADC4"
        Me.chADC4.Size = New System.Drawing.Size(57, 17)
        Me.chADC4.TabIndex = 160
        Me.chADC4.Text = "ADC 4"
        Me.chADC4.UseVisualStyleBackColor = True
        '
        'chADC3
        '
        Me.chADC3.AutoSize = True
        Me.chADC3.Checked = True
        Me.chADC3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chADC3.Location = New System.Drawing.Point(238, 246)
        Me.chADC3.Name = "chADC3"
        Me.chADC3.Size = New System.Drawing.Size(57, 17)
        Me.chADC3.TabIndex = 159
        Me.chADC3.Text = "ADC 3"
        Me.chADC3.UseVisualStyleBackColor = True
        '
        'chADC2
        '
        Me.chADC2.AutoSize = True
        Me.chADC2.Checked = True
        Me.chADC2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chADC2.Location = New System.Drawing.Point(175, 247)
        Me.chADC2.Name = "chADC2"
        Me.chADC2.Size = New System.Drawing.Size(57, 17)
        Me.chADC2.TabIndex = 158
        Me.chADC2.Text = "ADC 2"
        Me.chADC2.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(33, 247)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(74, 13)
        Me.Label11.TabIndex = 157
        Me.Label11.Text = "View channel:"
        '
        'chADC1
        '
        Me.chADC1.AutoSize = True
        Me.chADC1.Checked = True
        Me.chADC1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chADC1.Location = New System.Drawing.Point(112, 247)
        Me.chADC1.Name = "chADC1"
        Me.chADC1.Size = New System.Drawing.Size(57, 17)
        Me.chADC1.TabIndex = 156
        Me.chADC1.Text = "ADC 1"
        Me.chADC1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(326, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 155
        Me.Label10.Text = "Channel 4"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(252, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 154
        Me.Label9.Text = "Channel 3"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(177, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 153
        Me.Label8.Text = "Channel 2"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(103, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 152
        Me.Label7.Text = "Channel 1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(33, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 151
        Me.Label4.Text = "Mode"
        '
        'DiffSingle
        '
        Me.DiffSingle.FormattingEnabled = True
        Me.DiffSingle.Items.AddRange(New Object() {"All single ended", "Two single, one differential", "All differential"})
        Me.DiffSingle.Location = New System.Drawing.Point(99, 125)
        Me.DiffSingle.Name = "DiffSingle"
        Me.DiffSingle.Size = New System.Drawing.Size(175, 21)
        Me.DiffSingle.TabIndex = 150
        Me.DiffSingle.Text = "All differential"
        '
        'Gain4
        '
        Me.Gain4.FormattingEnabled = True
        Me.Gain4.Items.AddRange(New Object() {"1", "2", "4", "8", "16", "32", "64"})
        Me.Gain4.Location = New System.Drawing.Point(323, 86)
        Me.Gain4.Name = "Gain4"
        Me.Gain4.Size = New System.Drawing.Size(69, 21)
        Me.Gain4.TabIndex = 149
        Me.Gain4.Text = "1"
        '
        'Gain3
        '
        Me.Gain3.FormattingEnabled = True
        Me.Gain3.Items.AddRange(New Object() {"1", "2", "4", "8", "16", "32", "64"})
        Me.Gain3.Location = New System.Drawing.Point(249, 86)
        Me.Gain3.Name = "Gain3"
        Me.Gain3.Size = New System.Drawing.Size(69, 21)
        Me.Gain3.TabIndex = 148
        Me.Gain3.Text = "1"
        '
        'Gain2
        '
        Me.Gain2.FormattingEnabled = True
        Me.Gain2.Items.AddRange(New Object() {"1", "2", "4", "8", "16", "32", "64"})
        Me.Gain2.Location = New System.Drawing.Point(174, 86)
        Me.Gain2.Name = "Gain2"
        Me.Gain2.Size = New System.Drawing.Size(69, 21)
        Me.Gain2.TabIndex = 147
        Me.Gain2.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 146
        Me.Label1.Text = "Gain"
        '
        'Gain1
        '
        Me.Gain1.FormattingEnabled = True
        Me.Gain1.Items.AddRange(New Object() {"1", "2", "4", "8", "16", "32", "64"})
        Me.Gain1.Location = New System.Drawing.Point(99, 86)
        Me.Gain1.Name = "Gain1"
        Me.Gain1.Size = New System.Drawing.Size(69, 21)
        Me.Gain1.TabIndex = 145
        Me.Gain1.Text = "1"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(177, 39)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(119, 13)
        Me.Label12.TabIndex = 144
        Me.Label12.Text = "(x Hz / every x Second)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(33, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 143
        Me.Label6.Text = "Sample rate"
        '
        'Sampling
        '
        Me.Sampling.FormattingEnabled = True
        Me.Sampling.Items.AddRange(New Object() {"60 Sec", "30 Sec", "10 Sec", "1 Hz", "5 Hz", "10 Hz", "25 Hz", "50 Hz", "100 Hz", "250 Hz"})
        Me.Sampling.Location = New System.Drawing.Point(99, 36)
        Me.Sampling.Name = "Sampling"
        Me.Sampling.Size = New System.Drawing.Size(69, 21)
        Me.Sampling.TabIndex = 142
        Me.Sampling.Text = "5 Hz"
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(283, 204)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 141
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(196, 204)
        Me.ReadConfig.Name = "ReadConfig"
        Me.ReadConfig.Size = New System.Drawing.Size(75, 23)
        Me.ReadConfig.TabIndex = 140
        Me.ReadConfig.Text = "Read Config"
        Me.ReadConfig.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(280, 164)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 139
        Me.Label5.Text = "processing unit"
        '
        'StreamTo
        '
        Me.StreamTo.AutoSize = True
        Me.StreamTo.Location = New System.Drawing.Point(33, 164)
        Me.StreamTo.Name = "StreamTo"
        Me.StreamTo.Size = New System.Drawing.Size(52, 13)
        Me.StreamTo.TabIndex = 138
        Me.StreamTo.Text = "Stream to"
        '
        'ComboStream
        '
        Me.ComboStream.FormattingEnabled = True
        Me.ComboStream.Items.AddRange(New Object() {"Generic ADC", "Generic IO", "Custom MAR3", "Custom IXDETIX Logger"})
        Me.ComboStream.Location = New System.Drawing.Point(102, 161)
        Me.ComboStream.Name = "ComboStream"
        Me.ComboStream.Size = New System.Drawing.Size(172, 21)
        Me.ComboStream.TabIndex = 137
        Me.ComboStream.Text = "Custom MAR3"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(242, 234)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "Offset:"
        Me.Label3.Visible = False
        '
        'graphoffset
        '
        Me.graphoffset.Location = New System.Drawing.Point(283, 231)
        Me.graphoffset.Name = "graphoffset"
        Me.graphoffset.Size = New System.Drawing.Size(100, 20)
        Me.graphoffset.TabIndex = 99
        Me.graphoffset.Text = "0"
        Me.graphoffset.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 234)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 98
        Me.Label2.Text = "Graph scale:"
        Me.Label2.Visible = False
        '
        'graphscale
        '
        Me.graphscale.Location = New System.Drawing.Point(106, 231)
        Me.graphscale.Name = "graphscale"
        Me.graphscale.Size = New System.Drawing.Size(100, 20)
        Me.graphscale.TabIndex = 97
        Me.graphscale.Text = "2147483392"
        Me.graphscale.Visible = False
        '
        'ADC4
        '
        Me.ADC4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ADC4.Location = New System.Drawing.Point(289, 518)
        Me.ADC4.Name = "ADC4"
        Me.ADC4.Size = New System.Drawing.Size(80, 23)
        Me.ADC4.TabIndex = 95
        Me.ADC4.Text = "adc 4"
        Me.ADC4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Chart_ADC
        '
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.Crossing = 0R
        ChartArea1.AxisY.Interval = 50R
        ChartArea1.AxisY.MajorGrid.Interval = 50R
        ChartArea1.AxisY.MajorGrid.IntervalOffset = 0R
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.Maximum = 150R
        ChartArea1.AxisY.Minimum = -150R
        ChartArea1.AxisY2.Crossing = 0R
        ChartArea1.AxisY2.Maximum = 150R
        ChartArea1.AxisY2.Minimum = -150R
        ChartArea1.Name = "ChartArea1"
        Me.Chart_ADC.ChartAreas.Add(ChartArea1)
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend1.Name = "Legend1"
        Me.Chart_ADC.Legends.Add(Legend1)
        Me.Chart_ADC.Location = New System.Drawing.Point(34, 295)
        Me.Chart_ADC.Name = "Chart_ADC"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Legend = "Legend1"
        Series1.Name = "ADC1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Legend = "Legend1"
        Series2.Name = "ADC2"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Legend = "Legend1"
        Series3.Name = "ADC3"
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Legend = "Legend1"
        Series4.Name = "ADC4"
        Me.Chart_ADC.Series.Add(Series1)
        Me.Chart_ADC.Series.Add(Series2)
        Me.Chart_ADC.Series.Add(Series3)
        Me.Chart_ADC.Series.Add(Series4)
        Me.Chart_ADC.Size = New System.Drawing.Size(359, 200)
        Me.Chart_ADC.TabIndex = 94
        Me.Chart_ADC.Text = "Chart1"
        '
        'ADC3
        '
        Me.ADC3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ADC3.Location = New System.Drawing.Point(203, 518)
        Me.ADC3.Name = "ADC3"
        Me.ADC3.Size = New System.Drawing.Size(80, 23)
        Me.ADC3.TabIndex = 92
        Me.ADC3.Text = "adc 3"
        Me.ADC3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ADC2
        '
        Me.ADC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ADC2.Location = New System.Drawing.Point(117, 518)
        Me.ADC2.Name = "ADC2"
        Me.ADC2.Size = New System.Drawing.Size(80, 23)
        Me.ADC2.TabIndex = 91
        Me.ADC2.Text = "adc 2"
        Me.ADC2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ADC1
        '
        Me.ADC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ADC1.Location = New System.Drawing.Point(36, 518)
        Me.ADC1.Name = "ADC1"
        Me.ADC1.Size = New System.Drawing.Size(80, 26)
        Me.ADC1.TabIndex = 89
        Me.ADC1.Text = "adc 1"
        Me.ADC1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'headline
        '
        Me.headline.AutoSize = True
        Me.headline.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headline.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.headline.Location = New System.Drawing.Point(3, 3)
        Me.headline.Name = "headline"
        Me.headline.Size = New System.Drawing.Size(86, 16)
        Me.headline.TabIndex = 88
        Me.headline.Text = "ADC Settings"
        '
        'TimerReadADC
        '
        Me.TimerReadADC.Interval = 50
        '
        'TimerGUI
        '
        '
        'ADCControl_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ADCSettingsPanel)
        Me.Name = "ADCcontrol_c"
        Me.Size = New System.Drawing.Size(455, 651)
        Me.ADCSettingsPanel.ResumeLayout(False)
        Me.ADCSettingsPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Chart_ADC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ADCSettingsPanel As System.Windows.Forms.Panel
    Friend WithEvents ADC3 As System.Windows.Forms.Label
    Friend WithEvents ADC2 As System.Windows.Forms.Label
    Friend WithEvents ADC1 As System.Windows.Forms.Label
    Friend WithEvents headline As System.Windows.Forms.Label
    Friend WithEvents TimerReadADC As System.Windows.Forms.Timer
    Friend WithEvents Chart_ADC As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ADC4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents graphscale As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents graphoffset As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Sampling As System.Windows.Forms.ComboBox
    Friend WithEvents WriteConfig As System.Windows.Forms.Button
    Friend WithEvents ReadConfig As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents StreamTo As System.Windows.Forms.Label
    Friend WithEvents ComboStream As System.Windows.Forms.ComboBox
    Friend WithEvents TimerGUI As System.Windows.Forms.Timer
    Friend WithEvents Gain4 As System.Windows.Forms.ComboBox
    Friend WithEvents Gain3 As System.Windows.Forms.ComboBox
    Friend WithEvents Gain2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Gain1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DiffSingle As System.Windows.Forms.ComboBox
    Friend WithEvents chADC4 As System.Windows.Forms.CheckBox
    Friend WithEvents chADC3 As System.Windows.Forms.CheckBox
    Friend WithEvents chADC2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chADC1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents data_ma As System.Windows.Forms.RadioButton
    Friend WithEvents data_digits As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents adc4_raw As System.Windows.Forms.Label
    Friend WithEvents adc3_raw As System.Windows.Forms.Label
    Friend WithEvents adc2_raw As System.Windows.Forms.Label
    Friend WithEvents adc1_raw As System.Windows.Forms.Label
    Friend WithEvents data_10v As System.Windows.Forms.RadioButton
    Friend WithEvents valueunit As System.Windows.Forms.Label
    Friend WithEvents LabelCh4 As System.Windows.Forms.Label
    Friend WithEvents LabelCh3 As System.Windows.Forms.Label
    Friend WithEvents LabelCh2 As System.Windows.Forms.Label
    Friend WithEvents LabelCh1 As System.Windows.Forms.Label

End Class
