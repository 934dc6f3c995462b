<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TestForm
    Inherits Global.System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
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
    Private components As Global.System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.System_LogPanel = New Global.System.Windows.Forms.Panel()
        Me.TabControl1 = New Global.System.Windows.Forms.TabControl()
        Me.Custom = New Global.System.Windows.Forms.TabPage()
        Me.Panel4 = New Global.System.Windows.Forms.Panel()
        Me.SysLogPG8581 = New Global.System.Windows.Forms.TrackBar()
        Me.TextPG8581 = New Global.System.Windows.Forms.Label()
        Me.User = New Global.System.Windows.Forms.TabPage()
        Me.Panel13 = New Global.System.Windows.Forms.Panel()
        Me.SysLogStore = New Global.System.Windows.Forms.TrackBar()
        Me.TextStore = New Global.System.Windows.Forms.Label()
        Me.Panel12 = New Global.System.Windows.Forms.Panel()
        Me.SysLogProc = New Global.System.Windows.Forms.TrackBar()
        Me.TextProc = New Global.System.Windows.Forms.Label()
        Me.Panel11 = New Global.System.Windows.Forms.Panel()
        Me.SysLogColl = New Global.System.Windows.Forms.TrackBar()
        Me.TextColl = New Global.System.Windows.Forms.Label()
        Me.Interfaces = New Global.System.Windows.Forms.TabPage()
        Me.Panel22 = New Global.System.Windows.Forms.Panel()
        Me.TrackBar10 = New Global.System.Windows.Forms.TrackBar()
        Me.Textna = New Global.System.Windows.Forms.Label()
        Me.Panel21 = New Global.System.Windows.Forms.Panel()
        Me.SysLogUSBH = New Global.System.Windows.Forms.TrackBar()
        Me.TextUSBH = New Global.System.Windows.Forms.Label()
        Me.Panel20 = New Global.System.Windows.Forms.Panel()
        Me.SysLogsFlash = New Global.System.Windows.Forms.TrackBar()
        Me.TextsFlash = New Global.System.Windows.Forms.Label()
        Me.Panel19 = New Global.System.Windows.Forms.Panel()
        Me.SysLogModemLL = New Global.System.Windows.Forms.TrackBar()
        Me.TextModemLL = New Global.System.Windows.Forms.Label()
        Me.Panel18 = New Global.System.Windows.Forms.Panel()
        Me.SysLogGS2100FWU = New Global.System.Windows.Forms.TrackBar()
        Me.TextGS2100FWU = New Global.System.Windows.Forms.Label()
        Me.Panel17 = New Global.System.Windows.Forms.Panel()
        Me.SysLogGS2100 = New Global.System.Windows.Forms.TrackBar()
        Me.TextGS2100 = New Global.System.Windows.Forms.Label()
        Me.Panel16 = New Global.System.Windows.Forms.Panel()
        Me.SysLogEvLoop = New Global.System.Windows.Forms.TrackBar()
        Me.TextEVLoop = New Global.System.Windows.Forms.Label()
        Me.Panel15 = New Global.System.Windows.Forms.Panel()
        Me.SysLogENC = New Global.System.Windows.Forms.TrackBar()
        Me.TextENC = New Global.System.Windows.Forms.Label()
        Me.Panel14 = New Global.System.Windows.Forms.Panel()
        Me.SysLogCAN = New Global.System.Windows.Forms.TrackBar()
        Me.TextCAN = New Global.System.Windows.Forms.Label()
        Me.System = New Global.System.Windows.Forms.TabPage()
        Me.Panel10 = New Global.System.Windows.Forms.Panel()
        Me.TrackBar5 = New Global.System.Windows.Forms.TrackBar()
        Me.Label10 = New Global.System.Windows.Forms.Label()
        Me.Panel9 = New Global.System.Windows.Forms.Panel()
        Me.SysLogIPerf = New Global.System.Windows.Forms.TrackBar()
        Me.TextIPerf = New Global.System.Windows.Forms.Label()
        Me.Panel8 = New Global.System.Windows.Forms.Panel()
        Me.SysLogDayTime = New Global.System.Windows.Forms.TrackBar()
        Me.TextDayTime = New Global.System.Windows.Forms.Label()
        Me.Panel7 = New Global.System.Windows.Forms.Panel()
        Me.SysLogMilRaw = New Global.System.Windows.Forms.TrackBar()
        Me.TextMilRaw = New Global.System.Windows.Forms.Label()
        Me.Panel6 = New Global.System.Windows.Forms.Panel()
        Me.SysLogSNTP = New Global.System.Windows.Forms.TrackBar()
        Me.TextSNTP = New Global.System.Windows.Forms.Label()
        Me.Panel5 = New Global.System.Windows.Forms.Panel()
        Me.SysLogModem = New Global.System.Windows.Forms.TrackBar()
        Me.TextModem = New Global.System.Windows.Forms.Label()
        Me.Panel1 = New Global.System.Windows.Forms.Panel()
        Me.SysLogMainLoop = New Global.System.Windows.Forms.TrackBar()
        Me.TextMain = New Global.System.Windows.Forms.Label()
        Me.Panel3 = New Global.System.Windows.Forms.Panel()
        Me.SysLogLwIP = New Global.System.Windows.Forms.TrackBar()
        Me.TextLwIP = New Global.System.Windows.Forms.Label()
        Me.Panel2 = New Global.System.Windows.Forms.Panel()
        Me.SysLogSlog = New Global.System.Windows.Forms.TrackBar()
        Me.TextSlog = New Global.System.Windows.Forms.Label()
        Me.SystemLogVersion = New Global.System.Windows.Forms.Label()
        Me.SysLog_Read = New Global.System.Windows.Forms.Button()
        Me.SysLog_Save = New Global.System.Windows.Forms.Button()
        Me.Label1 = New Global.System.Windows.Forms.Label()
        Me.SysLogfromDataStorage = New Global.System.Windows.Forms.CheckBox()
        Me.SystemLogtoNet = New Global.System.Windows.Forms.CheckBox()
        Me.SystemLogtoBShell = New Global.System.Windows.Forms.CheckBox()
        Me.SysLogfromDataProc = New Global.System.Windows.Forms.CheckBox()
        Me.SystemLogtoShell = New Global.System.Windows.Forms.CheckBox()
        Me.SysLogfromSpare2 = New Global.System.Windows.Forms.CheckBox()
        Me.SysLogOnOff = New Global.System.Windows.Forms.CheckBox()
        Me.SysLogfromSpare1 = New Global.System.Windows.Forms.CheckBox()
        Me.SystemLogtoFile = New Global.System.Windows.Forms.CheckBox()
        Me.System_LogPanel.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Custom.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.SysLogPG8581, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.User.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.SysLogStore, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        CType(Me.SysLogProc, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        CType(Me.SysLogColl, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Interfaces.SuspendLayout()
        Me.Panel22.SuspendLayout()
        CType(Me.TrackBar10, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel21.SuspendLayout()
        CType(Me.SysLogUSBH, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel20.SuspendLayout()
        CType(Me.SysLogsFlash, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        CType(Me.SysLogModemLL, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel18.SuspendLayout()
        CType(Me.SysLogGS2100FWU, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        CType(Me.SysLogGS2100, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel16.SuspendLayout()
        CType(Me.SysLogEvLoop, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        CType(Me.SysLogENC, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        CType(Me.SysLogCAN, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.System.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.TrackBar5, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        CType(Me.SysLogIPerf, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.SysLogDayTime, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.SysLogMilRaw, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.SysLogSNTP, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.SysLogModem, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.SysLogMainLoop, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.SysLogLwIP, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.SysLogSlog, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'System_LogPanel
        '
        Me.System_LogPanel.Controls.Add(Me.TabControl1)
        Me.System_LogPanel.Controls.Add(Me.SystemLogVersion)
        Me.System_LogPanel.Controls.Add(Me.SysLog_Read)
        Me.System_LogPanel.Controls.Add(Me.SysLog_Save)
        Me.System_LogPanel.Controls.Add(Me.Label1)
        Me.System_LogPanel.Controls.Add(Me.SysLogfromDataStorage)
        Me.System_LogPanel.Controls.Add(Me.SystemLogtoNet)
        Me.System_LogPanel.Controls.Add(Me.SystemLogtoBShell)
        Me.System_LogPanel.Controls.Add(Me.SysLogfromDataProc)
        Me.System_LogPanel.Controls.Add(Me.SystemLogtoShell)
        Me.System_LogPanel.Controls.Add(Me.SysLogfromSpare2)
        Me.System_LogPanel.Controls.Add(Me.SysLogOnOff)
        Me.System_LogPanel.Controls.Add(Me.SysLogfromSpare1)
        Me.System_LogPanel.Controls.Add(Me.SystemLogtoFile)
        Me.System_LogPanel.Location = New Global.System.Drawing.Point(29, 25)
        Me.System_LogPanel.Name = "System_LogPanel"
        Me.System_LogPanel.Size = New Global.System.Drawing.Size(355, 578)
        Me.System_LogPanel.TabIndex = 88
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Custom)
        Me.TabControl1.Controls.Add(Me.User)
        Me.TabControl1.Controls.Add(Me.Interfaces)
        Me.TabControl1.Controls.Add(Me.System)
        Me.TabControl1.Location = New Global.System.Drawing.Point(12, 142)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New Global.System.Drawing.Size(330, 328)
        Me.TabControl1.TabIndex = 143
        '
        'Custom
        '
        Me.Custom.Controls.Add(Me.Panel4)
        Me.Custom.Location = New Global.System.Drawing.Point(4, 22)
        Me.Custom.Name = "Custom"
        Me.Custom.Padding = New Global.System.Windows.Forms.Padding(3)
        Me.Custom.Size = New Global.System.Drawing.Size(322, 302)
        Me.Custom.TabIndex = 1
        Me.Custom.Text = "Custom"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.SysLogPG8581)
        Me.Panel4.Controls.Add(Me.TextPG8581)
        Me.Panel4.Location = New Global.System.Drawing.Point(6, 9)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel4.TabIndex = 143
        '
        'SysLogPG8581
        '
        Me.SysLogPG8581.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogPG8581.Maximum = 8
        Me.SysLogPG8581.Minimum = -1
        Me.SysLogPG8581.Name = "SysLogPG8581"
        Me.SysLogPG8581.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogPG8581.TabIndex = 133
        '
        'TextPG8581
        '
        Me.TextPG8581.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextPG8581.Name = "TextPG8581"
        Me.TextPG8581.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextPG8581.TabIndex = 134
        Me.TextPG8581.Text = "PG8581"
        '
        'User
        '
        Me.User.Controls.Add(Me.Panel13)
        Me.User.Controls.Add(Me.Panel12)
        Me.User.Controls.Add(Me.Panel11)
        Me.User.Location = New Global.System.Drawing.Point(4, 22)
        Me.User.Name = "User"
        Me.User.Padding = New Global.System.Windows.Forms.Padding(3)
        Me.User.Size = New Global.System.Drawing.Size(322, 302)
        Me.User.TabIndex = 2
        Me.User.Text = "User"
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.SysLogStore)
        Me.Panel13.Controls.Add(Me.TextStore)
        Me.Panel13.Location = New Global.System.Drawing.Point(210, 6)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel13.TabIndex = 142
        '
        'SysLogStore
        '
        Me.SysLogStore.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogStore.Maximum = 8
        Me.SysLogStore.Minimum = -1
        Me.SysLogStore.Name = "SysLogStore"
        Me.SysLogStore.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogStore.TabIndex = 133
        '
        'TextStore
        '
        Me.TextStore.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextStore.Name = "TextStore"
        Me.TextStore.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextStore.TabIndex = 134
        Me.TextStore.Text = "Data Storage"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.SysLogProc)
        Me.Panel12.Controls.Add(Me.TextProc)
        Me.Panel12.Location = New Global.System.Drawing.Point(108, 6)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel12.TabIndex = 142
        '
        'SysLogProc
        '
        Me.SysLogProc.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogProc.Maximum = 8
        Me.SysLogProc.Minimum = -1
        Me.SysLogProc.Name = "SysLogProc"
        Me.SysLogProc.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogProc.TabIndex = 133
        '
        'TextProc
        '
        Me.TextProc.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextProc.Name = "TextProc"
        Me.TextProc.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextProc.TabIndex = 134
        Me.TextProc.Text = "Data Process"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.SysLogColl)
        Me.Panel11.Controls.Add(Me.TextColl)
        Me.Panel11.Location = New Global.System.Drawing.Point(6, 6)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel11.TabIndex = 141
        '
        'SysLogColl
        '
        Me.SysLogColl.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogColl.Maximum = 8
        Me.SysLogColl.Minimum = -1
        Me.SysLogColl.Name = "SysLogColl"
        Me.SysLogColl.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogColl.TabIndex = 133
        '
        'TextColl
        '
        Me.TextColl.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextColl.Name = "TextColl"
        Me.TextColl.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextColl.TabIndex = 134
        Me.TextColl.Text = "Data Collection"
        '
        'Interfaces
        '
        Me.Interfaces.Controls.Add(Me.Panel22)
        Me.Interfaces.Controls.Add(Me.Panel21)
        Me.Interfaces.Controls.Add(Me.Panel20)
        Me.Interfaces.Controls.Add(Me.Panel19)
        Me.Interfaces.Controls.Add(Me.Panel18)
        Me.Interfaces.Controls.Add(Me.Panel17)
        Me.Interfaces.Controls.Add(Me.Panel16)
        Me.Interfaces.Controls.Add(Me.Panel15)
        Me.Interfaces.Controls.Add(Me.Panel14)
        Me.Interfaces.Location = New Global.System.Drawing.Point(4, 22)
        Me.Interfaces.Name = "Interfaces"
        Me.Interfaces.Padding = New Global.System.Windows.Forms.Padding(3)
        Me.Interfaces.Size = New Global.System.Drawing.Size(322, 302)
        Me.Interfaces.TabIndex = 3
        Me.Interfaces.Text = "Interfaces"
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.TrackBar10)
        Me.Panel22.Controls.Add(Me.Textna)
        Me.Panel22.Location = New Global.System.Drawing.Point(210, 154)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel22.TabIndex = 141
        '
        'TrackBar10
        '
        Me.TrackBar10.Location = New Global.System.Drawing.Point(5, 20)
        Me.TrackBar10.Maximum = 8
        Me.TrackBar10.Minimum = -1
        Me.TrackBar10.Name = "TrackBar10"
        Me.TrackBar10.Size = New Global.System.Drawing.Size(87, 45)
        Me.TrackBar10.TabIndex = 133
        '
        'Textna
        '
        Me.Textna.Location = New Global.System.Drawing.Point(8, 4)
        Me.Textna.Name = "Textna"
        Me.Textna.Size = New Global.System.Drawing.Size(83, 13)
        Me.Textna.TabIndex = 134
        Me.Textna.Text = "./."
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.SysLogUSBH)
        Me.Panel21.Controls.Add(Me.TextUSBH)
        Me.Panel21.Location = New Global.System.Drawing.Point(108, 154)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel21.TabIndex = 141
        '
        'SysLogUSBH
        '
        Me.SysLogUSBH.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogUSBH.Maximum = 8
        Me.SysLogUSBH.Minimum = -1
        Me.SysLogUSBH.Name = "SysLogUSBH"
        Me.SysLogUSBH.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogUSBH.TabIndex = 133
        '
        'TextUSBH
        '
        Me.TextUSBH.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextUSBH.Name = "TextUSBH"
        Me.TextUSBH.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextUSBH.TabIndex = 134
        Me.TextUSBH.Text = "USB Host"
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.SysLogsFlash)
        Me.Panel20.Controls.Add(Me.TextsFlash)
        Me.Panel20.Location = New Global.System.Drawing.Point(6, 154)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel20.TabIndex = 144
        '
        'SysLogsFlash
        '
        Me.SysLogsFlash.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogsFlash.Maximum = 8
        Me.SysLogsFlash.Minimum = -1
        Me.SysLogsFlash.Name = "SysLogsFlash"
        Me.SysLogsFlash.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogsFlash.TabIndex = 133
        '
        'TextsFlash
        '
        Me.TextsFlash.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextsFlash.Name = "TextsFlash"
        Me.TextsFlash.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextsFlash.TabIndex = 134
        Me.TextsFlash.Text = "Serial Flash"
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.SysLogModemLL)
        Me.Panel19.Controls.Add(Me.TextModemLL)
        Me.Panel19.Location = New Global.System.Drawing.Point(210, 80)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel19.TabIndex = 141
        '
        'SysLogModemLL
        '
        Me.SysLogModemLL.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogModemLL.Maximum = 8
        Me.SysLogModemLL.Minimum = -1
        Me.SysLogModemLL.Name = "SysLogModemLL"
        Me.SysLogModemLL.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogModemLL.TabIndex = 133
        '
        'TextModemLL
        '
        Me.TextModemLL.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextModemLL.Name = "TextModemLL"
        Me.TextModemLL.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextModemLL.TabIndex = 134
        Me.TextModemLL.Text = "Modem LL"
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.SysLogGS2100FWU)
        Me.Panel18.Controls.Add(Me.TextGS2100FWU)
        Me.Panel18.Location = New Global.System.Drawing.Point(108, 80)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel18.TabIndex = 141
        '
        'SysLogGS2100FWU
        '
        Me.SysLogGS2100FWU.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogGS2100FWU.Maximum = 8
        Me.SysLogGS2100FWU.Minimum = -1
        Me.SysLogGS2100FWU.Name = "SysLogGS2100FWU"
        Me.SysLogGS2100FWU.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogGS2100FWU.TabIndex = 133
        '
        'TextGS2100FWU
        '
        Me.TextGS2100FWU.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextGS2100FWU.Name = "TextGS2100FWU"
        Me.TextGS2100FWU.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextGS2100FWU.TabIndex = 134
        Me.TextGS2100FWU.Text = "GS2100 FWU"
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.SysLogGS2100)
        Me.Panel17.Controls.Add(Me.TextGS2100)
        Me.Panel17.Location = New Global.System.Drawing.Point(6, 80)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel17.TabIndex = 143
        '
        'SysLogGS2100
        '
        Me.SysLogGS2100.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogGS2100.Maximum = 8
        Me.SysLogGS2100.Minimum = -1
        Me.SysLogGS2100.Name = "SysLogGS2100"
        Me.SysLogGS2100.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogGS2100.TabIndex = 133
        '
        'TextGS2100
        '
        Me.TextGS2100.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextGS2100.Name = "TextGS2100"
        Me.TextGS2100.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextGS2100.TabIndex = 134
        Me.TextGS2100.Text = "GS2100"
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.SysLogEvLoop)
        Me.Panel16.Controls.Add(Me.TextEVLoop)
        Me.Panel16.Location = New Global.System.Drawing.Point(210, 6)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel16.TabIndex = 141
        '
        'SysLogEvLoop
        '
        Me.SysLogEvLoop.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogEvLoop.Maximum = 8
        Me.SysLogEvLoop.Minimum = -1
        Me.SysLogEvLoop.Name = "SysLogEvLoop"
        Me.SysLogEvLoop.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogEvLoop.TabIndex = 133
        '
        'TextEVLoop
        '
        Me.TextEVLoop.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextEVLoop.Name = "TextEVLoop"
        Me.TextEVLoop.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextEVLoop.TabIndex = 134
        Me.TextEVLoop.Text = "Event Loop"
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.SysLogENC)
        Me.Panel15.Controls.Add(Me.TextENC)
        Me.Panel15.Location = New Global.System.Drawing.Point(108, 6)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel15.TabIndex = 142
        '
        'SysLogENC
        '
        Me.SysLogENC.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogENC.Maximum = 8
        Me.SysLogENC.Minimum = -1
        Me.SysLogENC.Name = "SysLogENC"
        Me.SysLogENC.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogENC.TabIndex = 133
        '
        'TextENC
        '
        Me.TextENC.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextENC.Name = "TextENC"
        Me.TextENC.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextENC.TabIndex = 134
        Me.TextENC.Text = "ENC"
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.SysLogCAN)
        Me.Panel14.Controls.Add(Me.TextCAN)
        Me.Panel14.Location = New Global.System.Drawing.Point(6, 6)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel14.TabIndex = 141
        '
        'SysLogCAN
        '
        Me.SysLogCAN.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogCAN.Maximum = 8
        Me.SysLogCAN.Minimum = -1
        Me.SysLogCAN.Name = "SysLogCAN"
        Me.SysLogCAN.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogCAN.TabIndex = 133
        '
        'TextCAN
        '
        Me.TextCAN.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextCAN.Name = "TextCAN"
        Me.TextCAN.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextCAN.TabIndex = 134
        Me.TextCAN.Text = "CAN"
        '
        'System
        '
        Me.System.Controls.Add(Me.Panel10)
        Me.System.Controls.Add(Me.Panel9)
        Me.System.Controls.Add(Me.Panel8)
        Me.System.Controls.Add(Me.Panel7)
        Me.System.Controls.Add(Me.Panel6)
        Me.System.Controls.Add(Me.Panel5)
        Me.System.Controls.Add(Me.Panel1)
        Me.System.Controls.Add(Me.Panel3)
        Me.System.Controls.Add(Me.Panel2)
        Me.System.Location = New Global.System.Drawing.Point(4, 22)
        Me.System.Name = "System"
        Me.System.Padding = New Global.System.Windows.Forms.Padding(3)
        Me.System.Size = New Global.System.Drawing.Size(322, 302)
        Me.System.TabIndex = 0
        Me.System.Text = "System"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.TrackBar5)
        Me.Panel10.Controls.Add(Me.Label10)
        Me.Panel10.Location = New Global.System.Drawing.Point(210, 154)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel10.TabIndex = 147
        '
        'TrackBar5
        '
        Me.TrackBar5.Location = New Global.System.Drawing.Point(5, 20)
        Me.TrackBar5.Maximum = 8
        Me.TrackBar5.Minimum = -1
        Me.TrackBar5.Name = "TrackBar5"
        Me.TrackBar5.Size = New Global.System.Drawing.Size(87, 45)
        Me.TrackBar5.TabIndex = 133
        '
        'Label10
        '
        Me.Label10.Location = New Global.System.Drawing.Point(8, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New Global.System.Drawing.Size(83, 13)
        Me.Label10.TabIndex = 134
        Me.Label10.Text = "./."
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.SysLogIPerf)
        Me.Panel9.Controls.Add(Me.TextIPerf)
        Me.Panel9.Location = New Global.System.Drawing.Point(108, 154)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel9.TabIndex = 146
        '
        'SysLogIPerf
        '
        Me.SysLogIPerf.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogIPerf.Maximum = 8
        Me.SysLogIPerf.Minimum = -1
        Me.SysLogIPerf.Name = "SysLogIPerf"
        Me.SysLogIPerf.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogIPerf.TabIndex = 133
        '
        'TextIPerf
        '
        Me.TextIPerf.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextIPerf.Name = "TextIPerf"
        Me.TextIPerf.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextIPerf.TabIndex = 134
        Me.TextIPerf.Text = "IPerf"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.SysLogDayTime)
        Me.Panel8.Controls.Add(Me.TextDayTime)
        Me.Panel8.Location = New Global.System.Drawing.Point(6, 154)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel8.TabIndex = 144
        '
        'SysLogDayTime
        '
        Me.SysLogDayTime.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogDayTime.Maximum = 8
        Me.SysLogDayTime.Minimum = -1
        Me.SysLogDayTime.Name = "SysLogDayTime"
        Me.SysLogDayTime.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogDayTime.TabIndex = 133
        '
        'TextDayTime
        '
        Me.TextDayTime.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextDayTime.Name = "TextDayTime"
        Me.TextDayTime.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextDayTime.TabIndex = 134
        Me.TextDayTime.Text = "DayTime"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.SysLogMilRaw)
        Me.Panel7.Controls.Add(Me.TextMilRaw)
        Me.Panel7.Location = New Global.System.Drawing.Point(210, 80)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel7.TabIndex = 145
        '
        'SysLogMilRaw
        '
        Me.SysLogMilRaw.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogMilRaw.Maximum = 8
        Me.SysLogMilRaw.Minimum = -1
        Me.SysLogMilRaw.Name = "SysLogMilRaw"
        Me.SysLogMilRaw.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogMilRaw.TabIndex = 133
        '
        'TextMilRaw
        '
        Me.TextMilRaw.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextMilRaw.Name = "TextMilRaw"
        Me.TextMilRaw.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextMilRaw.TabIndex = 134
        Me.TextMilRaw.Text = "Mil Raw"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.SysLogSNTP)
        Me.Panel6.Controls.Add(Me.TextSNTP)
        Me.Panel6.Location = New Global.System.Drawing.Point(108, 80)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel6.TabIndex = 144
        '
        'SysLogSNTP
        '
        Me.SysLogSNTP.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogSNTP.Maximum = 8
        Me.SysLogSNTP.Minimum = -1
        Me.SysLogSNTP.Name = "SysLogSNTP"
        Me.SysLogSNTP.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogSNTP.TabIndex = 133
        '
        'TextSNTP
        '
        Me.TextSNTP.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextSNTP.Name = "TextSNTP"
        Me.TextSNTP.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextSNTP.TabIndex = 134
        Me.TextSNTP.Text = "SNTP"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.SysLogModem)
        Me.Panel5.Controls.Add(Me.TextModem)
        Me.Panel5.Location = New Global.System.Drawing.Point(6, 80)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel5.TabIndex = 143
        '
        'SysLogModem
        '
        Me.SysLogModem.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogModem.Maximum = 8
        Me.SysLogModem.Minimum = -1
        Me.SysLogModem.Name = "SysLogModem"
        Me.SysLogModem.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogModem.TabIndex = 133
        '
        'TextModem
        '
        Me.TextModem.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextModem.Name = "TextModem"
        Me.TextModem.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextModem.TabIndex = 134
        Me.TextModem.Text = "Modem"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SysLogMainLoop)
        Me.Panel1.Controls.Add(Me.TextMain)
        Me.Panel1.Location = New Global.System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel1.TabIndex = 140
        '
        'SysLogMainLoop
        '
        Me.SysLogMainLoop.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogMainLoop.Maximum = 8
        Me.SysLogMainLoop.Minimum = -1
        Me.SysLogMainLoop.Name = "SysLogMainLoop"
        Me.SysLogMainLoop.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogMainLoop.TabIndex = 133
        '
        'TextMain
        '
        Me.TextMain.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextMain.Name = "TextMain"
        Me.TextMain.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextMain.TabIndex = 134
        Me.TextMain.Text = "Main Loop"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.SysLogLwIP)
        Me.Panel3.Controls.Add(Me.TextLwIP)
        Me.Panel3.Location = New Global.System.Drawing.Point(210, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel3.TabIndex = 142
        '
        'SysLogLwIP
        '
        Me.SysLogLwIP.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogLwIP.Maximum = 8
        Me.SysLogLwIP.Minimum = -1
        Me.SysLogLwIP.Name = "SysLogLwIP"
        Me.SysLogLwIP.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogLwIP.TabIndex = 133
        '
        'TextLwIP
        '
        Me.TextLwIP.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextLwIP.Name = "TextLwIP"
        Me.TextLwIP.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextLwIP.TabIndex = 134
        Me.TextLwIP.Text = "LwIP"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.SysLogSlog)
        Me.Panel2.Controls.Add(Me.TextSlog)
        Me.Panel2.Location = New Global.System.Drawing.Point(108, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New Global.System.Drawing.Size(96, 68)
        Me.Panel2.TabIndex = 141
        '
        'SysLogSlog
        '
        Me.SysLogSlog.Location = New Global.System.Drawing.Point(5, 20)
        Me.SysLogSlog.Maximum = 8
        Me.SysLogSlog.Minimum = -1
        Me.SysLogSlog.Name = "SysLogSlog"
        Me.SysLogSlog.Size = New Global.System.Drawing.Size(87, 45)
        Me.SysLogSlog.TabIndex = 133
        '
        'TextSlog
        '
        Me.TextSlog.Location = New Global.System.Drawing.Point(8, 4)
        Me.TextSlog.Name = "TextSlog"
        Me.TextSlog.Size = New Global.System.Drawing.Size(83, 13)
        Me.TextSlog.TabIndex = 134
        Me.TextSlog.Text = "Slog"
        '
        'SystemLogVersion
        '
        Me.SystemLogVersion.AutoSize = True
        Me.SystemLogVersion.Location = New Global.System.Drawing.Point(252, 473)
        Me.SystemLogVersion.Name = "SystemLogVersion"
        Me.SystemLogVersion.Size = New Global.System.Drawing.Size(39, 13)
        Me.SystemLogVersion.TabIndex = 139
        Me.SystemLogVersion.Text = "Label8"
        '
        'SysLog_Read
        '
        Me.SysLog_Read.Location = New Global.System.Drawing.Point(249, 492)
        Me.SysLog_Read.Name = "SysLog_Read"
        Me.SysLog_Read.Size = New Global.System.Drawing.Size(93, 30)
        Me.SysLog_Read.TabIndex = 125
        Me.SysLog_Read.Text = "Read settings"
        Me.SysLog_Read.UseVisualStyleBackColor = True
        '
        'SysLog_Save
        '
        Me.SysLog_Save.Location = New Global.System.Drawing.Point(249, 534)
        Me.SysLog_Save.Name = "SysLog_Save"
        Me.SysLog_Save.Size = New Global.System.Drawing.Size(93, 30)
        Me.SysLog_Save.TabIndex = 124
        Me.SysLog_Save.Text = "Store settings"
        Me.SysLog_Save.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New Global.System.Drawing.Point(10, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Global.System.Drawing.Size(159, 13)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "Log information from those units:"
        '
        'SysLogfromDataStorage
        '
        Me.SysLogfromDataStorage.AutoSize = True
        Me.SysLogfromDataStorage.Location = New Global.System.Drawing.Point(12, 543)
        Me.SysLogfromDataStorage.Name = "SysLogfromDataStorage"
        Me.SysLogfromDataStorage.Size = New Global.System.Drawing.Size(87, 17)
        Me.SysLogfromDataStorage.TabIndex = 96
        Me.SysLogfromDataStorage.Text = "Data storage"
        Me.SysLogfromDataStorage.UseVisualStyleBackColor = True
        '
        'SystemLogtoNet
        '
        Me.SystemLogtoNet.AutoSize = True
        Me.SystemLogtoNet.Location = New Global.System.Drawing.Point(160, 64)
        Me.SystemLogtoNet.Name = "SystemLogtoNet"
        Me.SystemLogtoNet.Size = New Global.System.Drawing.Size(152, 17)
        Me.SystemLogtoNet.TabIndex = 91
        Me.SystemLogtoNet.Text = "Write log to binary network"
        Me.SystemLogtoNet.UseVisualStyleBackColor = True
        '
        'SystemLogtoBShell
        '
        Me.SystemLogtoBShell.AutoSize = True
        Me.SystemLogtoBShell.Location = New Global.System.Drawing.Point(160, 41)
        Me.SystemLogtoBShell.Name = "SystemLogtoBShell"
        Me.SystemLogtoBShell.Size = New Global.System.Drawing.Size(135, 17)
        Me.SystemLogtoBShell.TabIndex = 90
        Me.SystemLogtoBShell.Text = "Write log to binary shell"
        Me.SystemLogtoBShell.UseVisualStyleBackColor = True
        '
        'SysLogfromDataProc
        '
        Me.SysLogfromDataProc.AutoSize = True
        Me.SysLogfromDataProc.Location = New Global.System.Drawing.Point(12, 520)
        Me.SysLogfromDataProc.Name = "SysLogfromDataProc"
        Me.SysLogfromDataProc.Size = New Global.System.Drawing.Size(103, 17)
        Me.SysLogfromDataProc.TabIndex = 95
        Me.SysLogfromDataProc.Text = "Data processing"
        Me.SysLogfromDataProc.UseVisualStyleBackColor = True
        '
        'SystemLogtoShell
        '
        Me.SystemLogtoShell.AutoSize = True
        Me.SystemLogtoShell.Location = New Global.System.Drawing.Point(34, 64)
        Me.SystemLogtoShell.Name = "SystemLogtoShell"
        Me.SystemLogtoShell.Size = New Global.System.Drawing.Size(104, 17)
        Me.SystemLogtoShell.TabIndex = 89
        Me.SystemLogtoShell.Text = "Write log to shell"
        Me.SystemLogtoShell.UseVisualStyleBackColor = True
        '
        'SysLogfromSpare2
        '
        Me.SysLogfromSpare2.AutoSize = True
        Me.SysLogfromSpare2.Location = New Global.System.Drawing.Point(177, 542)
        Me.SysLogfromSpare2.Name = "SysLogfromSpare2"
        Me.SysLogfromSpare2.Size = New Global.System.Drawing.Size(35, 17)
        Me.SysLogfromSpare2.TabIndex = 94
        Me.SysLogfromSpare2.Text = "..."
        Me.SysLogfromSpare2.UseVisualStyleBackColor = True
        '
        'SysLogOnOff
        '
        Me.SysLogOnOff.AutoSize = True
        Me.SysLogOnOff.Location = New Global.System.Drawing.Point(13, 18)
        Me.SysLogOnOff.Name = "SysLogOnOff"
        Me.SysLogOnOff.Size = New Global.System.Drawing.Size(144, 17)
        Me.SysLogOnOff.TabIndex = 88
        Me.SysLogOnOff.Text = "System log central on/off"
        Me.SysLogOnOff.UseVisualStyleBackColor = True
        '
        'SysLogfromSpare1
        '
        Me.SysLogfromSpare1.AutoSize = True
        Me.SysLogfromSpare1.Location = New Global.System.Drawing.Point(177, 520)
        Me.SysLogfromSpare1.Name = "SysLogfromSpare1"
        Me.SysLogfromSpare1.Size = New Global.System.Drawing.Size(35, 17)
        Me.SysLogfromSpare1.TabIndex = 92
        Me.SysLogfromSpare1.Text = "..."
        Me.SysLogfromSpare1.UseVisualStyleBackColor = True
        '
        'SystemLogtoFile
        '
        Me.SystemLogtoFile.AutoSize = True
        Me.SystemLogtoFile.Location = New Global.System.Drawing.Point(34, 41)
        Me.SystemLogtoFile.Name = "SystemLogtoFile"
        Me.SystemLogtoFile.Size = New Global.System.Drawing.Size(96, 17)
        Me.SystemLogtoFile.TabIndex = 87
        Me.SystemLogtoFile.Text = "Write log to file"
        Me.SystemLogtoFile.UseVisualStyleBackColor = True
        '
        'TestForm
        '
        Me.AutoScaleDimensions = New Global.System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.System_LogPanel)
        Me.Name = "TestForm"
        Me.Size = New Global.System.Drawing.Size(692, 661)
        Me.System_LogPanel.ResumeLayout(False)
        Me.System_LogPanel.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.Custom.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.SysLogPG8581, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.User.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.SysLogStore, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.SysLogProc, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.SysLogColl, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Interfaces.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        CType(Me.TrackBar10, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        CType(Me.SysLogUSBH, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        CType(Me.SysLogsFlash, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        CType(Me.SysLogModemLL, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        CType(Me.SysLogGS2100FWU, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        CType(Me.SysLogGS2100, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        CType(Me.SysLogEvLoop, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        CType(Me.SysLogENC, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.SysLogCAN, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.System.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.TrackBar5, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.SysLogIPerf, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.SysLogDayTime, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.SysLogMilRaw, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.SysLogSNTP, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.SysLogModem, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.SysLogMainLoop, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.SysLogLwIP, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.SysLogSlog, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents System_LogPanel As Panel
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents Custom As TabPage
    Friend WithEvents Panel4 As Panel
    Friend WithEvents SysLogPG8581 As TrackBar
    Friend WithEvents TextPG8581 As Label
    Friend WithEvents User As TabPage
    Friend WithEvents Panel13 As Panel
    Friend WithEvents SysLogStore As TrackBar
    Friend WithEvents TextStore As Label
    Friend WithEvents Panel12 As Panel
    Friend WithEvents SysLogProc As TrackBar
    Friend WithEvents TextProc As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents SysLogColl As TrackBar
    Friend WithEvents TextColl As Label
    Friend WithEvents Interfaces As TabPage
    Friend WithEvents Panel22 As Panel
    Friend WithEvents TrackBar10 As TrackBar
    Friend WithEvents Textna As Label
    Friend WithEvents Panel21 As Panel
    Friend WithEvents SysLogUSBH As TrackBar
    Friend WithEvents TextUSBH As Label
    Friend WithEvents Panel20 As Panel
    Friend WithEvents SysLogsFlash As TrackBar
    Friend WithEvents TextsFlash As Label
    Friend WithEvents Panel19 As Panel
    Friend WithEvents SysLogModemLL As TrackBar
    Friend WithEvents TextModemLL As Label
    Friend WithEvents Panel18 As Panel
    Friend WithEvents SysLogGS2100FWU As TrackBar
    Friend WithEvents TextGS2100FWU As Label
    Friend WithEvents Panel17 As Panel
    Friend WithEvents SysLogGS2100 As TrackBar
    Friend WithEvents TextGS2100 As Label
    Friend WithEvents Panel16 As Panel
    Friend WithEvents SysLogEvLoop As TrackBar
    Friend WithEvents TextEVLoop As Label
    Friend WithEvents Panel15 As Panel
    Friend WithEvents SysLogENC As TrackBar
    Friend WithEvents TextENC As Label
    Friend WithEvents Panel14 As Panel
    Friend WithEvents SysLogCAN As TrackBar
    Friend WithEvents TextCAN As Label
    Friend WithEvents System As TabPage
    Friend WithEvents Panel10 As Panel
    Friend WithEvents TrackBar5 As TrackBar
    Friend WithEvents Label10 As Label
    Friend WithEvents Panel9 As Panel
    Friend WithEvents SysLogIPerf As TrackBar
    Friend WithEvents TextIPerf As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents SysLogDayTime As TrackBar
    Friend WithEvents TextDayTime As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents SysLogMilRaw As TrackBar
    Friend WithEvents TextMilRaw As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents SysLogSNTP As TrackBar
    Friend WithEvents TextSNTP As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents SysLogModem As TrackBar
    Friend WithEvents TextModem As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents SysLogMainLoop As TrackBar
    Friend WithEvents TextMain As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents SysLogLwIP As TrackBar
    Friend WithEvents TextLwIP As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents SysLogSlog As TrackBar
    Friend WithEvents TextSlog As Label
    Friend WithEvents SystemLogVersion As Label
    Friend WithEvents SysLog_Read As Button
    Friend WithEvents SysLog_Save As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents SysLogfromDataStorage As CheckBox
    Friend WithEvents SystemLogtoNet As CheckBox
    Friend WithEvents SystemLogtoBShell As CheckBox
    Friend WithEvents SysLogfromDataProc As CheckBox
    Friend WithEvents SystemLogtoShell As CheckBox
    Friend WithEvents SysLogfromSpare2 As CheckBox
    Friend WithEvents SysLogOnOff As CheckBox
    Friend WithEvents SysLogfromSpare1 As CheckBox
    Friend WithEvents SystemLogtoFile As CheckBox
End Class
