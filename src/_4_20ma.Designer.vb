<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class _4_20ma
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
        Me.MA20SettingsPanel = New System.Windows.Forms.Panel()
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
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerReadMA20 = New System.Windows.Forms.Timer(Me.components)
        Me.MA20SettingsPanel.SuspendLayout()
        CType(Me.Chart_ADC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MA20SettingsPanel
        '
        Me.MA20SettingsPanel.Controls.Add(Me.Label10)
        Me.MA20SettingsPanel.Controls.Add(Me.Label9)
        Me.MA20SettingsPanel.Controls.Add(Me.Label8)
        Me.MA20SettingsPanel.Controls.Add(Me.Label7)
        Me.MA20SettingsPanel.Controls.Add(Me.Label4)
        Me.MA20SettingsPanel.Controls.Add(Me.DiffSingle)
        Me.MA20SettingsPanel.Controls.Add(Me.Gain4)
        Me.MA20SettingsPanel.Controls.Add(Me.Gain3)
        Me.MA20SettingsPanel.Controls.Add(Me.Gain2)
        Me.MA20SettingsPanel.Controls.Add(Me.Label1)
        Me.MA20SettingsPanel.Controls.Add(Me.Gain1)
        Me.MA20SettingsPanel.Controls.Add(Me.Label12)
        Me.MA20SettingsPanel.Controls.Add(Me.Label6)
        Me.MA20SettingsPanel.Controls.Add(Me.Sampling)
        Me.MA20SettingsPanel.Controls.Add(Me.WriteConfig)
        Me.MA20SettingsPanel.Controls.Add(Me.ReadConfig)
        Me.MA20SettingsPanel.Controls.Add(Me.Label5)
        Me.MA20SettingsPanel.Controls.Add(Me.StreamTo)
        Me.MA20SettingsPanel.Controls.Add(Me.ComboStream)
        Me.MA20SettingsPanel.Controls.Add(Me.Label3)
        Me.MA20SettingsPanel.Controls.Add(Me.graphoffset)
        Me.MA20SettingsPanel.Controls.Add(Me.Label2)
        Me.MA20SettingsPanel.Controls.Add(Me.graphscale)
        Me.MA20SettingsPanel.Controls.Add(Me.ADC4)
        Me.MA20SettingsPanel.Controls.Add(Me.Chart_ADC)
        Me.MA20SettingsPanel.Controls.Add(Me.ADC3)
        Me.MA20SettingsPanel.Controls.Add(Me.ADC2)
        Me.MA20SettingsPanel.Controls.Add(Me.ADC1)
        Me.MA20SettingsPanel.Controls.Add(Me.headline)
        Me.MA20SettingsPanel.Location = New System.Drawing.Point(48, 45)
        Me.MA20SettingsPanel.Name = "MA20SettingsPanel"
        Me.MA20SettingsPanel.Size = New System.Drawing.Size(395, 540)
        Me.MA20SettingsPanel.TabIndex = 91
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(326, 185)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 155
        Me.Label10.Text = "Channel 4"
        Me.Label10.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(252, 185)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 154
        Me.Label9.Text = "Channel 3"
        Me.Label9.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(177, 185)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 153
        Me.Label8.Text = "Channel 2"
        Me.Label8.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(103, 185)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 152
        Me.Label7.Text = "Channel 1"
        Me.Label7.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(33, 226)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 151
        Me.Label4.Text = "Mode"
        Me.Label4.Visible = False
        '
        'DiffSingle
        '
        Me.DiffSingle.FormattingEnabled = True
        Me.DiffSingle.Items.AddRange(New Object() {"All single ended", "Two single, one differential", "All differential"})
        Me.DiffSingle.Location = New System.Drawing.Point(99, 223)
        Me.DiffSingle.Name = "DiffSingle"
        Me.DiffSingle.Size = New System.Drawing.Size(175, 21)
        Me.DiffSingle.TabIndex = 150
        Me.DiffSingle.Text = "All differential"
        Me.DiffSingle.Visible = False
        '
        'Gain4
        '
        Me.Gain4.FormattingEnabled = True
        Me.Gain4.Items.AddRange(New Object() {"1", "2", "4", "8", "16", "32", "64"})
        Me.Gain4.Location = New System.Drawing.Point(323, 201)
        Me.Gain4.Name = "Gain4"
        Me.Gain4.Size = New System.Drawing.Size(69, 21)
        Me.Gain4.TabIndex = 149
        Me.Gain4.Text = "1"
        Me.Gain4.Visible = False
        '
        'Gain3
        '
        Me.Gain3.FormattingEnabled = True
        Me.Gain3.Items.AddRange(New Object() {"1", "2", "4", "8", "16", "32", "64"})
        Me.Gain3.Location = New System.Drawing.Point(249, 201)
        Me.Gain3.Name = "Gain3"
        Me.Gain3.Size = New System.Drawing.Size(69, 21)
        Me.Gain3.TabIndex = 148
        Me.Gain3.Text = "1"
        Me.Gain3.Visible = False
        '
        'Gain2
        '
        Me.Gain2.FormattingEnabled = True
        Me.Gain2.Items.AddRange(New Object() {"1", "2", "4", "8", "16", "32", "64"})
        Me.Gain2.Location = New System.Drawing.Point(174, 201)
        Me.Gain2.Name = "Gain2"
        Me.Gain2.Size = New System.Drawing.Size(69, 21)
        Me.Gain2.TabIndex = 147
        Me.Gain2.Text = "1"
        Me.Gain2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 204)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 146
        Me.Label1.Text = "Gain"
        Me.Label1.Visible = False
        '
        'Gain1
        '
        Me.Gain1.FormattingEnabled = True
        Me.Gain1.Items.AddRange(New Object() {"1", "2", "4", "8", "16", "32", "64"})
        Me.Gain1.Location = New System.Drawing.Point(99, 201)
        Me.Gain1.Name = "Gain1"
        Me.Gain1.Size = New System.Drawing.Size(69, 21)
        Me.Gain1.TabIndex = 145
        Me.Gain1.Text = "1"
        Me.Gain1.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(177, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(0, 13)
        Me.Label12.TabIndex = 144
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(33, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 143
        Me.Label6.Text = "Sample rate"
        '
        'Sampling
        '
        Me.Sampling.FormattingEnabled = True
        Me.Sampling.Items.AddRange(New Object() {"every 1 minute", "every 30 sec", "every 15 sec", "every 10 sec", "every 5 sec", "every 2 sec", "1 Hz", "4 Hz", "5 Hz", "10 Hz", "50 Hz", "100 Hz"})
        Me.Sampling.Location = New System.Drawing.Point(99, 57)
        Me.Sampling.Name = "Sampling"
        Me.Sampling.Size = New System.Drawing.Size(118, 21)
        Me.Sampling.TabIndex = 142
        Me.Sampling.Text = "100 Hz"
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(283, 131)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 141
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(196, 131)
        Me.ReadConfig.Name = "ReadConfig"
        Me.ReadConfig.Size = New System.Drawing.Size(75, 23)
        Me.ReadConfig.TabIndex = 140
        Me.ReadConfig.Text = "Read Config"
        Me.ReadConfig.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(280, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 139
        Me.Label5.Text = "processing unit"
        '
        'StreamTo
        '
        Me.StreamTo.AutoSize = True
        Me.StreamTo.Location = New System.Drawing.Point(33, 97)
        Me.StreamTo.Name = "StreamTo"
        Me.StreamTo.Size = New System.Drawing.Size(52, 13)
        Me.StreamTo.TabIndex = 138
        Me.StreamTo.Text = "Stream to"
        '
        'ComboStream
        '
        Me.ComboStream.FormattingEnabled = True
        Me.ComboStream.Items.AddRange(New Object() {"Analog data (generic)"})
        Me.ComboStream.Location = New System.Drawing.Point(99, 94)
        Me.ComboStream.Name = "ComboStream"
        Me.ComboStream.Size = New System.Drawing.Size(172, 21)
        Me.ComboStream.TabIndex = 137
        Me.ComboStream.Text = "Generic 4..20 mA"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(242, 273)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "Offset:"
        Me.Label3.Visible = False
        '
        'graphoffset
        '
        Me.graphoffset.Location = New System.Drawing.Point(283, 270)
        Me.graphoffset.Name = "graphoffset"
        Me.graphoffset.Size = New System.Drawing.Size(100, 20)
        Me.graphoffset.TabIndex = 99
        Me.graphoffset.Text = "0"
        Me.graphoffset.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 273)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 98
        Me.Label2.Text = "Graph scale:"
        Me.Label2.Visible = False
        '
        'graphscale
        '
        Me.graphscale.Location = New System.Drawing.Point(106, 270)
        Me.graphscale.Name = "graphscale"
        Me.graphscale.Size = New System.Drawing.Size(100, 20)
        Me.graphscale.TabIndex = 97
        Me.graphscale.Text = "2147483392"
        Me.graphscale.Visible = False
        '
        'ADC4
        '
        Me.ADC4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ADC4.Location = New System.Drawing.Point(289, 513)
        Me.ADC4.Name = "ADC4"
        Me.ADC4.Size = New System.Drawing.Size(80, 20)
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
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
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
        Me.ADC3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ADC3.Location = New System.Drawing.Point(203, 513)
        Me.ADC3.Name = "ADC3"
        Me.ADC3.Size = New System.Drawing.Size(80, 20)
        Me.ADC3.TabIndex = 92
        Me.ADC3.Text = "adc 3"
        Me.ADC3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ADC2
        '
        Me.ADC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ADC2.Location = New System.Drawing.Point(117, 513)
        Me.ADC2.Name = "ADC2"
        Me.ADC2.Size = New System.Drawing.Size(80, 20)
        Me.ADC2.TabIndex = 91
        Me.ADC2.Text = "adc 2"
        Me.ADC2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ADC1
        '
        Me.ADC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ADC1.Location = New System.Drawing.Point(31, 513)
        Me.ADC1.Name = "ADC1"
        Me.ADC1.Size = New System.Drawing.Size(80, 23)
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
        Me.headline.Size = New System.Drawing.Size(160, 16)
        Me.headline.TabIndex = 88
        Me.headline.Text = "4..20 mA / 0..10 V Interface"
        '
        'TimerReadMA20
        '
        Me.TimerReadMA20.Interval = 50
        '
        '_4_20ma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MA20SettingsPanel)
        Me.Name = "_4_20ma"
        Me.Size = New System.Drawing.Size(592, 660)
        Me.MA20SettingsPanel.ResumeLayout(False)
        Me.MA20SettingsPanel.PerformLayout()
        CType(Me.Chart_ADC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MA20SettingsPanel As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DiffSingle As System.Windows.Forms.ComboBox
    Friend WithEvents Gain4 As System.Windows.Forms.ComboBox
    Friend WithEvents Gain3 As System.Windows.Forms.ComboBox
    Friend WithEvents Gain2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Gain1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Sampling As System.Windows.Forms.ComboBox
    Friend WithEvents WriteConfig As System.Windows.Forms.Button
    Friend WithEvents ReadConfig As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents StreamTo As System.Windows.Forms.Label
    Friend WithEvents ComboStream As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents graphoffset As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents graphscale As System.Windows.Forms.TextBox
    Friend WithEvents ADC4 As System.Windows.Forms.Label
    Friend WithEvents Chart_ADC As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ADC3 As System.Windows.Forms.Label
    Friend WithEvents ADC2 As System.Windows.Forms.Label
    Friend WithEvents ADC1 As System.Windows.Forms.Label
    Friend WithEvents headline As System.Windows.Forms.Label
    Friend WithEvents TimerGUI As System.Windows.Forms.Timer
    Friend WithEvents TimerReadMA20 As System.Windows.Forms.Timer

End Class
