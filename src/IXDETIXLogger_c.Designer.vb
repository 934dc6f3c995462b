<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IXDETIXLogger_c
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
        Me.IXDETIX_Log_Panel = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Curbside = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.buzzer = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.compo_kmh = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.displaydir = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.forwarddir = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.bargraph = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.VerifyZdrive = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CaliZdrive = New System.Windows.Forms.Button()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CalibrationTilt = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CalibrationDriveIn = New System.Windows.Forms.Button()
        Me.UpdateFW = New System.Windows.Forms.Label()
        Me.Help = New System.Windows.Forms.Button()
        Me.progress = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.FileStyle = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextTestplan = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextDriverID = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextLoggerID = New System.Windows.Forms.TextBox()
        Me.TextDriver = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.limit_long = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.limit_lat = New System.Windows.Forms.TextBox()
        Me.WriteConfig = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboProt = New System.Windows.Forms.ComboBox()
        Me.ReadConfig = New System.Windows.Forms.Button()
        Me.headline = New System.Windows.Forms.Label()
        Me.TimerGUI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerGUITilt = New System.Windows.Forms.Timer(Me.components)
        Me.Label30 = New System.Windows.Forms.Label()
        Me.limit_speed = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.IXDETIX_Log_Panel.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'IXDETIX_Log_Panel
        '
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Label31)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.limit_speed)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Label30)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Label29)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Curbside)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.TabControl1)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.UpdateFW)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Help)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.progress)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Label22)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.FileStyle)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Label5)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Label2)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.TextTestplan)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Label4)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.TextDriverID)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Label3)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.TextLoggerID)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.TextDriver)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Label1)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Label10)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Label9)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.limit_long)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Label8)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Label7)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.limit_lat)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.WriteConfig)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.Label6)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.ComboProt)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.ReadConfig)
        Me.IXDETIX_Log_Panel.Controls.Add(Me.headline)
        Me.IXDETIX_Log_Panel.Location = New System.Drawing.Point(40, 26)
        Me.IXDETIX_Log_Panel.Name = "IXDETIX_Log_Panel"
        Me.IXDETIX_Log_Panel.Size = New System.Drawing.Size(380, 591)
        Me.IXDETIX_Log_Panel.TabIndex = 91
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(26, 310)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(88, 13)
        Me.Label29.TabIndex = 177
        Me.Label29.Text = "Curbstone Mode:"
        '
        'Curbside
        '
        Me.Curbside.AutoSize = True
        Me.Curbside.Location = New System.Drawing.Point(117, 310)
        Me.Curbside.Name = "Curbside"
        Me.Curbside.Size = New System.Drawing.Size(61, 17)
        Me.Curbside.TabIndex = 176
        Me.Curbside.Text = "(on/off)"
        Me.Curbside.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(6, 336)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(371, 203)
        Me.TabControl1.TabIndex = 92
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.buzzer)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.compo_kmh)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.displaydir)
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.forwarddir)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.bargraph)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(363, 177)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Logger settings"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(0, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(182, 13)
        Me.Label17.TabIndex = 153
        Me.Label17.Text = "Display and logger mounting settings:"
        '
        'buzzer
        '
        Me.buzzer.AutoSize = True
        Me.buzzer.Location = New System.Drawing.Point(273, 42)
        Me.buzzer.Name = "buzzer"
        Me.buzzer.Size = New System.Drawing.Size(61, 17)
        Me.buzzer.TabIndex = 139
        Me.buzzer.Text = "(on/off)"
        Me.buzzer.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 142
        Me.Label11.Text = "Unit setting"
        '
        'compo_kmh
        '
        Me.compo_kmh.FormattingEnabled = True
        Me.compo_kmh.Items.AddRange(New Object() {"km/h", "miles/h"})
        Me.compo_kmh.Location = New System.Drawing.Point(84, 40)
        Me.compo_kmh.Name = "compo_kmh"
        Me.compo_kmh.Size = New System.Drawing.Size(62, 21)
        Me.compo_kmh.TabIndex = 150
        Me.compo_kmh.Text = "km/h"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Enabled = False
        Me.Label16.Location = New System.Drawing.Point(4, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 151
        Me.Label16.Text = "Bargraph (lat.)"
        '
        'displaydir
        '
        Me.displaydir.Enabled = False
        Me.displaydir.FormattingEnabled = True
        Me.displaydir.Items.AddRange(New Object() {"X", "Y", "Z", "X inv", "Y inv", "Z inv"})
        Me.displaydir.Location = New System.Drawing.Point(85, 66)
        Me.displaydir.Name = "displaydir"
        Me.displaydir.Size = New System.Drawing.Size(61, 21)
        Me.displaydir.TabIndex = 152
        Me.displaydir.Text = "X"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(310, 3)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(47, 17)
        Me.CheckBox1.TabIndex = 175
        Me.CheckBox1.Text = "= on"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(217, 43)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(42, 13)
        Me.Label18.TabIndex = 154
        Me.Label18.Text = "Buzzer:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Enabled = False
        Me.Label19.Location = New System.Drawing.Point(151, 68)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(47, 13)
        Me.Label19.TabIndex = 155
        Me.Label19.Text = "direction"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Enabled = False
        Me.Label27.Location = New System.Drawing.Point(9, 140)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(122, 13)
        Me.Label27.TabIndex = 173
        Me.Label27.Text = "by ""calibration process"")"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Enabled = False
        Me.Label21.Location = New System.Drawing.Point(4, 95)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 13)
        Me.Label21.TabIndex = 156
        Me.Label21.Text = "Forward (long.)"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Enabled = False
        Me.Label26.Location = New System.Drawing.Point(4, 123)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(147, 13)
        Me.Label26.TabIndex = 172
        Me.Label26.Text = "(direction settings determined "
        '
        'forwarddir
        '
        Me.forwarddir.Enabled = False
        Me.forwarddir.FormattingEnabled = True
        Me.forwarddir.Items.AddRange(New Object() {"X", "Y", "Z", "X inv", "Y inv", "Z inv"})
        Me.forwarddir.Location = New System.Drawing.Point(84, 92)
        Me.forwarddir.Name = "forwarddir"
        Me.forwarddir.Size = New System.Drawing.Size(61, 21)
        Me.forwarddir.TabIndex = 157
        Me.forwarddir.Text = "X"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(217, 68)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 13)
        Me.Label25.TabIndex = 171
        Me.Label25.Text = "Bargraph:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Enabled = False
        Me.Label20.Location = New System.Drawing.Point(149, 95)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 13)
        Me.Label20.TabIndex = 158
        Me.Label20.Text = "direction"
        '
        'bargraph
        '
        Me.bargraph.AutoSize = True
        Me.bargraph.Location = New System.Drawing.Point(273, 67)
        Me.bargraph.Name = "bargraph"
        Me.bargraph.Size = New System.Drawing.Size(61, 17)
        Me.bargraph.TabIndex = 170
        Me.bargraph.Text = "(on/off)"
        Me.bargraph.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.VerifyZdrive)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.TextBox6)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.CaliZdrive)
        Me.TabPage2.Controls.Add(Me.TextBox5)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.TextBox7)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.CalibrationTilt)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.CalibrationDriveIn)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(363, 177)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Mounting calibration"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(182, 82)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 182
        Me.Button4.Text = "Verify only"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'VerifyZdrive
        '
        Me.VerifyZdrive.Location = New System.Drawing.Point(98, 82)
        Me.VerifyZdrive.Name = "VerifyZdrive"
        Me.VerifyZdrive.Size = New System.Drawing.Size(75, 23)
        Me.VerifyZdrive.TabIndex = 181
        Me.VerifyZdrive.Text = "Verify only"
        Me.VerifyZdrive.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 12)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(173, 13)
        Me.Label23.TabIndex = 162
        Me.Label23.Text = "Calibration mounting angle position:"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(274, 82)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 180
        Me.Button3.Text = "Restart"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'TextBox6
        '
        Me.TextBox6.Enabled = False
        Me.TextBox6.Location = New System.Drawing.Point(137, 131)
        Me.TextBox6.MaxLength = 10
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(45, 20)
        Me.TextBox6.TabIndex = 143
        Me.TextBox6.Text = "0"
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Enabled = False
        Me.Label14.Location = New System.Drawing.Point(6, 134)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 13)
        Me.Label14.TabIndex = 144
        Me.Label14.Text = "Mounting rotation (x, y, z):"
        '
        'CaliZdrive
        '
        Me.CaliZdrive.Location = New System.Drawing.Point(98, 56)
        Me.CaliZdrive.Name = "CaliZdrive"
        Me.CaliZdrive.Size = New System.Drawing.Size(75, 23)
        Me.CaliZdrive.TabIndex = 178
        Me.CaliZdrive.Text = "Calibrate"
        Me.CaliZdrive.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.Enabled = False
        Me.TextBox5.Location = New System.Drawing.Point(188, 131)
        Me.TextBox5.MaxLength = 10
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(45, 20)
        Me.TextBox5.TabIndex = 146
        Me.TextBox5.Text = "0"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(98, 38)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(84, 13)
        Me.Label28.TabIndex = 177
        Me.Label28.Text = """Z"" via Drive-In "
        '
        'TextBox7
        '
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New System.Drawing.Point(239, 131)
        Me.TextBox7.MaxLength = 10
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(45, 20)
        Me.TextBox7.TabIndex = 148
        Me.TextBox7.Text = "0"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(2, 82)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 176
        Me.Button2.Text = "Verify only"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CalibrationTilt
        '
        Me.CalibrationTilt.Location = New System.Drawing.Point(182, 56)
        Me.CalibrationTilt.Name = "CalibrationTilt"
        Me.CalibrationTilt.Size = New System.Drawing.Size(75, 23)
        Me.CalibrationTilt.TabIndex = 161
        Me.CalibrationTilt.Text = "Calibrate"
        Me.CalibrationTilt.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(188, 38)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(62, 13)
        Me.Label24.TabIndex = 163
        Me.Label24.Text = """Z"" via 'Tilt'"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(274, 38)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 13)
        Me.Label15.TabIndex = 169
        Me.Label15.Text = "current process"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(4, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 13)
        Me.Label12.TabIndex = 165
        Me.Label12.Text = "Alignment ""XY"" "
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(274, 56)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 168
        Me.Button1.Text = "Confirm"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Enabled = False
        Me.Label13.Location = New System.Drawing.Point(290, 134)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 13)
        Me.Label13.TabIndex = 166
        Me.Label13.Text = "Degree"
        '
        'CalibrationDriveIn
        '
        Me.CalibrationDriveIn.Location = New System.Drawing.Point(2, 56)
        Me.CalibrationDriveIn.Name = "CalibrationDriveIn"
        Me.CalibrationDriveIn.Size = New System.Drawing.Size(75, 23)
        Me.CalibrationDriveIn.TabIndex = 167
        Me.CalibrationDriveIn.Text = "Calibrate"
        Me.CalibrationDriveIn.UseVisualStyleBackColor = True
        '
        'UpdateFW
        '
        Me.UpdateFW.AutoSize = True
        Me.UpdateFW.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateFW.ForeColor = System.Drawing.Color.Red
        Me.UpdateFW.Location = New System.Drawing.Point(94, 28)
        Me.UpdateFW.Name = "UpdateFW"
        Me.UpdateFW.Size = New System.Drawing.Size(190, 25)
        Me.UpdateFW.TabIndex = 179
        Me.UpdateFW.Text = "Update Firmware"
        Me.UpdateFW.Visible = False
        '
        'Help
        '
        Me.Help.Location = New System.Drawing.Point(302, 3)
        Me.Help.Name = "Help"
        Me.Help.Size = New System.Drawing.Size(75, 23)
        Me.Help.TabIndex = 174
        Me.Help.Text = "Help >>"
        Me.Help.UseVisualStyleBackColor = True
        '
        'progress
        '
        Me.progress.AutoSize = True
        Me.progress.Location = New System.Drawing.Point(160, 434)
        Me.progress.Name = "progress"
        Me.progress.Size = New System.Drawing.Size(10, 13)
        Me.progress.TabIndex = 164
        Me.progress.Text = "."
        Me.progress.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(26, 284)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 13)
        Me.Label22.TabIndex = 160
        Me.Label22.Text = "File style:"
        Me.Label22.Visible = False
        '
        'FileStyle
        '
        Me.FileStyle.FormattingEnabled = True
        Me.FileStyle.Items.AddRange(New Object() {"IXDETIX Text", "DRARERIA20", "CONTI 4.1"})
        Me.FileStyle.Location = New System.Drawing.Point(106, 281)
        Me.FileStyle.Name = "FileStyle"
        Me.FileStyle.Size = New System.Drawing.Size(117, 21)
        Me.FileStyle.TabIndex = 159
        Me.FileStyle.Text = "One file"
        Me.FileStyle.Visible = False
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
        Me.Label2.Location = New System.Drawing.Point(3, 203)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 140
        Me.Label2.Text = "Logger settings:"
        '
        'TextTestplan
        '
        Me.TextTestplan.Location = New System.Drawing.Point(105, 117)
        Me.TextTestplan.MaxLength = 32
        Me.TextTestplan.Name = "TextTestplan"
        Me.TextTestplan.Size = New System.Drawing.Size(188, 20)
        Me.TextTestplan.TabIndex = 138
        Me.TextTestplan.Text = "testplan 0101"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 137
        Me.Label4.Text = "Testplan:"
        '
        'TextDriverID
        '
        Me.TextDriverID.Location = New System.Drawing.Point(105, 88)
        Me.TextDriverID.MaxLength = 32
        Me.TextDriverID.Name = "TextDriverID"
        Me.TextDriverID.Size = New System.Drawing.Size(188, 20)
        Me.TextDriverID.TabIndex = 136
        Me.TextDriverID.Text = "1234567890"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "Driver's ID:"
        '
        'TextLoggerID
        '
        Me.TextLoggerID.Location = New System.Drawing.Point(106, 226)
        Me.TextLoggerID.MaxLength = 32
        Me.TextLoggerID.Name = "TextLoggerID"
        Me.TextLoggerID.Size = New System.Drawing.Size(188, 20)
        Me.TextLoggerID.TabIndex = 134
        Me.TextLoggerID.Text = "IXDETIX0000"
        '
        'TextDriver
        '
        Me.TextDriver.Location = New System.Drawing.Point(105, 62)
        Me.TextDriver.MaxLength = 32
        Me.TextDriver.Name = "TextDriver"
        Me.TextDriver.Size = New System.Drawing.Size(188, 20)
        Me.TextDriver.TabIndex = 133
        Me.TextDriver.Text = "Testdriver"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 132
        Me.Label1.Text = "Driver's name:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(26, 229)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 130
        Me.Label10.Text = "Logger ID:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(281, 146)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 129
        Me.Label9.Text = "longitudinal"
        '
        'limit_long
        '
        Me.limit_long.Location = New System.Drawing.Point(219, 143)
        Me.limit_long.MaxLength = 10
        Me.limit_long.Name = "limit_long"
        Me.limit_long.Size = New System.Drawing.Size(60, 20)
        Me.limit_long.TabIndex = 127
        Me.limit_long.Text = "500"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(168, 146)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 126
        Me.Label8.Text = "lateral"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(26, 146)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 125
        Me.Label7.Text = "G-Limits (mG):"
        '
        'limit_lat
        '
        Me.limit_lat.Location = New System.Drawing.Point(106, 143)
        Me.limit_lat.MaxLength = 10
        Me.limit_lat.Name = "limit_lat"
        Me.limit_lat.Size = New System.Drawing.Size(60, 20)
        Me.limit_lat.TabIndex = 124
        Me.limit_lat.Text = "500"
        '
        'WriteConfig
        '
        Me.WriteConfig.Location = New System.Drawing.Point(293, 551)
        Me.WriteConfig.Name = "WriteConfig"
        Me.WriteConfig.Size = New System.Drawing.Size(75, 23)
        Me.WriteConfig.TabIndex = 123
        Me.WriteConfig.Text = "Write Config"
        Me.WriteConfig.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(26, 257)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 13)
        Me.Label6.TabIndex = 119
        Me.Label6.Text = "Storage format:"
        '
        'ComboProt
        '
        Me.ComboProt.FormattingEnabled = True
        Me.ComboProt.Items.AddRange(New Object() {"IXDETIX Text", "DRARERIA 2.0", "CONTI 4.1"})
        Me.ComboProt.Location = New System.Drawing.Point(106, 254)
        Me.ComboProt.Name = "ComboProt"
        Me.ComboProt.Size = New System.Drawing.Size(117, 21)
        Me.ComboProt.TabIndex = 118
        Me.ComboProt.Text = "IXDETIX Binary"
        '
        'ReadConfig
        '
        Me.ReadConfig.Location = New System.Drawing.Point(212, 551)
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
        Me.headline.Size = New System.Drawing.Size(159, 16)
        Me.headline.TabIndex = 88
        Me.headline.Text = "R117 Logger and Display"
        '
        'TimerGUI
        '
        Me.TimerGUI.Interval = 500
        '
        'TimerGUITilt
        '
        Me.TimerGUITilt.Interval = 700
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(26, 173)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(62, 13)
        Me.Label30.TabIndex = 180
        Me.Label30.Text = "Speed Limit"
        '
        'limit_speed
        '
        Me.limit_speed.Location = New System.Drawing.Point(105, 170)
        Me.limit_speed.MaxLength = 10
        Me.limit_speed.Name = "limit_speed"
        Me.limit_speed.Size = New System.Drawing.Size(60, 20)
        Me.limit_speed.TabIndex = 181
        Me.limit_speed.Text = "130"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(168, 173)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(77, 13)
        Me.Label31.TabIndex = 182
        Me.Label31.Text = "km/h ( 0 = off )"
        '
        'IXDETIXLogger_c
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.IXDETIX_Log_Panel)
        Me.Name = "IXDETIXLogger_c"
        Me.Size = New System.Drawing.Size(546, 651)
        Me.IXDETIX_Log_Panel.ResumeLayout(False)
        Me.IXDETIX_Log_Panel.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IXDETIX_Log_Panel As System.Windows.Forms.Panel
    Friend WithEvents limit_lat As System.Windows.Forms.TextBox
    Friend WithEvents WriteConfig As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboProt As System.Windows.Forms.ComboBox
    Friend WithEvents ReadConfig As System.Windows.Forms.Button
    Friend WithEvents headline As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents limit_long As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextLoggerID As System.Windows.Forms.TextBox
    Friend WithEvents TextDriver As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextTestplan As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextDriverID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents buzzer As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TimerGUI As System.Windows.Forms.Timer
    Friend WithEvents compo_kmh As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents displaydir As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents forwarddir As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents FileStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CalibrationTilt As System.Windows.Forms.Button
    Friend WithEvents TimerGUITilt As System.Windows.Forms.Timer
    Friend WithEvents progress As System.Windows.Forms.Label
    Friend WithEvents CalibrationDriveIn As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents bargraph As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Help As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CaliZdrive As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents UpdateFW As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents VerifyZdrive As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Curbside As System.Windows.Forms.CheckBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents limit_speed As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
End Class
