' Main window of the utility. A tree view on the left picks which of many settings views is docked
' into the form, and a text pane plus an append-mode log file collect device shell output.
' Form1_Load builds every view, reads the XML config, opens the log and shows the COM-Port view.
' TreeView_AfterSelect tears all views down before adding the chosen one, and sends the user back
' to COM-Port while the serial port is closed. WriteShellOut and WriteShellOutLine append to
' ShellOutText under ShellOutLock and raise ShellTextNew, which ShellTimerTick_Tick polls to
' refresh the pane.
Imports System.IO
Imports System.Text.ASCIIEncoding

Public Class Form1
    ''' <summary>
    ''' Config is filled once from XML_Config.XMLReader_Config in Form1_Load and passed back to
    ''' XMLWriter_Config in Form1_FormClosing, so changes made to it in between are persisted.
    ''' </summary>
    Public XML_Config As c_XML_Config_rw
    Public Config As c_XML_Config_rw.s_Config
    ''' <summary>
    ''' Every view field below is Nothing until Form1_Load creates it, and TreeView_AfterSelect
    ''' touches all of them, so the tree must not raise AfterSelect before Load has run.
    ''' </summary>
    Public Simple_Commands As Simple_Commands_c
    Public ComPortConfig As COMPortConfig_c
    Public WiFiSettings As WiFiSettings_c
    Public EthSettings As EthSettings_c
    Public System_Log As System_Log_c
    Public FWUpdate As FWUpdate_c
    Public DeviceControl As DeviceControl_c
    Public GeneralSetting As General_Settings_c
    Public TimeAndDate As TimeAndDate_c
    Public FirmwareGenerator As FirmwareGenerator_c
    Public GlobalHWSetting As GlobalHWSetting_c
    Public IMUSettings As IMUControl_c
    Public ADCSettings As ADCcontrol_c
    Public RS232_1 As RS232_1_c
    Public RS232_2 As RS232_2
    Public CAN_1 As CAN_1_c
    Public CAN_2 As CAN_2_c
    Public IXDETIXLogger As IXDETIXLogger_c
    Public Digital_IO As Digital_IO_c
    Public DRARERIALogger As DRARERIALogger_c
    Public About As about_c
    Public CloudSettings As Cloud_Settings_c
    Public MA20_4 As _4_20ma
    Public AnalogGeneric As AnalogGeneric
    Public USBstick As USBstick
    Public IPendpoint As IP_Endpoint
    Public SerialGeneric As SerialGeneric
    Public CANGeneric As CAN_Processing

    ''' <summary>
    ''' Shared shell buffer: appended by WriteShellOut and WriteShellOutLine, trimmed to its last
    ''' 5000 characters and copied to the ShellOut box by ShellTimerTick_Tick.
    ''' </summary>
    Public ShellOutText As String = ""
    ''' <summary>
    ''' Every append to and read of ShellOutText in this class goes through this lock, except the
    ''' clear in Label2_Click.
    ''' </summary>
    Private ReadOnly ShellOutLock As New Object
    ''' <summary>
    ''' Dirty flag set by the writers and cleared by the timer, so the text box is rewritten only on
    ''' ticks after new text has arrived.
    ''' </summary>
    Public ShellTextNew As Boolean
    Public FW_connected_device As Single = 0
    Public connected_device_type As Integer = 0

    ' interfaces/data types - see table in excel sheet:
    ' \Tallavo.0\Documentation\develop\command_list.xlsm
    Public Const CONFBLOCK_NONE As UInt16 = 0
    ''' <summary>
    ''' Numeric IDs of configuration blocks. RS232_1 is &amp;H100A and RS232_2 is &amp;H100C, so
    ''' &amp;H100B is not used in this list.
    ''' </summary>
    Public Const CONFBLOCK_SYSLOG As UInt16 = &H1001
    Public Const CONFBLOCK_DAST As UInt16 = &H1002
    Public Const CONFBLOCK_DAC As UInt16 = &H1003
    Public Const CONFBLOCK_AVICONF As UInt16 = &H1004
    Public Const CONFBLOCK_BLOCKS As UInt16 = &H1005
    Public Const CONFBLOCK_ENC As UInt16 = &H1006
    Public Const CONFBLOCK_IMU As UInt16 = &H1007
    Public Const CONFBLOCK_ADC As UInt16 = &H1008
    Public Const CONFBLOCK_Text1 As UInt16 = &H1009
    Public Const CONFBLOCK_RS232_1 As UInt16 = &H100A
    Public Const CONFBLOCK_RS232_2 As UInt16 = &H100C
    Public Const CONFBLOCK_CAN_1 As UInt16 = &H100D
    Public Const CONFBLOCK_CAN_2 As UInt16 = &H100E
    Public Const CONFBLOCK_IXDETIX As UInt16 = &H100F
    Public Const CONFBLOCK_CLOUD As UInt16 = &H1010
    Public Const CONFBLOCK_WIFI As UInt16 = &H1011
    Public Const CONFBLOCK_IOCNTRL As UInt16 = &H1012
    Public Const CONFBLOCK_MA20 As UInt16 = &H1013
    Public Const CONFBLOCK_GEN_ANALOG As UInt16 = &H1014
    Public Const CONFBLOCK_IP_ENDP As UInt16 = &H1015
    Public Const CONFBLOCK_GEN_SERIAL As UInt16 = &H1016
    Public Const CONFBLOCK_GEN_CAN As UInt16 = &H1017
    Public Const CONFBLOCK_TIMEDATE As UInt16 = &H1018

    ''' <summary>
    ''' Stream IDs are grouped by leading hex digit: &amp;H1xxx for the serial streams, &amp;H2xxx
    ''' for CAN and &amp;H3xxx for IMU, ADC, I/O and 4..20mA. Values such as &amp;H1001 also appear
    ''' among the CONFBLOCK IDs, so each set only has meaning in its own context.
    ''' </summary>
    Public Const STREAM_DAPR_Generic_RS232 As UInt16 = &H1000
    Public Const STREAM_DAPR_Generic_GPS As UInt16 = &H1001
    Public Const STREAM_DAPR_Cust_RS_IXDETIX As UInt16 = &H1002
    Public Const STREAM_DAPR_Custom_MAR3 As UInt16 = &H1003
    Public Const STREAM_DAPR_Cust_RS_DRARERIA As UInt16 = &H1004
    Public Const STREAM_DAPR_Cust_Spectra As UInt16 = &H1006

    Public Const STREAM_DAPR_Generic_CAN As UInt16 = &H2000
    Public Const STREAM_DAPR_Cust_CAN_IXDETIX_Logger As UInt16 = &H2001
    Public Const STREAM_DAPR_Cust_CAN_IXDETIX_Disp As UInt16 = &H2002
    Public Const STREAM_DAPR_Cust_WELNODEX_CAN As UInt16 = &H2003
    Public Const STREAM_DAPR_Cust_Bralavex As UInt16 = &H2004
    Public Const STREAM_DAPR_CAN_IO As UInt16 = &H2005
    Public Const STREAM_DAPR_Cust_VALVIVIA_CAN As UInt16 = &H2006

    Public Const STREAM_DAPR_IMU_File As UInt16 = &H3000
    Public Const STREAM_DAPR_Cust_IMU_IXDETIX_Logger As UInt16 = &H3001
    Public Const STREAM_DAPR_Cust_IMU_MAR3 As UInt16 = &H3002
    Public Const STREAM_DAPR_generic_eIMU As UInt16 = &H300A

    Public Const STREAM_DAPR_Cust_ADC_IXDETIX_Logger As UInt16 = &H3003
    Public Const STREAM_DAPR_Generic_ADC As UInt16 = &H3004
    Public Const STREAM_DAPR_Cust_ADC_MAR3 As UInt16 = &H3005
    Public Const STREAM_DAPR_Cust_IMU_DRARERIA_Logger As UInt16 = &H3006
    Public Const STREAM_DAPR_Cust_CAN_DRARERIA_Logger As UInt16 = &H3007
    Public Const STREAM_DAPR_Generic_IO As UInt16 = &H3008
    Public Const STREAM_DAPR_Generic_MA20 As UInt16 = &H3009

    Public Const STREAM_DAPR_IMU_Network As UInt16 = &H3011

    ''' <summary>
    ''' These values overlap the CONFBLOCK and STREAM IDs, for example &amp;H1003, so the constant
    ''' set used must match the field being read or written.
    ''' </summary>
    Public Const AVI_DAST_RS232_1_OUT As UInt16 = &H1003
    Public Const AVI_DAST_GENERICFILE As UInt16 = &H1006
    Public Const AVI_DAST_GENERICUDP As UInt16 = &H1007
    Public Const AVI_DAST_GENERICFILE2 As UInt16 = &H1008
    Public Const AVI_DAST_GENERIC_TCP As UInt16 = &H1009

    Public Const AVI_DAST_RS232_2_OUT As UInt16 = &H100A
    Public Const AVI_DAST_CAN_1_OUT As UInt16 = &H100B
    ''' <summary>
    ''' Append-mode writer for the log file in the local user app-data folder. It stays open for the
    ''' whole session, is flushed by ShellFileTmer_Tick and is closed in Form1_FormClosing or when
    ''' the log is deleted.
    ''' </summary>
    Public syslogwriter As StreamWriter

    ''' <summary>
    ''' Runs on every selection change. Each view is hidden and removed first, then the view for the
    ''' newly selected node is docked in, so at most one view is added per call.
    ''' </summary>
    Private Sub TreeView_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView.AfterSelect
        DefaultPanel.Visible = False
        ComPortConfig.COMPortConfigPanel.Visible = False
        Me.Controls.Remove(ComPortConfig)
        Simple_Commands.SimpleCMDPanel.Visible = False
        Me.Controls.Remove(Simple_Commands)
        WiFiSettings.WiFiSettingsPanel.Visible = False
        WiFiSettings.FormDeSelect()
        Me.Controls.Remove(WiFiSettings)
        EthSettings.EthSettingsPanel.Visible = False
        EthSettings.FormDeSelect()
        Me.Controls.Remove(EthSettings)
        CloudSettings.CloudSettingsPanel.Visible = False
        Me.Controls.Remove(CloudSettings)
        System_Log.System_LogPanel.Visible = False
        Me.Controls.Remove(System_Log)
        FWUpdate.FWUpdatePanel.Visible = False
        Me.Controls.Remove(FWUpdate)
        DeviceControl.DeviceControlPanel.Visible = False
        Me.Controls.Remove(DeviceControl)
        TimeAndDate.TimeAndDatePanel.Visible = False
        ' Timers of the time, IMU, ADC and 4..20mA views are stopped here so a hidden view does
        ' not keep polling; their FormSelected presumably restarts them.
        TimeAndDate.TimerReadTime.Stop()
        Me.Controls.Remove(TimeAndDate)
        GeneralSetting.GeneralSettingPanel.Visible = False
        Me.Controls.Remove(GeneralSetting)
        GlobalHWSetting.GlobalHWSettingsPanel.Visible = False
        Me.Controls.Remove(GlobalHWSetting)
        FirmwareGenerator.FWGeneratorPanel.Visible = False
        Me.Controls.Remove(FirmwareGenerator)
        IMUSettings.IMUSettingsPanel.Visible = False
        Me.Controls.Remove(IMUSettings)
        IMUSettings.TimerReadIMU.Enabled = False
        ADCSettings.ADCSettingsPanel.Visible = False
        Me.Controls.Remove(ADCSettings)
        ADCSettings.TimerReadADC.Enabled = False
        RS232_1.RS232_1_Panel.Visible = False
        Me.Controls.Remove(RS232_1)
        MA20_4.MA20SettingsPanel.Visible = False
        Me.Controls.Remove(MA20_4)
        MA20_4.TimerReadMA20.Enabled = False
        AnalogGeneric.AnalogGeneric_Panel.Visible = False
        Me.Controls.Remove(AnalogGeneric)
        RS232_2.RS232_2_Panel.Visible = False
        Me.Controls.Remove(RS232_2)
        CAN_1.CAN_1_Panel.Visible = False
        Me.Controls.Remove(CAN_1)
        CAN_2.CAN_2_Panel.Visible = False
        Me.Controls.Remove(CAN_2)

        IXDETIXLogger.IXDETIX_Log_Panel.Visible = False
        IXDETIXLogger.FormDeselected()
        Me.Controls.Remove(IXDETIXLogger)

        Digital_IO.Digital_IOPanel.Visible = False
        Me.Controls.Remove(Digital_IO)
        DRARERIALogger.DRARERIA_Log_Panel.Visible = False
        Me.Controls.Remove(DRARERIALogger)

        USBstick.Panel.Visible = False
        Me.Controls.Remove(USBstick)
        IPendpoint.Panel.Visible = False
        Me.Controls.Remove(IPendpoint)
        SerialGeneric.Panel.Visible = False
        Me.Controls.Remove(SerialGeneric)
        CANGeneric.Panel.Visible = False
        Me.Controls.Remove(CANGeneric)

        About.AboutPanel.Visible = False
        Me.Controls.Remove(About)

        ' With the serial port closed, only Firmware Generator and About may be opened. Any other
        ' choice is redirected to the COM-Port node, and setting SelectedNode raises AfterSelect
        ' again for that node.
        If (ComPortConfig.SerialCOMPort.IsOpen() Or TreeView.SelectedNode.Text = "Firmware Generator" Or TreeView.SelectedNode.Text = "About") Then
            ' do nothing
        Else
            ' Nodes.Find matches the node's Name key, not its Text, and searches all levels. A
            ' node keyed "COM-Port" must exist, or nodes(0) throws IndexOutOfRangeException.
            Dim nodes() As TreeNode = Me.TreeView.Nodes.Find("COM-Port", True)
            Me.TreeView.SelectedNode = nodes(0)
        End If

        ' Cases compare the node's display Text. Renaming a node in the designer silently drops it
        ' into Case Else, which shows only the default panel.
        Select Case TreeView.SelectedNode.Text
            Case "About"
                About.Dock = DockStyle.Fill
                Me.Controls.Add(About)
                About.AboutPanel.Location = DefaultPanel.Location
                About.AboutPanel.Visible = True
                About.FormSelected()
            Case "IXDETIX R117 Logger"
                IXDETIXLogger.Dock = DockStyle.Fill
                Me.Controls.Add(IXDETIXLogger)
                IXDETIXLogger.IXDETIX_Log_Panel.Location = DefaultPanel.Location
                IXDETIXLogger.IXDETIX_Log_Panel.Visible = True
                IXDETIXLogger.FormSelected()
            Case "DRARERIA Logger"
                DRARERIALogger.Dock = DockStyle.Fill
                Me.Controls.Add(DRARERIALogger)
                DRARERIALogger.DRARERIA_Log_Panel.Location = DefaultPanel.Location
                DRARERIALogger.DRARERIA_Log_Panel.Visible = True
                DRARERIALogger.FormSelected()
            Case "Digital I/O"
                Digital_IO.Dock = DockStyle.Fill
                Me.Controls.Add(Digital_IO)
                Digital_IO.Digital_IOPanel.Location = DefaultPanel.Location
                Digital_IO.Digital_IOPanel.Visible = True
                Digital_IO.FormSelected()
            Case "General Settings"
                GeneralSetting.Dock = DockStyle.Fill
                Me.Controls.Add(GeneralSetting)
                GeneralSetting.GeneralSettingPanel.Location = DefaultPanel.Location
                GeneralSetting.GeneralSettingPanel.Visible = True
                GeneralSetting.FormSelected()
            Case "Global HW setting"
                GlobalHWSetting.Dock = DockStyle.Fill
                Me.Controls.Add(GlobalHWSetting)
                GlobalHWSetting.GlobalHWSettingsPanel.Location = DefaultPanel.Location
                GlobalHWSetting.GlobalHWSettingsPanel.Visible = True
                GlobalHWSetting.FormSelected()
            Case "(1st) RS232 / RS485"
                RS232_1.Dock = DockStyle.Fill
                Me.Controls.Add(RS232_1)
                RS232_1.RS232_1_Panel.Location = DefaultPanel.Location
                RS232_1.RS232_1_Panel.Visible = True
                RS232_1.FormSelected()
            Case "(2nd) RS232 / RS485"
                RS232_2.Dock = DockStyle.Fill
                Me.Controls.Add(RS232_2)
                RS232_2.RS232_2_Panel.Location = DefaultPanel.Location
                RS232_2.RS232_2_Panel.Visible = True
                RS232_2.FormSelected()
            Case "(1st) CAN"
                CAN_1.Dock = DockStyle.Fill
                Me.Controls.Add(CAN_1)
                CAN_1.CAN_1_Panel.Location = DefaultPanel.Location
                CAN_1.CAN_1_Panel.Visible = True
                CAN_1.FormSelected()
            Case "(2nd) CAN"
                CAN_2.Dock = DockStyle.Fill
                Me.Controls.Add(CAN_2)
                CAN_2.CAN_2_Panel.Location = DefaultPanel.Location
                CAN_2.CAN_2_Panel.Visible = True
                CAN_2.FormSelected()
            Case "4..20mA / 0..10V"
                MA20_4.Dock = DockStyle.Fill
                Me.Controls.Add(MA20_4)
                MA20_4.MA20SettingsPanel.Location = DefaultPanel.Location
                MA20_4.MA20SettingsPanel.Visible = True
                MA20_4.FormSelected()
            Case "Serial data (generic)"
                SerialGeneric.Dock = DockStyle.Fill
                Me.Controls.Add(SerialGeneric)
                SerialGeneric.Panel.Location = DefaultPanel.Location
                SerialGeneric.Panel.Visible = True
                SerialGeneric.FormSelected()
            Case "CAN data (generic)"
                CANGeneric.Dock = DockStyle.Fill
                Me.Controls.Add(CANGeneric)
                CANGeneric.Panel.Location = DefaultPanel.Location
                CANGeneric.Panel.Visible = True
                CANGeneric.FormSelected()
            Case "Analog data (generic)"
                AnalogGeneric.Dock = DockStyle.Fill
                Me.Controls.Add(AnalogGeneric)
                AnalogGeneric.AnalogGeneric_Panel.Location = DefaultPanel.Location
                AnalogGeneric.AnalogGeneric_Panel.Visible = True
                AnalogGeneric.FormSelected()
            ' Group nodes such as this one hold no view of their own; they select a child by key,
            ' which re-enters this handler for that child.
            Case "Commands"
                Dim nodes() As TreeNode = Me.TreeView.Nodes.Find("Simple CMDs", True)
                Me.TreeView.SelectedNode = nodes(0)
            Case "Device Control"
                DeviceControl.Dock = DockStyle.Fill
                Me.Controls.Add(DeviceControl)
                DeviceControl.DeviceControlPanel.Location = DefaultPanel.Location
                DeviceControl.DeviceControlPanel.Visible = True
                DeviceControl.FormSelected()
            Case "Device Configuration"
                Dim nodes() As TreeNode = Me.TreeView.Nodes.Find("GeneralSettings", True)
                Me.TreeView.SelectedNode = nodes(0)
            ' Matches a node but adds nothing. Because Case Else is skipped, even DefaultPanel
            ' stays hidden and the area is left empty.
            Case "Data Storage"
            Case "Network (IP)"
                IPendpoint.Dock = DockStyle.Fill
                Me.Controls.Add(IPendpoint)
                IPendpoint.Panel.Location = DefaultPanel.Location
                IPendpoint.Panel.Visible = True
                IPendpoint.FormSelected()
            Case "USB Stick"
                USBstick.Dock = DockStyle.Fill
                Me.Controls.Add(USBstick)
                USBstick.Panel.Location = DefaultPanel.Location
                USBstick.Panel.Visible = True
                USBstick.FormSelected()
            Case "This Utility"
                Dim nodes() As TreeNode = Me.TreeView.Nodes.Find("COM-Port", True)
                Me.TreeView.SelectedNode = nodes(0)
            ' Unlike most views, Simple CMDs and COM-Port get no FormSelected call; they are only
            ' docked and made visible.
            Case "Simple CMDs"
                Simple_Commands.Dock = DockStyle.Fill
                Me.Controls.Add(Simple_Commands)
                Simple_Commands.SimpleCMDPanel.Location = DefaultPanel.Location
                Simple_Commands.SimpleCMDPanel.Visible = True
            Case "Firmware Update"
                FWUpdate.Dock = DockStyle.Fill
                Me.Controls.Add(FWUpdate)
                FWUpdate.FWUpdatePanel.Location = DefaultPanel.Location
                FWUpdate.FWUpdatePanel.Visible = True
                FWUpdate.formselected()
            Case "System Log"
                System_Log.Dock = DockStyle.Fill
                Me.Controls.Add(System_Log)
                System_Log.System_LogPanel.Location = DefaultPanel.Location
                System_Log.System_LogPanel.Visible = True
                System_Log.FormSelected()
            Case "COM-Port"
                ComPortConfig.Dock = DockStyle.Fill
                Me.Controls.Add(ComPortConfig)
                ComPortConfig.COMPortConfigPanel.Location = DefaultPanel.Location
                ComPortConfig.COMPortConfigPanel.Visible = True
            Case "WiFi Settings"
                WiFiSettings.Dock = DockStyle.Fill
                Me.Controls.Add(WiFiSettings)
                WiFiSettings.WiFiSettingsPanel.Location = DefaultPanel.Location
                WiFiSettings.WiFiSettingsPanel.Visible = True
                WiFiSettings.FormSelected()
            Case "Ethernet Settings"
                EthSettings.Dock = DockStyle.Fill
                Me.Controls.Add(EthSettings)
                EthSettings.EthSettingsPanel.Location = DefaultPanel.Location
                EthSettings.EthSettingsPanel.Visible = True
                EthSettings.FormSelected()
            Case "Cloud Settings"
                CloudSettings.Dock = DockStyle.Fill
                Me.Controls.Add(CloudSettings)
                CloudSettings.CloudSettingsPanel.Location = DefaultPanel.Location
                CloudSettings.CloudSettingsPanel.Visible = True
                CloudSettings.FormSelected()
            Case "Time and Date"
                TimeAndDate.Dock = DockStyle.Fill
                Me.Controls.Add(TimeAndDate)
                TimeAndDate.TimeAndDatePanel.Location = DefaultPanel.Location
                TimeAndDate.TimeAndDatePanel.Visible = True
                TimeAndDate.FormSelected()
            Case "Firmware Generator"
                FirmwareGenerator.Dock = DockStyle.Fill
                Me.Controls.Add(FirmwareGenerator)
                FirmwareGenerator.FWGeneratorPanel.Location = DefaultPanel.Location
                FirmwareGenerator.FWGeneratorPanel.Visible = True
                FirmwareGenerator.FormSelected()
            Case "IMU Settings"
                IMUSettings.Dock = DockStyle.Fill
                Me.Controls.Add(IMUSettings)
                IMUSettings.IMUSettingsPanel.Location = DefaultPanel.Location
                IMUSettings.IMUSettingsPanel.Visible = True
                IMUSettings.FormSelected()

            Case "ADC Settings"
                ADCSettings.Dock = DockStyle.Fill
                Me.Controls.Add(ADCSettings)
                ADCSettings.ADCSettingsPanel.Location = DefaultPanel.Location
                ADCSettings.ADCSettingsPanel.Visible = True
                ADCSettings.FormSelected()

            ' Unknown node texts fall back to the default panel that was hidden at the top of this
            ' handler.
            Case Else
                DefaultPanel.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' Creates all views, loads the XML config, opens the log file and finally selects the COM-Port
    ''' node, which runs TreeView_AfterSelect with every view already in place.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Simple_Commands = New Simple_Commands_c(Me)
        ComPortConfig = New COMPortConfig_c(Me)
        WiFiSettings = New WiFiSettings_c(Me)
        EthSettings = New EthSettings_c(Me)
        CloudSettings = New Cloud_Settings_c(Me)
        System_Log = New System_Log_c(Me)
        ' FWUpdate and FirmwareGenerator are the only views built without a reference to this
        ' form.
        FWUpdate = New FWUpdate_c
        DeviceControl = New DeviceControl_c(Me)
        GeneralSetting = New General_Settings_c(Me)
        GlobalHWSetting = New GlobalHWSetting_c(Me)
        TimeAndDate = New TimeAndDate_c(Me)
        FirmwareGenerator = New FirmwareGenerator_c
        IMUSettings = New IMUControl_c(Me)
        ADCSettings = New ADCcontrol_c(Me)
        RS232_1 = New RS232_1_c(Me)
        RS232_2 = New RS232_2(Me)
        MA20_4 = New _4_20ma(Me)
        AnalogGeneric = New AnalogGeneric(Me)
        CAN_1 = New CAN_1_c(Me)
        CAN_2 = New CAN_2_c(Me)
        IXDETIXLogger = New IXDETIXLogger_c(Me)
        DRARERIALogger = New DRARERIALogger_c(Me)
        Digital_IO = New Digital_IO_c(Me)
        USBstick = New USBstick(Me)
        IPendpoint = New IP_Endpoint(Me)
        SerialGeneric = New SerialGeneric(Me)
        CANGeneric = New CAN_Processing(Me)
        About = New about_c(Me)

        XML_Config = New c_XML_Config_rw
        Config = XML_Config.XMLReader_Config
        ' The internal node is removed from the tree unless the config's master field holds the
        ' exact expected string; nodes(0) requires that node to exist.
        If (Config.LorsatecMaster <> "SuperMaster") Then
            Dim nodes() As TreeNode = Me.TreeView.Nodes.Find("Lorsatec Intern", True)
            TreeView.Nodes.Remove(nodes(0))
        End If
        ' This value is set after reading and is therefore written into the XML file by
        ' Form1_FormClosing on every run.
        Config.LorsatecCalibration = "Calibrate"

        ' Handles pending window messages before the log file is opened and a dialog may appear.
        Application.DoEvents()
        Try
            Dim location As String = Application.LocalUserAppDataPath + "\tallavo0_logout.txt"
            Try
                ' StreamWriter opens its file for writing with sharing set to read only, so a
                ' second process cannot open the same file for writing. That failure is what the
                ' Catch below treats as another instance running.
                syslogwriter = New StreamWriter(location, True)
                syslogwriter.WriteLine("")
                syslogwriter.WriteLine("Start recording: " + Date.Now.ToString("yyyy/MM/dd HH:mm:ss") + ", " + location)
            Catch ex As Exception
                ' Ok closes this window; Cancel keeps it open without a log writer, so
                ' syslogwriter stays Nothing and the IsNothing checks elsewhere skip file output.
                Dim choice_yes_cancel = MsgBox("Another instance of the Lorsatec 4.0 PC compantion is running." & vbCrLf & vbCrLf & "Close this instance ?", MsgBoxStyle.OkCancel, "?")

                If choice_yes_cancel = MsgBoxResult.Ok Then
                    Me.Close()
                End If
            End Try
        Catch e2 As Exception
        End Try

        ' Copies the stored COM-port name, auto-connect flag and firmware file path into their
        ' controls. Any error here is swallowed, so a bad config entry leaves the defaults in
        ' place.
        Try
            ComPortConfig.SerialPort.Text = Config.COMPort
            ComPortConfig.COMAutoCon.Checked = Config.COMAutoCon
            FWUpdate.FWFile.Text = Config.FWUpdateFile
            ComPortConfig.Dock = DockStyle.Fill
            Me.Controls.Add(ComPortConfig)
            ComPortConfig.COMPortConfigPanel.Location = DefaultPanel.Location
            ComPortConfig.COMPortConfigPanel.Visible = True
        Catch e2 As Exception
        End Try

        ' Selecting the node raises AfterSelect, which removes the COM view added just above and
        ' adds it again through the "COM-Port" case.
        Dim nodes1() As TreeNode = Me.TreeView.Nodes.Find("COM-Port", True)
        Me.TreeView.SelectedNode = nodes1(0)

    End Sub

    ''' <summary>
    ''' Brings up the COM-Port view and then simulates a click on its open button, so one click on
    ''' the label both shows the port settings and tries to open the port.
    ''' </summary>
    Private Sub COMLabel_Click(sender As Object, e As EventArgs) Handles COMLabel.Click
        Dim nodes() As TreeNode = Me.TreeView.Nodes.Find("COM-Port", True)
        Me.TreeView.SelectedNode = nodes(0)
        ComPortConfig.Dock = DockStyle.Fill
        Me.Controls.Add(ComPortConfig)
        ComPortConfig.COMPortConfigPanel.Location = DefaultPanel.Location
        ComPortConfig.COMPortConfigPanel.Visible = True
        ComPortConfig.OpenBT1.PerformClick()
    End Sub

    ''' <summary>
    ''' Decodes a byte buffer from the device as ASCII and appends it to the shell buffer and the
    ''' log file. The flag it sets lets the timer repaint later instead of touching the UI here.
    ''' </summary>
    Public Sub WriteShellOut(ByVal array() As Byte)
        Dim n As Integer, k As Integer
        Dim ascii As New System.Text.ASCIIEncoding()
        Dim text As String = ""
        SyncLock ShellOutLock
            For n = 0 To array.Length - 1
                ' NUL bytes are replaced by spaces in the caller's own array, which is modified in
                ' place, so zeros do not cut the text short in the text box.
                If array(n) = 0 Then array(n) = Asc(" "c)
            Next

            ' Only Length - 1 bytes are decoded, for example 4 characters from a 5-byte buffer. An
            ' empty array gives a count of -1, which GetString rejects with an exception, so
            ' callers must pass at least one byte.
            ShellOutText = ShellOutText + ascii.GetString(array, 0, array.Length - 1)
            text = text + ascii.GetString(array, 0, array.Length - 1)
        End SyncLock
        ' The file write happens outside the lock, using the local copy taken inside it, so a slow
        ' disk does not block other writers waiting on ShellOutLock.
        If IsNothing(syslogwriter) = False Then syslogwriter.Write(text)
        ' make sure form call TextBoxUpdate is not called more than 4 times per second - CPU stuffing !!
        ShellTextNew = True
    End Sub

    ''' <summary>
    ''' ShellOutText is extended and ShellTextNew set before the file write is tried, so the line
    ''' is shown even if the writer is missing or fails.
    ''' </summary>
    Public Sub WriteShellOutLine(ByVal text As String)
        ' Any exception, including one from the file write, is swallowed, so callers never see a
        ' logging failure.
        Try
            SyncLock ShellOutLock
                ShellOutText = ShellOutText + text + Chr(13) + Chr(10)
            End SyncLock
            ShellTextNew = True
            If IsNothing(syslogwriter) = False Then syslogwriter.WriteLine(text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Timer-driven repaint of the shell pane. Its interval, not the writers, limits how often the
    ''' text box is rewritten.
    ''' </summary>
    Private Sub ShellTimerTick_Tick(sender As Object, e As EventArgs) Handles ShellTimerTick.Tick
        Dim killed As Boolean = False
        If ShellTextNew = True Then
            ' The flag is cleared before the copy, so text appended while the copy runs sets it
            ' again and is shown on the next tick.
            ShellTextNew = False
            SyncLock ShellOutLock
                ' Keeps only the newest 5000 characters, for example 5200 characters become
                ' Substring(200, 5000). Older text is dropped from memory for good but remains in
                ' the log file.
                If ShellOutText.Length > 5000 Then ShellOutText = ShellOutText.Substring(ShellOutText.Length - 5000, 5000)
                ShellOut.Text = ShellOutText

            End SyncLock
            ' With stopscroll checked the view keeps its position. Otherwise the caret is moved to
            ' the end and scrolled into view so the latest output is visible.
            If stopscroll.Checked Then
            Else
                ShellOut.SelectionStart = ShellOut.Text.Length
                ShellOut.SelectionLength = 1
                ShellOut.ScrollToCaret()
            End If
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Clears only the on-screen buffer; the log file keeps everything written so far.
    ''' </summary>
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        ShellOut.Text = ""
        ShellOutText = ""
    End Sub

    ''' <summary>
    ''' A four-state toggle driven by the button's current caption. Each branch sets the caption
    ''' that selects the next branch: news hidden, news shown, help shown and help hidden.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If (Button1.Text = "Hide News <<") Then
            ' MaximumSize is lowered first here; when widening, it is raised before Width is set.
            ' Otherwise a width of 1311 would be clamped to the old 606 limit.
            Me.MaximumSize = New System.Drawing.Size(606, 662)
            Me.Width = 606

            Button1.Text = "System News >>"
            IXDETIXLogger.Help.Text = "Help >>"
            ShellOut.Visible = False
            stopscroll.Visible = False
            Button2.Visible = False
            Button3.Visible = False
        ElseIf (Button1.Text = "System News >>") Then
            Me.MaximumSize = New System.Drawing.Size(1311, 662)
            Me.Width = 1311

            Button1.Text = "Hide News <<"
            IXDETIXHelp.Visible = False
            ShellOut.Visible = True
            stopscroll.Visible = True
            Button2.Visible = True
            Button3.Visible = True
        ElseIf (Button1.Text = "IXDETIX Help >>") Then
            Me.MaximumSize = New System.Drawing.Size(1311, 662)
            Me.Width = 1311

            Button1.Text = "Hide Help <<"
            IXDETIXHelp.Visible = True
            ShellOut.Visible = False
            stopscroll.Visible = False
            Button2.Visible = False
            Button3.Visible = False
            IXDETIXHelp.Location = ShellOut.Location
            IXDETIXHelp.Size = ShellOut.Size
            ' A multi-line string literal in which doubled quotes become literal quotes. Its color
            ' table makes \cf2 red and \cf1 black for the two closing dots.
            IXDETIXHelp.Rtf = "{\rtf1\ansi\deff0
{\colortbl;\red0\green0\blue0;\red255\green0\blue0;}
\b Help Page for IXDETIX Logger Settings\b0 \line
\line
\b Test settings:\b0 \line \line
\tab Shows currently used test parameter. Usually retrieved from USB stick.\line
\line
\b Logger settings:\b0 \line \line
\tab Individual logger name and storage format.\line
\line
\b Determine mounting position:\b0 \line \line
\tab via ""Tilt-Process"":\line
\tab \tab 1) Mount logger on tilt table\line
\tab \tab 2) Click on 'Start' tilt process or insert USB stick with control file\line
\tab \tab 3) When asked to 'tilt', tilt logger 90° towards driving direction\line
\tab \tab 4) Wait for process to finish\line
\line
\tab via ""Drive-In-Process"":\line
\tab \tab 1) Mount logger in final position\line
\tab \tab 2) Click on 'Start' drive-in process or insert USB stick with control file\line
\tab \tab 3) When asked to drive, accelerate to 40 km/h and stop to 0 km/h\line
\tab \tab 4) Wait for process to finish\line

\cf2
.\line
\cf1
.
}"
        ElseIf (Button1.Text = "Hide Help <<") Then
            ' Returns to the narrow layout and resets both captions, so the next click on this
            ' button shows the news pane again.
            Me.MaximumSize = New System.Drawing.Size(606, 662)
            Me.Width = 606

            Button1.Text = "System News >>"
            IXDETIXLogger.Help.Text = "Help >>"
            ShellOut.Visible = False
            stopscroll.Visible = False
            Button2.Visible = False
            Button3.Visible = False
        End If

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub Button1_ClientSizeChanged(sender As Object, e As EventArgs) Handles Button1.ClientSizeChanged, Me.DoubleClick, Me.Resize

    End Sub

    ''' <summary>
    ''' Periodic flush so the log file on disk catches up with buffered writes. When no writer
    ''' exists or it has been closed, the exception is swallowed.
    ''' </summary>
    Private Sub ShellFileTmer_Tick(sender As Object, e As EventArgs) Handles ShellFileTmer.Tick
        Try
            syslogwriter.Flush()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim location As String = Application.LocalUserAppDataPath + "\tallavo0_logout.txt"

            syslogwriter.Flush()
            ' The path is wrapped in quotes so a user profile path containing spaces reaches
            ' Notepad as one argument. Notepad can read the file because the writer shares it for
            ' reading.
            Process.Start("notepad.exe", """" + location + """")
        Catch e2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deleting the log requires the writer to be closed first, since its open handle would block
    ''' the delete. A fresh append-mode writer then recreates the file with a new header.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim choice_yes_cancel = MsgBox("Are you sure you want to delete log file ?", MsgBoxStyle.YesNo, "?")
        Dim location As String

        Select Case choice_yes_cancel
            Case Microsoft.VisualBasic.MsgBoxResult.Yes
                location = Application.LocalUserAppDataPath + "\tallavo0_logout.txt"
                If IsNothing(syslogwriter) = False Then syslogwriter.Close()
                My.Computer.FileSystem.DeleteFile(location)
                ' If DeleteFile throws, the old writer is already closed and is not replaced, so
                ' the flush and close calls elsewhere must tolerate a closed writer.
                syslogwriter = New StreamWriter(location, True)
                syslogwriter.WriteLine("")
                syslogwriter.WriteLine("")
                syslogwriter.WriteLine("Start recording: " + Date.Now.ToString("yyyy/MM/dd HH:mm:ss") + ", " + location)
                syslogwriter.WriteLine("")
            Case Microsoft.VisualBasic.MsgBoxResult.Cancel
                MessageBox.Show("Cancel button")
            Case Microsoft.VisualBasic.MsgBoxResult.No
        End Select
    End Sub


    ''' <summary>
    ''' Jumps to the node keyed "Device Control"; if no such node exists, the resulting exception is
    ''' swallowed and nothing happens.
    ''' </summary>
    Private Sub Note_Click(sender As Object, e As EventArgs) Handles Note.Click
        Try
            Dim nodes() As TreeNode = Me.TreeView.Nodes.Find("Device Control", True)
            Me.TreeView.SelectedNode = nodes(0)
        Catch e2 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves the auto-connect flag and firmware file path into Config before writing the XML file.
    ''' The COM-port name is not copied back here, so only what is already in Config is saved for
    ''' it. Closing the writer flushes its buffer.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Config.COMAutoCon = ComPortConfig.COMAutoCon.Checked
        Config.FWUpdateFile = FWUpdate.FWFile.Text
        XML_Config.XMLWriter_Config(Config)
        If IsNothing(syslogwriter) = False Then syslogwriter.Close()
    End Sub
End Class
