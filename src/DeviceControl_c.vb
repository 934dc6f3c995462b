' Drives a maintenance panel for a connected logger through the shared COM port object. It resets
' the logger to default configuration, reboots it, saves every settings section to an XML or
' binary file, restores from XML, and polls and clears statistics counters. FormSelected enables
' or disables features based on the connected firmware version. Backups call Read_CMD once per
' section, which runs that panel's read routine and waits for its reply buffer to fill before
' copying it. Statistics use two timers: UpdateStats sends a read request and arms TimerGUI,
' AviStats_Answer stores the reply, and TimerGUI displays it once it is present.
Imports System.Text

Public Class DeviceControl_c

    ''' <summary>
    ''' Owning form passed to the constructor; firmware checks and the statistics
    ''' fingerprint/version helpers go through it, while most other calls use the Form1 default
    ''' instance.
    ''' </summary>
    Private _form1 As Form1
    Public Sub New(ByVal form1 As Form1)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        _form1 = form1
    End Sub

    ''' <summary>
    ''' Parameterless read routine of a settings panel, passed with AddressOf to Read_CMD so one
    ''' retry loop serves all nineteen sections.
    ''' </summary>
    Public Delegate Sub ReadFromLogger()
    ''' <summary>
    ''' Latest statistics reply, shared by four paths: cleared by UpdateStats_Tick and
    ''' Clear_statistic_Counter, filled by AviStats_Answer, and read by TimerGUI_Tick, which treats
    ''' empty Data as "no reply yet".
    ''' </summary>
    Public received_stats_data As COMPortConfig_c.BinaryCMD_s
    ''' <summary>
    ''' Called when the panel is shown, so the three feature gates track whichever firmware is
    ''' connected at that moment; e.g. 1.56 allows default configuration but not stats reset, and
    ''' binary backup needs above 2.64, so 2.64 is off and 2.65 is on.
    ''' </summary>
    Public Sub FormSelected()
        ' Factory Setting
        If _form1.FW_connected_device <= 1.55 Then
            Label2.Text = "Upgrade FW to 1.56 or higher for this feature"
            ' In the newer-firmware branch the button is not re-enabled here; it stays as it was
            ' until the user toggles it by clicking the headline (Label4_Click).
            DefaultConfiguration.Enabled = False
        Else
            Label2.Text = "Clears all custom settings" & Chr(13) & Chr(10) & "Click on headline to activate" & Chr(13) & Chr(10) & "button."
        End If
        ' Stats
        If _form1.FW_connected_device <= 1.56 Then
            ' Counters can only be reset above 1.56, matching the early return in
            ' Clear_statistic_Counter.
            ResetStats.Enabled = False
            Label6.Text = "Upgrade FW to 1.56 or higher"
        Else
            ResetStats.Enabled = True
            Label6.Text = "Sets all statistics counter to zero"
        End If
        If _form1.FW_connected_device <= 2.64 Then
            ' Binary backup is off for firmware 2.64 or older and on for anything newer.
            Button3.Enabled = False
        Else
            Button3.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation, sends the default-configuration command, flashes the result, then
    ''' closes and reopens the COM ports to follow the device restart.
    ''' </summary>
    Private Sub DefaultConfiguration_Click(sender As Object, e As EventArgs) Handles DefaultConfiguration.Click

        Dim Receivedpacket As COMPortConfig_c.BinaryCMD_s

        Dim i As New System.Text.ASCIIEncoding
        Dim packet As COMPortConfig_c.BinaryCMD_s

        ' The command carries no payload (Length 0), but Data is still given a one-byte array so
        ' it is not Nothing when the packet is sent.
        packet.Data = New Byte(0) {}

        ' The dialog offers only Yes and No, so the Yes branch is the only one that talks to the
        ' device.
        Select Case MsgBox("Are you sure you want to delete all custom configuration ?", MsgBoxStyle.YesNo, "?")
            Case MsgBoxResult.Yes
                packet.Header = Form1.ComPortConfig.CMD_Header
                packet.Type = Form1.ComPortConfig.CMD_DefaultConfig
                packet.Length = 0
                packet.CRC = 0
                ' SendCommand returns the device's reply; only its Status is used, to choose the
                ' flash colour.
                Receivedpacket = Form1.ComPortConfig.SendCommand(packet)
                If (Receivedpacket.Status = COMPortConfig_c.bCMDStatus_e.Valid) Then
                    DefaultConfiguration.BackColor = Color.Green
                    Application.DoEvents()
                    ' The 500 ms green or red flash is made visible by the DoEvents before the
                    ' blocking Sleep; the colour then returns to that of RebootDevice, used as the
                    ' neutral colour.
                    Threading.Thread.Sleep(500)
                    DefaultConfiguration.BackColor = RebootDevice.BackColor
                Else
                    DefaultConfiguration.BackColor = Color.Red
                    Application.DoEvents()
                    Threading.Thread.Sleep(500)
                    DefaultConfiguration.BackColor = RebootDevice.BackColor
                End If
                ' Reboot FW and wait until up an running !
                Try
                    ' The ports are reopened whatever the reply status was; any exception during
                    ' close, wait or reopen is swallowed, so the panel gives no error if
                    ' reconnection fails.
                    Form1.ComPortConfig.CloseCOMPorts()
                    Application.DoEvents()
                    Application.DoEvents()
                    ' The UI thread is blocked for 15.5 s in total while the device restarts; no
                    ' input is processed during this wait.
                    Threading.Thread.Sleep(15000)
                    Application.DoEvents()
                    Threading.Thread.Sleep(500)
                    Form1.ComPortConfig.OpenCOMPorts()

                Catch ex As Exception

                End Try
            Case MsgBoxResult.No
                'nothing
            Case MsgBoxResult.Cancel
                MessageBox.Show("Cancel button")
        End Select

    End Sub

    ''' <summary>
    ''' Sends the reboot command and ignores the reply, then closes the ports and shows yellow
    ''' (waiting) for 5 s, green for 0.5 s, then the default colour.
    ''' </summary>
    Private Sub RebootDevice_Click(sender As Object, e As EventArgs) Handles RebootDevice.Click
        Dim Receivedpacket As COMPortConfig_c.BinaryCMD_s

        Dim i As New System.Text.ASCIIEncoding
        Dim packet As COMPortConfig_c.BinaryCMD_s

        packet.Data = New Byte(0) {}

        packet.Header = Form1.ComPortConfig.CMD_Header
        packet.Type = Form1.ComPortConfig.CMD_Reboot
        packet.Length = 0
        packet.CRC = 0
        Receivedpacket = Form1.ComPortConfig.SendCommand(packet)
        Try
            ' Ports are closed straight after sending so the client does not hold the link while
            ' the device goes down.
            Form1.ComPortConfig.CloseCOMPorts()
            Application.DoEvents()
            RebootDevice.BackColor = Color.Yellow
            Application.DoEvents()
            Threading.Thread.Sleep(5000)
            RebootDevice.BackColor = Color.Green
            Application.DoEvents()
            Threading.Thread.Sleep(500)
            RebootDevice.BackColor = Color.Transparent

            ' Reconnection is optional; with the box unchecked the ports stay closed until
            ' reopened elsewhere.
            If autoreconn.Checked Then ' Auto Reconnect
                Form1.ComPortConfig.OpenCOMPorts()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves all logger settings to an XML file: choose a file, read each section from the device
    ''' in turn, then hand all nineteen results to the XML writer.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Default file name is today's date plus a fixed suffix, e.g. "20240131 Configuration.xml"
        ' style (yyyyMMdd prefix).
        SaveFileDialog.FileName = DateTime.Now.ToString("yyyyMMdd") & " Configuration.xml"
        If SaveFileDialog.InitialDirectory = "" Then SaveFileDialog.InitialDirectory = "c:"

        ' Cancelling the dialog leaves before the busy marker is set, so the button colour is
        ' untouched.
        Dim result As DialogResult = SaveFileDialog.ShowDialog()
        If result = DialogResult.OK Then
            ' nothing
        Else
            'nothing
            Exit Sub
        End If

        ' Yellow doubles as a busy flag: DoEvents calls during the backup can dispatch another
        ' click, and this check makes that second click return at once.
        If Button1.BackColor = Color.Yellow Then Exit Sub
        Button1.BackColor = Color.Yellow 'indicator that XML backup is busy
        Application.DoEvents()

        '----------------------------------------- create XML ----------------------------------------------------------------
        ' Read all data from logger
        Dim GeneralTempVar As COMPortConfig_c.BinaryCMD_s
        Dim GlobalHWSettingsTempVar As COMPortConfig_c.BinaryCMD_s
        Dim WiFiSettingsTempVar As COMPortConfig_c.BinaryCMD_s
        Dim SysLogTempVar As COMPortConfig_c.BinaryCMD_s
        Dim RS232_1_SettingsTempVar As COMPortConfig_c.BinaryCMD_s
        Dim RS232_2_SettingsTempVar As COMPortConfig_c.BinaryCMD_s
        Dim CAN_1_SettingsTempVar As COMPortConfig_c.BinaryCMD_s
        Dim CAN_2_SettingsTempVar As COMPortConfig_c.BinaryCMD_s
        Dim IMUTempVar As COMPortConfig_c.BinaryCMD_s
        Dim ADCTempVar As COMPortConfig_c.BinaryCMD_s
        Dim MA20_4TempVar As COMPortConfig_c.BinaryCMD_s
        Dim SerialGenericTempVar As COMPortConfig_c.BinaryCMD_s
        Dim CANGenericTempVar As COMPortConfig_c.BinaryCMD_s
        Dim AnalogGenericTempVar As COMPortConfig_c.BinaryCMD_s
        Dim IXDETIXTempVar As COMPortConfig_c.BinaryCMD_s
        Dim Digital_IO_TempVar As COMPortConfig_c.BinaryCMD_s
        Dim USBstickTempVar As COMPortConfig_c.BinaryCMD_s
        Dim IPEndpointTempVar As COMPortConfig_c.BinaryCMD_s
        Dim CloudDataTempVar As COMPortConfig_c.BinaryCMD_s

        ' The Boolean result is not acted on; a section that fails to arrive is still passed on as
        ' a placeholder with Failure status, Length 0 and a two-byte Data array.
        If Not Read_CMD(AddressOf Form1.GeneralSetting.Read_GeneralSettings, Form1.GeneralSetting.localCMD, GeneralTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.GlobalHWSetting.Read_GlobalBlocksSettings, Form1.GlobalHWSetting.localCMD, GlobalHWSettingsTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.WiFiSettings.Read_WiFiSettings, Form1.WiFiSettings.localCMD, WiFiSettingsTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.System_Log.Read_SysLog, Form1.System_Log.localCMD, SysLogTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.RS232_1.Read_RS232_1Settings, Form1.RS232_1.localCMD, RS232_1_SettingsTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.RS232_2.Read_RS232_2Settings, Form1.RS232_2.localCMD, RS232_2_SettingsTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.CAN_1.Read_CAN_1Settings, Form1.CAN_1.localCMD, CAN_1_SettingsTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.CAN_2.Read_Settings, Form1.CAN_2.localCMD, CAN_2_SettingsTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.IMUSettings.Read_IMU_Settings, Form1.IMUSettings.localCMD, IMUTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.ADCSettings.Read_ADC_Settings, Form1.ADCSettings.localCMD, ADCTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.MA20_4.Read_MA20_Settings, Form1.MA20_4.localCMD, MA20_4TempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.SerialGeneric.Read_Settings, Form1.SerialGeneric.localCMD, SerialGenericTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.CANGeneric.Read_Settings, Form1.CANGeneric.localCMD, CANGenericTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.AnalogGeneric.Read_AnalogGeneric_Settings, Form1.AnalogGeneric.localCMD, AnalogGenericTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.IXDETIXLogger.Read_IXDETIX_1Settings, Form1.IXDETIXLogger.localCMD, IXDETIXTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.Digital_IO.Read_IOcntrl_Settings, Form1.Digital_IO.localCMD, Digital_IO_TempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.USBstick.Read_Settings, Form1.USBstick.localCMD, USBstickTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.IPendpoint.Read_Settings, Form1.IPendpoint.localCMD, IPEndpointTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.CloudSettings.Read_CloudSettings, Form1.CloudSettings.localCMD, CloudDataTempVar) Then
        End If

        ' Write all the data settings to the XML file
        Form1.XML_Config.XMLWriter_UserConfig(SaveFileDialog.FileName, GeneralTempVar, GlobalHWSettingsTempVar, WiFiSettingsTempVar, SysLogTempVar,
                                              RS232_1_SettingsTempVar, RS232_2_SettingsTempVar, CAN_1_SettingsTempVar, CAN_2_SettingsTempVar, IMUTempVar, ADCTempVar,
                                              MA20_4TempVar, SerialGenericTempVar, CANGenericTempVar, AnalogGenericTempVar, IXDETIXTempVar, Digital_IO_TempVar,
                                              USBstickTempVar, IPEndpointTempVar, CloudDataTempVar)

        ' The green flash marks the end of writing; it runs whether or not every section was read
        ' successfully.
        Button1.BackColor = Color.Green 'indicator that XML backup is finished
        Application.DoEvents()
        Threading.Thread.Sleep(500)
        Application.DoEvents()
        Button1.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Restores settings from a chosen XML file through XML_Config; applying them to the device is
    ''' left to XMLReader_UserConfig.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        OpenFileDialog.Filter = "XML (*.xml) | *.xml; ..."

        Dim result As DialogResult = OpenFileDialog.ShowDialog()
        If result = DialogResult.OK Then
            ' nothing
        Else
            'nothing
            Exit Sub
        End If

        ' Same yellow busy guard as the backup buttons, against re-entry through DoEvents.
        If Button2.BackColor = Color.Yellow Then Exit Sub
        Button2.BackColor = Color.Yellow
        Application.DoEvents()

        ' load XML
        Form1.XML_Config.XMLReader_UserConfig(OpenFileDialog.FileName)

        ' The button caption is set again after each restore; the colour sequence then runs yellow
        ' → green for 500 ms → transparent.
        Button2.Text = "Restore (XML)"
        Button2.BackColor = Color.Green
        Application.DoEvents()
        Threading.Thread.Sleep(500)
        Application.DoEvents()
        Button2.BackColor = Color.Transparent

    End Sub


    '----------------------------------------- Read CMD's for Backup from logger ----------------------------------------------------------------
    Private Function Read_CMD(ByVal ReadFctDelegate As ReadFromLogger, ByRef localvar As COMPortConfig_c.BinaryCMD_s, ByRef targetCMD As COMPortConfig_c.BinaryCMD_s) As Boolean
        'Reset
        Dim Count As Integer = 0
        ' Up to five attempts: each empty check costs about 300 ms (150 ms after the read call
        ' plus 150 ms more), so a section that never answers gives up after roughly 1.5 s plus the
        ' time of the read calls.
        Do
            ' Clears the panel's reply buffer first so a reply left from an earlier read is not
            ' taken as the answer to this one.
            localvar = Nothing

            ' The loop succeeds only if localvar.Data has been set by the time of the check below,
            ' either during this call or while DoEvents runs queued messages.
            ReadFctDelegate()
            System.Threading.Thread.Sleep(150)
            Application.DoEvents()

            'Evaluate data
            If IsNothing(localvar.Data) Then
                System.Threading.Thread.Sleep(150)
                Count = Count + 1

                ' Count runs 1 to 5: attempts 1-4 retry, and the fifth empty result produces the
                ' failure placeholder.
                If Count < 5 Then
                    Continue Do
                Else
                    ' Failure placeholder: Length 0, a two-element Data array (ReDim upper bound
                    ' 1) and Failure status, so callers still get a non-Nothing Data.
                    targetCMD.Length = 0
                    ReDim targetCMD.Data(1)
                    targetCMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
                    Return False
                End If
            Else
                ' The whole reply is copied into the caller's variable; the panel's buffer is then
                ' emptied so the next read starts clean.
                targetCMD = localvar 'copy
                localvar = Nothing 'reset
                Return True
            End If
        Loop
    End Function

    ''' <summary>
    ''' Clicking the headline arms or disarms the default-configuration button, so a reset takes two
    ''' deliberate actions; firmware at or below 1.55 ignores the click.
    ''' </summary>
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        If Form1.FW_connected_device <= 1.55 Then Exit Sub

        If DefaultConfiguration.Enabled Then
            DefaultConfiguration.Enabled = False
        Else
            DefaultConfiguration.Enabled = True
        End If
    End Sub

    Private Sub ResetStats_Click(sender As Object, e As EventArgs) Handles ResetStats.Click
        ' The value 255 is passed as flag; the reset command itself always writes the bytes 0xFF,
        ' 0x00.
        Clear_statistic_Counter(255)
    End Sub

    ''' <summary>
    ''' Sends a statistics write that resets the counters; returns -1 when the firmware is 1.56 or
    ''' older. It starts TimerGUI and marks both clear buttons yellow until AviShowAnswerHandler
    ''' shows the next statistics reply.
    ''' </summary>
    Public Function Clear_statistic_Counter(flag As Integer)


        Dim i As New System.Text.ASCIIEncoding

        Dim MySendCmd1 As FormatCom_c.return_s

        Dim Resp1(100) As Byte
        Dim f As New System.Text.ASCIIEncoding
        ' Emptying the shared reply makes TimerGUI wait for a fresh answer rather than redisplay
        ' old counters.
        received_stats_data = Nothing
        If _form1.FW_connected_device <= 1.56 Then
            Return -1
        End If
        ' TimerGUI is enabled before the command is sent, so the yellow markers are cleared only
        ' once a statistics reply is present.
        Me.TimerGUI.Enabled = True

        Try

            '      Requested ALL statistics Setting
            '   ----------------------------------------------------------
            '     Memory Buffer        |      Access    |    Value
            '   ----------------------------------------------------------
            '   Header = 2 Bytes       |    W/R         |   0xAA55
            '   Type = 1 Bytes         |      R         |   0x0A  CMD_statistics
            '   RW = 1 Bytes           |      R         |   0x57  (‘W’ = 0x57, ‘R’ = 0x52)
            '   Length = 2 Bytes       |      R         |   0x...
            '   Data = X Bytes         |      R         |   Value
            'Data.....
            '	Finger Print		             2 Bytes
            '	Version		                     1 Bytes
            '   index                          2 Bytes
            '           50  CAN2ReceivedCnt,          ' Unsigned Int32       4
            '           51  CAN2ReceiveErrors,        ' Unsigned Int32       4
            '           54  CAN1ReceivedCnt,          ' Unsigned Int32       4
            '           55  CAN1ReceivedErrors,       ' Unsigned Int32       4
            '           60  CAN2SendMsgCnt,       ' Unsigned Int32       4
            '           61  CAN2SendErrors,       ' Unsigned Int32       4
            '           64  CAN1SendMsgCnt,       ' Unsigned Int32       4
            '           65  CAN1SendErrors,       ' Unsigned Int32       4


            MySendCmd1.command.Data = New Byte(500) {}
            MySendCmd1.flag = New Byte(8) {}
            MySendCmd1.command.Header = Form1.ComPortConfig.CMD_Header
            MySendCmd1.command.Type = Form1.ComPortConfig.CMD_statistics
            MySendCmd1.command.RW = Form1.ComPortConfig.CMD_Write
            MySendCmd1.n = 0
            ' Each Set call returns the number of bytes it added, so n is both the offset for the
            ' next field and, at the end, the payload Length.
            MySendCmd1.n += _form1.ComPortConfig.SetFingerPrint(MySendCmd1.command)
            MySendCmd1.n += _form1.ComPortConfig.SetVersion(MySendCmd1.command, 1)
            MySendCmd1.n += _form1.ComPortConfig.SetInt16(MySendCmd1.command, 0, MySendCmd1.n)
            ' adding reset stats
            MySendCmd1.command.Data(MySendCmd1.n) = &HFF
            MySendCmd1.command.Data(MySendCmd1.n + 1) = &H0
            MySendCmd1.n += 2
            ' end adding reset stats

            MySendCmd1.command.CRC = Nothing
            MySendCmd1.command.Length = MySendCmd1.n
            ' The reply replaces the command in MySendCmd1 but is not inspected; success is shown
            ' only through the statistics path.
            MySendCmd1.command = Form1.ComPortConfig.SendCommand(MySendCmd1.command)
            ' The CAN_1 panel's clear button shares the busy colour, and both are restored
            ' together by AviShowAnswerHandler.
            Form1.CAN_1.ClearStats.BackColor = Color.Yellow
            ResetStats.BackColor = Color.Yellow
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Shows eight 32-bit counters from a statistics reply in the CAN_1 and CAN_2 panels; returns
    ''' -1 while no reply has been stored, leaving TimerGUI running so the next tick tries again.
    ''' </summary>
    Public Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim MySendCmd As FormatCom_c.return_s
        MySendCmd.command.Data = New Byte(500) {}
        MySendCmd.flag = New Byte(8) {}

        Dim utf As New System.Text.ASCIIEncoding()

        ' The empty check is on the shared field; TimerGUI_Tick passes that same field as CMD, so
        ' both refer to the same reply.
        If IsNothing(received_stats_data.Data) Then
            Return -1
        End If
        ' Counters are shown only if the fingerprint matches; otherwise the timer is still stopped
        ' below and the labels keep their old values.
        If _form1.ComPortConfig.CheckFingerPrint(CMD) Then
            Dim fw_version As Integer

            Dim value As UInt32
            fw_version = _form1.ComPortConfig.CheckVersion(CMD)

            ' Counters sit at fixed offsets 12 to 40 in 4-byte steps, so Data must hold at least
            ' 44 bytes. BitConverter uses machine byte order. The order is CAN2 received, CAN2
            ' receive errors, CAN1 received, CAN1 receive errors, CAN2 sent, CAN2 send errors,
            ' CAN1 sent, CAN1 send errors.
            value = BitConverter.ToUInt32(CMD.Data, 12)
            _form1.CAN_2.CAN2received.Text = value.ToString
            value = BitConverter.ToUInt32(CMD.Data, 16)
            _form1.CAN_2.CAN2recerror.Text = value.ToString
            value = BitConverter.ToUInt32(CMD.Data, 20)
            _form1.CAN_1.CAN1received.Text = value.ToString
            value = BitConverter.ToUInt32(CMD.Data, 24)
            _form1.CAN_1.CAN1recerror.Text = value.ToString
            value = BitConverter.ToUInt32(CMD.Data, 28)
            _form1.CAN_2.CAN2sendcnt.Text = value.ToString
            value = BitConverter.ToUInt32(CMD.Data, 32)
            _form1.CAN_2.CAN2senderr.Text = value.ToString
            value = BitConverter.ToUInt32(CMD.Data, 36)
            _form1.CAN_1.CAN1sendcnt.Text = value.ToString
            value = BitConverter.ToUInt32(CMD.Data, 40)
            _form1.CAN_1.CAN1senderr.Text = value.ToString
        End If

        ' Stopping TimerGUI ends the wait started by UpdateStats_Tick or Clear_statistic_Counter;
        ' the buttons go back from yellow to transparent.
        Me.TimerGUI.Enabled = False
        'restore reset screen
        Form1.CAN_1.ClearStats.BackColor = Color.Transparent
        ResetStats.BackColor = Color.Transparent
    End Function


    ''' <summary>
    ''' Periodic poll: empties the shared reply, arms TimerGUI, and sends a statistics read if the
    ''' serial port is open.
    ''' </summary>
    Private Sub UpdateStats_Tick(sender As Object, e As EventArgs) Handles UpdateStats.Tick
        Dim MySendCmd As FormatCom_c.return_s

        Dim Resp1(100) As Byte
        Dim f As New System.Text.ASCIIEncoding
        Dim a As New System.Text.ASCIIEncoding
        received_stats_data = Nothing
        ' TimerGUI is armed before the port check, so with the port closed it keeps ticking and
        ' returning -1 until a reply appears.
        Me.TimerGUI.Enabled = True
        ' ------------------------
        ' Polling the statistics
        '------------------------
        If Not Form1.ComPortConfig.SerialCOMPort.IsOpen Then Exit Sub
        Try

            '  Read ALL statistics  Setting
            '   ----------------------------------------------------------
            '     Memory Buffer        |      Access    |    Value
            '   ----------------------------------------------------------
            '   Header = 2 Bytes       |    W/R         |   0xAA55
            '   Type = 1 Bytes         |      R         |   0x0A  CMD_statistics
            '   RW = 1 Bytes           |      R         |   0x52  (‘W’ = 0x57, ‘R’ = 0x52)
            '   Length = 2 Bytes       |      R         |   0x...
            '   Data = X Bytes         |      R         |   Value
            'Data.....
            '	Finger Print		             2 Bytes
            '	Version		                     1 Bytes
            '   index                          2 Bytes

            MySendCmd.command.Data = New Byte(10) {}
            ' The request payload buffer here has 11 bytes (upper bound 10), so the header fields
            ' plus the two selector bytes must fit in it.
            MySendCmd.flag = New Byte(8) {}
            MySendCmd.command.Header = Form1.ComPortConfig.CMD_Header
            MySendCmd.command.Type = Form1.ComPortConfig.CMD_statistics
            MySendCmd.command.RW = Form1.ComPortConfig.CMD_Read
            MySendCmd.n = 0
            MySendCmd.n += _form1.ComPortConfig.SetFingerPrint(MySendCmd.command)
            MySendCmd.n += _form1.ComPortConfig.SetVersion(MySendCmd.command, 1)
            MySendCmd.n += _form1.ComPortConfig.SetInt16(MySendCmd.command, 0, MySendCmd.n)
            ' Set reset stats member
            '   counter_id = 0xFF
            MySendCmd.command.Data(MySendCmd.n) = &HFF
            MySendCmd.command.Data(MySendCmd.n + 1) = &H0
            MySendCmd.n += 2
            MySendCmd.command.CRC = Nothing
            MySendCmd.command.Length = MySendCmd.n
            ' The value SendCommand returns is kept only in the local MySendCmd; the displayed
            ' counters come from received_stats_data.
            MySendCmd.command = Form1.ComPortConfig.SendCommand(MySendCmd.command)


        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Stores a statistics reply in the shared field for TimerGUI to pick up; nothing is assigned
    ''' to the function's return value.
    ''' </summary>
    Public Function AviStats_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        received_stats_data = CMD
    End Function

    ''' <summary>
    ''' Each tick tries to show the stored reply; the handler stops this timer once a reply has been
    ''' displayed.
    ''' </summary>
    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick
        AviShowAnswerHandler(received_stats_data)
    End Sub

    ''' <summary>
    ''' Binary backup: same dialog, busy guard and nineteen-section read order as the XML backup,
    ''' but written with StoreSettingsBin, which also receives the connected firmware version.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Same date-prefixed default name as the XML backup, with a .bin extension.
        SaveFileDialog.FileName = DateTime.Now.ToString("yyyyMMdd") & " Configuration.bin"
        If SaveFileDialog.InitialDirectory = "" Then SaveFileDialog.InitialDirectory = "c:"

        Dim result As DialogResult = SaveFileDialog.ShowDialog()
        If result = DialogResult.OK Then
            ' nothing
        Else
            'nothing
            Exit Sub
        End If

        ' Yellow busy guard against a second click dispatched by DoEvents during the long read
        ' sequence.
        If Button3.BackColor = Color.Yellow Then Exit Sub
        Button3.BackColor = Color.Yellow 'indicator that BIN backup is busy
        Application.DoEvents()

        '----------------------------------------- create BIN file ----------------------------------------------------------------

        ' Read all data from logger
        Dim GeneralTempVar As COMPortConfig_c.BinaryCMD_s
        Dim GlobalHWSettingsTempVar As COMPortConfig_c.BinaryCMD_s
        Dim WiFiSettingsTempVar As COMPortConfig_c.BinaryCMD_s
        Dim SysLogTempVar As COMPortConfig_c.BinaryCMD_s
        Dim RS232_1_SettingsTempVar As COMPortConfig_c.BinaryCMD_s
        Dim RS232_2_SettingsTempVar As COMPortConfig_c.BinaryCMD_s
        Dim CAN_1_SettingsTempVar As COMPortConfig_c.BinaryCMD_s
        Dim CAN_2_SettingsTempVar As COMPortConfig_c.BinaryCMD_s
        Dim IMUTempVar As COMPortConfig_c.BinaryCMD_s
        Dim ADCTempVar As COMPortConfig_c.BinaryCMD_s
        Dim MA20_4TempVar As COMPortConfig_c.BinaryCMD_s
        Dim SerialGenericTempVar As COMPortConfig_c.BinaryCMD_s
        Dim CANGenericTempVar As COMPortConfig_c.BinaryCMD_s
        Dim AnalogGenericTempVar As COMPortConfig_c.BinaryCMD_s
        Dim IXDETIXTempVar As COMPortConfig_c.BinaryCMD_s
        Dim Digital_IO_TempVar As COMPortConfig_c.BinaryCMD_s
        Dim USBstickTempVar As COMPortConfig_c.BinaryCMD_s
        Dim IPEndpointTempVar As COMPortConfig_c.BinaryCMD_s
        Dim CloudDataTempVar As COMPortConfig_c.BinaryCMD_s

        ' Sections are read in the same fixed order as for XML and passed to StoreSettingsBin in
        ' that order; failed reads arrive as Failure placeholders.
        If Not Read_CMD(AddressOf Form1.GeneralSetting.Read_GeneralSettings, Form1.GeneralSetting.localCMD, GeneralTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.GlobalHWSetting.Read_GlobalBlocksSettings, Form1.GlobalHWSetting.localCMD, GlobalHWSettingsTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.WiFiSettings.Read_WiFiSettings, Form1.WiFiSettings.localCMD, WiFiSettingsTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.System_Log.Read_SysLog, Form1.System_Log.localCMD, SysLogTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.RS232_1.Read_RS232_1Settings, Form1.RS232_1.localCMD, RS232_1_SettingsTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.RS232_2.Read_RS232_2Settings, Form1.RS232_2.localCMD, RS232_2_SettingsTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.CAN_1.Read_CAN_1Settings, Form1.CAN_1.localCMD, CAN_1_SettingsTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.CAN_2.Read_Settings, Form1.CAN_2.localCMD, CAN_2_SettingsTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.IMUSettings.Read_IMU_Settings, Form1.IMUSettings.localCMD, IMUTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.ADCSettings.Read_ADC_Settings, Form1.ADCSettings.localCMD, ADCTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.MA20_4.Read_MA20_Settings, Form1.MA20_4.localCMD, MA20_4TempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.SerialGeneric.Read_Settings, Form1.SerialGeneric.localCMD, SerialGenericTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.CANGeneric.Read_Settings, Form1.CANGeneric.localCMD, CANGenericTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.AnalogGeneric.Read_AnalogGeneric_Settings, Form1.AnalogGeneric.localCMD, AnalogGenericTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.IXDETIXLogger.Read_IXDETIX_1Settings, Form1.IXDETIXLogger.localCMD, IXDETIXTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.Digital_IO.Read_IOcntrl_Settings, Form1.Digital_IO.localCMD, Digital_IO_TempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.USBstick.Read_Settings, Form1.USBstick.localCMD, USBstickTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.IPendpoint.Read_Settings, Form1.IPendpoint.localCMD, IPEndpointTempVar) Then
        End If
        If Not Read_CMD(AddressOf Form1.CloudSettings.Read_CloudSettings, Form1.CloudSettings.localCMD, CloudDataTempVar) Then
        End If

        ' Write all the data settings to the BIN file
        Form1.XML_Config.StoreSettingsBin(SaveFileDialog.FileName, GeneralTempVar, GlobalHWSettingsTempVar, WiFiSettingsTempVar, SysLogTempVar,
                                              RS232_1_SettingsTempVar, RS232_2_SettingsTempVar, CAN_1_SettingsTempVar, CAN_2_SettingsTempVar, IMUTempVar, ADCTempVar,
                                              MA20_4TempVar, SerialGenericTempVar, CANGenericTempVar, AnalogGenericTempVar, IXDETIXTempVar, Digital_IO_TempVar,
                                              USBstickTempVar, IPEndpointTempVar, CloudDataTempVar, _form1.FW_connected_device)

        ' Green marks the end of writing, shown for 500 ms before the button returns to
        ' transparent.
        Button3.BackColor = Color.Green 'indicator that BIN backup is finished
        Application.DoEvents()
        Threading.Thread.Sleep(500)
        Application.DoEvents()
        Button3.BackColor = Color.Transparent
    End Sub
End Class
