' Reads and writes a device's analog-output configuration over the command link and shows it on a
' form. It also runs sampling routines that measure a resistance sensor against known test plugs
' and derive offset and slope values. A read or write sends a binary command and enables TimerGUI.
' Read_Answer stores the reply in localCMD, and each timer tick passes it to AviShowAnswerHandler,
' which decodes fixed byte offsets into the controls and then stops the timer. The three
' calibration timers repeat that read cycle while the handler adds each answer to the shared sums
' and counts down. When a counter reaches zero, its timer computes a result and, for offset and
' slope, writes it back to the device.
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.ComponentModel


Public Class AnalogGeneric
    ''' <summary>
    ''' Last answer handed over by Read_Answer. It is reset before each read or write so the GUI
    ''' timer waits for a fresh reply.
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s
    ''' <summary>
    ''' Correction results. The raw variants are derived from averaged ADC counts and are what the
    ''' timers put into Offset and Slope; the others are derived from the converted resistance.
    ''' </summary>
    Public deltaRoffset, deltaRrawoffset, deltaRslope, deltaRrawslope As Double
    ''' <summary>
    ''' Remaining offset samples. CalOffset_Click sets it to 50, and AviShowAnswerHandler decrements
    ''' it once per received answer.
    ''' </summary>
    Public SampleCount As UInt16
    ''' <summary>
    ''' Remaining slope samples, counted the same way, started by CalSlope_Click.
    ''' </summary>
    Public SampleCountSlope As UInt16
    ''' <summary>
    ''' Running sums over the sample windows. The R sums hold converted resistance; the Raw sums
    ''' hold the signed 32-bit value from byte 40. Each calibration start resets its own pair.
    ''' </summary>
    Public SummeTempRoffset, SummeTempRawOffset, SummeTempRSlope, SummeTempRawSlope As Double
    ''' <summary>
    ''' Remaining samples for the plug check started by Calibrate_Click.
    ''' </summary>
    Public SampleCountCal As UInt16
    ''' <summary>
    ''' Extremes of the resistance seen during the plug check. A value of 0 means not yet set, so
    ''' the first sample replaces both.
    ''' </summary>
    Public MaxTempR, MinTempR As Double
    'this is the form1 object.
    Dim _form1 As Form1

    Public Sub New(form1 As Form1)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _form1 = form1

    End Sub

    ''' <summary>
    ''' Scratch values reused while decoding the offset and slope floats from an answer.
    ''' </summary>
    Private temp_offset, temp_slope As Single
    Private PC_found As Byte
    Private GPSFix As Byte
    Private GPSCon As Byte
    ''' <summary>
    ''' Prepares the form when it is shown. It starts a config read, then shows or hides controls by
    ''' calibration setting, firmware version and selected tree node. Later blocks override earlier
    ''' ones, so the node-specific settings win.
    ''' </summary>
    Sub FormSelected()
        'allow reading of config
        Read_AnalogGeneric_Settings()
        ' The Calibrate button and its result box stay visible only when the calibration setting
        ' is exactly "Calibrate".
        If Form1.Config.LorsatecCalibration <> "Calibrate" Then
            Calibrate.Visible = False
            CalResult.Visible = False
            CalClear.Visible = False
            CalOffset.Visible = False
            CalSlope.Visible = False

        End If
        CalClear.Visible = False
        CalSlope.Visible = False
        CalOffset.Visible = False
        ' For firmware older than 2.28 the fields are locked at the neutral 0 and 1; newer
        ' firmware gets the same defaults but editable. The answer to the read started above
        ' replaces both texts once it arrives.
        If _form1.FW_connected_device < 2.28 Then
            'offset is disabled, only mA
            Offset.Enabled = False
            Offset.Text = " 0"
            Slope.Enabled = False
            Slope.Text = " 1"
        Else
            Offset.Enabled = True
            Offset.Text = " 0"
            Slope.Enabled = True
            Slope.Text = " 1"

        End If



        'Change the behaviour for GPS readout
        If _form1.GeneralSetting.TreeNodeCode = General_Settings_c.GlobalFct_40_Thies_1 Then
            'GPS readout options
            TextBox.Visible = False
            Label7.Visible = False
            ' Thies node: the first offset field is relabelled for channel 3, and the second pair
            ' of fields is shown for channel 4.
            OffsetSlope.Text = " Zeroing (Ch 3)"
            Label9.Visible = True
            Label10.Visible = True
            Label10.Text = "Zeroing (Ch 4)"
            Label11.Visible = True
            Offset2.Visible = True
            Slope2.Visible = True
        End If

        ' The calibration buttons are hidden above for every node and shown again only here.
        If _form1.GeneralSetting.TreeNodeCode = General_Settings_c.GlobalFct_40_IXDETIX_Log Then
            'remove not needed options
            StorageFormat.Visible = False
            ' IXDETIX logger: storage and timestamp options are hidden, and the offset and unit
            ' fields are opened for the resistance readout.
            Label6.Visible = False
            FileTimeStp.Visible = False
            Timestamp.Visible = False
            'allow changes
            OffsetSlope.Enabled = True
            OffsetSlope.Text = "R117 ADC"
            Offset.Enabled = True
            TextBox.Enabled = True
            CalClear.Visible = True
            CalSlope.Visible = True
            CalOffset.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Sends a read request and returns at once; the GUI timer shows the answer later. Send errors
    ''' are swallowed, in which case TimerGUI stays enabled and ReadConfig stays yellow. The return
    ''' value is always 0.
    ''' </summary>
    Public Function Read_AnalogGeneric_Settings()
        'String holder
        Dim StingConverte As New System.Text.ASCIIEncoding
        Dim label(100) As Byte
        localCMD = Nothing ' reset answer in GUI
        'Start timer to check on results
        TimerGUI.Enabled() = True
        'read config (10.)
        Try
            'define the CMD lenght
            Dim SendCMD As New FormatCom_c.return_s
            ' A read carries no payload, hence Length 0 and a two-byte data array.
            ReDim SendCMD.command.Data(1)
            ReDim SendCMD.Flag(8)

            ReadConfig.BackColor() = Color.Yellow
            'create CMD header
            SendCMD.command.Header = Form1.ComPortConfig.CMD_Header
            'command 10
            SendCMD.command.Type = Form1.ComPortConfig.CMD_AnalogGeneric
            SendCMD.command.Length = 0
            'this function starts at next available location in CMD.Data
            SendCMD.n = 0
            'is a read command
            SendCMD.command.RW = Asc("R")
            SendCMD.n += 1
            'create checksum without checksum ;-)
            SendCMD.command.CRC = 0
            SendCMD.command = Form1.ComPortConfig.SendCommand(SendCMD.command)

        Catch ex As Exception
        End Try
        Return 0
    End Function
    'show answers in GUI
    Private Sub TimerGUI_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerGUI.Tick
        ''read config (10.)
        AviShowAnswerHandler(localCMD)
    End Sub

    ''' <summary>
    ''' Hand-off point for the reply. It stores the reply in localCMD, where the next TimerGUI tick
    ''' picks it up, and returns a new empty command.
    ''' </summary>
    Public Function Read_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        localCMD = CMD
        Dim CMD_return As New COMPortConfig_c.BinaryCMD_s
        Return CMD_return
    End Function
    'if correct answer to read config is received show it!
    Public Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        'Create struct to hold return values from function calls (format, CMD)
        Dim SendCMD As New FormatCom_c.return_s
        ReDim SendCMD.command.Data(500)
        ReDim SendCMD.Flag(8)

        'String holder
        Dim StingConverte As New System.Text.ASCIIEncoding
        ' No answer yet: return -1 and leave the timer running so the next tick tries again.
        If IsNothing(localCMD.Data) Then
            Return -1
        End If
        Const CMDVersion As Integer = 1
        Dim temporary As Double
        Dim p As Single
        ' Only answers whose fingerprint matches are decoded. The End If near the bottom closes
        ' this block and the timer is stopped after it, so any answer with data ends the wait,
        ' matched or not.
        If _form1.ComPortConfig.CheckFingerPrint(CMD) Then
        Dim ReadbackVersion As Integer = _form1.ComPortConfig.CheckVersion(CMD)
        If ReadbackVersion = 2 Then
        End If
        'display everything
        temporary = System.BitConverter.ToUInt16(CMD.Data, 8).ToString()
        Select Case temporary
            Case 4102 'file endpoint
                FileEndpoint.Text = "Generic file"
            Case 4107
                FileEndpoint.Text = "CAN Output"
        End Select

        ' Format codes 0 to 6 map to the same list used for NetworkStr; unknown codes show "Off".
        ' Offset and Slope are filled after this, so any defaults a format change writes through
        ' mAconversion are replaced by the device values.
        temporary = System.BitConverter.ToUInt16(CMD.Data, 10).ToString()
        Select Case temporary
            Case 0
                StorageFormat.Text = "Off"
            Case 1
                StorageFormat.Text = "4x Raw values (NMEA)"
            Case 2
                StorageFormat.Text = "4x Voltage (V) (NMEA)"
            Case 3
                StorageFormat.Text = "2x Current (mA) (NMEA)"
            Case 4
                StorageFormat.Text = "4x Current (mA) (NMEA)"
            Case 5
                StorageFormat.Text = "8x Voltage (V) (NMEA)"
            Case 6
                StorageFormat.Text = "2x Voltage (V) (NMEA)"
            Case Else
                StorageFormat.Text = "Off"
        End Select
        ' Any non-zero byte checks the box.
        FileTimeStp.Checked() = CMD.Data(12)
        temporary = System.BitConverter.ToUInt16(CMD.Data, 16).ToString()
        Select Case temporary
            Case 0
                NetEndpoint.Text = "Off"
            Case 4105 'network endpoint
                NetEndpoint.Text = "Network (IP)"
            Case 4099 'serial output
                NetEndpoint.Text = "Serial Output"
            Case Else
                NetEndpoint.Text = "Off"
        End Select
        temporary = System.BitConverter.ToUInt16(CMD.Data, 18).ToString()
        Select Case temporary
            Case 0
                NetworkStr.Text = "Off"
            Case 1
                NetworkStr.Text = "4x Raw values (NMEA)"
            Case 2
                NetworkStr.Text = "4x Voltage (V) (NMEA)"
            Case 3
                NetworkStr.Text = "2x Current (mA) (NMEA)"
            Case 4
                NetworkStr.Text = "4x Current (mA) (NMEA)"
            Case 5
                NetworkStr.Text = "8x Voltage (V) (NMEA)"
            Case 6
                NetworkStr.Text = "2x Voltage (V) (NMEA)"
            Case Else
                NetworkStr.Text = "Off"
        End Select
        If _form1.GeneralSetting.TreeNodeCode = General_Settings_c.GlobalFct_40_Thies_1 Then
            ' Thies layout has an extra float at 20 for channel 4 zeroing; other nodes leave
            ' Offset2 untouched.
            temp_offset = System.BitConverter.ToSingle(CMD.Data, 20)
            Offset2.Text = temp_offset.ToString
        Else
        End If
        temp_offset = System.BitConverter.ToSingle(CMD.Data, 24)
        Offset.Text = temp_offset.ToString
        temp_slope = System.BitConverter.ToSingle(CMD.Data, 28)
        Slope.Text = temp_slope.ToString
        ' For Thies a second slope float sits at 32, which moves the unit text to 36 and reads
        ' only 3 characters. Other nodes read 7 characters from 32.
        If _form1.GeneralSetting.TreeNodeCode = General_Settings_c.GlobalFct_40_Thies_1 Then
            temp_offset = System.BitConverter.ToSingle(CMD.Data, 32)
            Slope2.Text = temp_offset.ToString
            'textbox
            TextBox.Text = StingConverte.GetString(CMD.Data, 36, 3)

        Else
            'textbox
            TextBox.Text = StingConverte.GetString(CMD.Data, 32, 7)
        End If


        ' does the answer contain any value for the pt1000x readout?
        If CMD.Data.Length > 41 Then
            ' An answer longer than 41 bytes carries the resistance readout, so its labels are
            ' shown.
            Label12.Visible = True
            PT1xT.Visible = True
            Label14.Visible = True
            PT1xR.Visible = True
            Label15.Visible = True
            Label13.Visible = True

            'get raw data
            Dim TempRaw = System.BitConverter.ToSingle(CMD.Data, 40)
            ' The four bytes at 40 are read as a signed 32-bit count; TempRaw holds the same bytes
            ' read as a float.
            Dim TempRawInt As Double = System.BitConverter.ToInt32(CMD.Data, 40)
            'zeroing
            If SampleCount > 0 Then

                ' Raw counts are summed before conversion. The counters are decremented further
                ' down, only after the converted value has also been added.
                SummeTempRawOffset += TempRawInt
                Debug.WriteLine("Sample Count: " & SampleCount & "  TempRaw: " & TempRawInt & "  Summe: " & SummeTempRawOffset)
            End If
            If SampleCountSlope > 0 Then
                SummeTempRawSlope += TempRawInt
            End If

            ' Scales the count to resistance as count / 2147483647 * 2 / 8 / 0.0001. Example:
            ' 100000000 gives 0.046566, times 2 is 0.093132, over 8 is 0.011642, and over 0.0001
            ' is about 116.4.
            TempRawInt = (TempRawInt / 2147483647 * 2) / 8 / 0.0001 'convert to R
            'now - what is the zeroing value for later calibration?
            If SampleCount > 0 Then

                SummeTempRoffset += TempRawInt
                Debug.WriteLine("Sample Count: " & SampleCount & "  TempR: " & TempRawInt & "  Summe: " & SummeTempRoffset)
                ' Each answer consumes one sample, so 50 answers finish a window however many
                ' ticks it takes.
                SampleCount -= 1
            End If
            If SampleCountSlope > 0 Then
                SummeTempRSlope += TempRawInt
                SampleCountSlope -= 1
            End If
            ' zeroing done
            ' calibration measure Max / Min
            If (SampleCountCal > 0) Then
                ' Because 0 marks an empty extreme, the first sample sets both, and a reading of
                ' exactly 0 counts as unset. Samples are taken here before the plausibility range
                ' below is checked.
                If (TempRawInt > MaxTempR) Or (MaxTempR = 0) Then
                    MaxTempR = TempRawInt
                End If
                If (TempRawInt < MinTempR) Or (MinTempR = 0) Then
                    MinTempR = TempRawInt
                End If
                SampleCountCal -= 1
            End If

            ' Only values between 50 and 200 count as a connected sensor. The sums and extremes
            ' above have already taken this sample whether or not it passes.
            If (TempRawInt > 50) And (TempRawInt < 200) Then 'ADC connected - R117 connected (range50-200 R = 15...108°C)
                PT1xR.Text = TempRawInt.ToString("0.0")
                ' A zero offset means no offset calibration has been written yet, so there is
                ' nothing to clear.
                If Offset.Text = "0" Then 'no calibration done yet
                    CalClear.Enabled = False
                Else
                    CalClear.Enabled = True
                End If
                'only 1 cal fuction can be active at the time, 
                'as for offset R, a new offset is applied, new slope data is not known...
                CalOffset.Enabled = False
                CalSlope.Enabled = False

                TestPlug.Visible = False
                TestPlug.Text = "no tester"
                'known values - blue plug (82R)
                If ((TempRawInt < 90) And (TempRawInt > 70)) Then 'zeroing for resistance
                    ' Blue plug window, 70 to 90: offset calibration is offered only while Offset
                    ' is still 0. Example: 82.4 gives deltaRoffset = (82.4 - 82) * 10000 = 4000.
                    deltaRoffset = (TempRawInt - 82) * 10000
                    If Offset.Text = "0" Then 'only allow if zeroing not alrady done
                        CalOffset.Enabled = True
                    Else
                        CalOffset.Enabled = False
                    End If

                    CalSlope.Enabled = False
                    TestPlug.Text = "Found: 82R (blue)"
                    TestPlug.Visible = True
                End If

                'known values - green plug (120R)
                If ((TempRawInt > 115) And (TempRawInt < 140)) Then 'calibrating my best resistance
                    'enable slope calibration only if offset clalibrtion is ok, 
                    If (Slope.Text = "1000") And (Offset.Text <> "0") Then
                        ' Slope calibration needs the state left by offset calibration: Slope
                        ' still at the 1000 set by CalOffset_Click and a non-zero Offset.
                        CalSlope.Enabled = True
                    Else
                        CalSlope.Enabled = False
                    End If
                    ' Slope estimate from this single sample. Example: 118 gives (120 - 118) / 38
                    ' = 0.0526, so 1000 + 52.6 = 1052.6.
                    deltaRslope = (120 - TempRawInt)
                    deltaRslope = (deltaRslope / 38)
                    deltaRslope = 1000 + deltaRslope * 1000 'based on 120 r


                    TestPlug.Text = "Found: 120R (green)"
                    TestPlug.Visible = True
                End If
                'most probably used as reference - orange plug (100R)
                If ((TempRawInt > 95) And (TempRawInt < 105)) Then
                    TestPlug.Text = "Found: 100R (orange)"
                End If
                'converting R to C

                Dim v As Single = TempRawInt
                ' Fifth-order polynomial from resistance to temperature; v is raised one power per
                ' step. Example: at 100 the terms are -242.02 + 222.28 + 25.859 - 4.826 - 2.818 +
                ' 1.524, which comes to about 0.
                p = -242.02
                'calculate temperatures
                p += 2.2228 * v
                v *= TempRawInt
                p += 0.0025859 * v
                v *= TempRawInt
                p -= 0.000004826 * v
                v *= TempRawInt
                p -= 0.000000028183 * v
                v *= TempRawInt
                p += 0.00000000015243 * v
                PT1xT.Text = p.ToString("F1")
            Else
                ' Out of range: calibration is blocked while clearing stays possible.
                CalSlope.Enabled = False
                CalOffset.Enabled = False
                CalClear.Enabled = True
                TestPlug.Visible = False
                ' A custom format with no digit placeholders prints its letters, so the boxes show
                ' the word "invalid" instead of a number.
                PT1xR.Text = TempRawInt.ToString("invalid")
                PT1xT.Text = p.ToString("invalid")
                TestPlug.Visible = False
                ' A value just above 400 or below 10 only labels the TestPlug box with the
                ' matching text.
                If ((TempRawInt > 400) And (TempRawInt < 405)) Then
                    TestPlug.Text = "MAX31"
                    TestPlug.Visible = True
                End If
                If TempRawInt < 10 Then
                    TestPlug.Text = "ADS12"
                    TestPlug.Visible = True
                End If
            End If
        Else
            'no PT1000 sensor connected
            Label12.Visible = False
            PT1xT.Visible = False
            Label14.Visible = False
            PT1xR.Visible = False
            Label15.Visible = False
            Label13.Visible = False
        End If

        End If

        ' Reached for any answer with data, so both buttons lose the yellow busy colour set when
        ' the command was sent.
        TimerGUI.Enabled() = False
        ReadConfig.BackColor() = Color.Transparent
        WriteConfig.BackColor() = Color.Transparent

    End Function

    ''' <summary>
    ''' The sampling timers also click this, so each sample clears CalResult; TimerCal writes its
    ''' result only after the last sample.
    ''' </summary>
    Private Sub ReadConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadConfig.Click
        Read_AnalogGeneric_Settings()
        CalResult.Text = ""
    End Sub

    ''' <summary>
    ''' Builds the write command from the controls and sends it. The byte positions must match the
    ''' offsets AviShowAnswerHandler reads. SendCMD.n is the write cursor into Data and grows by
    ''' whatever each helper returns.
    ''' </summary>
    Private Sub WriteConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteConfig.Click
        'write config
        'String holder
        Dim SendCMD As New FormatCom_c.return_s
        Dim SetData As UInt16
        Dim StingConverte As New System.Text.ASCIIEncoding
        Dim label(100) As Byte
        'For my timerGUI (check on result)
        localCMD = Nothing ' reset answer in GUI
        'Start timer to check on results
        TimerGUI.Enabled() = True
        CalResult.Text = ""
        Dim TempStr As UInt32
        Dim Value As Single
        Dim StingConvert As New System.Text.ASCIIEncoding
        Try

            ReDim SendCMD.command.Data(500)
            ReDim SendCMD.Flag(8)

            'create CMD header
            SendCMD.command.Header = Form1.ComPortConfig.CMD_Header
            'command 10
            SendCMD.command.Type = Form1.ComPortConfig.CMD_AnalogGeneric
            '14. Format of command:
            'Length (1 Byte)
            SendCMD.command.Length = 40
            'Command Version (1 Byte)
            SendCMD.command.RW = Asc("W")
            'Everything below here is the SetConfig Data, up to 500 bytes.
            ' Byte 0-3 (4 bytes): Configuration Fingerprint (MUST BE UNIQUE per configuration type).
            'Byte 4-5: Configuration Version (16bit). (see below, one version per type)
            'Byte 6-7: Configuration Data Length (16bit)
            SendCMD.n = 0

            'fingerprint
            SendCMD.n += _form1.ComPortConfig.SetFingerPrint(SendCMD.command)
            Const CMDVersion As Integer = 1
            SendCMD.n += _form1.ComPortConfig.SetVersion(SendCMD.command, CMDVersion)
            ' After the fingerprint, version and this 16-bit value, n is where the file endpoint
            ' goes; the reader expects it at byte 8.
            SendCMD.n += _form1.ComPortConfig.SetInt16(SendCMD.command, 4116, SendCMD.n)
            ' An endpoint text with no case keeps SetData at its initial 0.
            Select Case FileEndpoint.Text
                Case "Generic file"
                    SetData = 4102
                Case "CAN Output"
                    SetData = 4107
            End Select

            'File endpoint (2 Byte)
            Array.ConstrainedCopy(BitConverter.GetBytes(SetData), 0, SendCMD.command.Data, SendCMD.n, 2)
            SendCMD.n += 2
            ' The storage format is written without advancing n here; the += 2 after the next
            ' Select moves past it.
            Select Case StorageFormat.Text
                Case "Off"
                    SetData = 0
                Case "4x Raw values (NMEA)"
                    SetData = 1
                Case "4x Voltage (V) (NMEA)"
                    SetData = 2
                Case "2x Current (mA) (NMEA)"
                    SetData = 3
                Case "4x Current (mA) (NMEA)"
                    SetData = 4
                Case "8x Voltage (V) (NMEA)"
                    SetData = 5
                Case "2x Voltage (V) (NMEA)"
                    SetData = 6
                Case Else
                    SetData = 0
            End Select
            'Storage format (2 Byte)
            Array.ConstrainedCopy(BitConverter.GetBytes(SetData), 0, SendCMD.command.Data, SendCMD.n, 2)

            Select Case FileEndpoint.Text
                Case "Generic file"
                    SetData = 0
                Case "Serial output"
                    SetData = 0
                Case "CAN Output"
                    SetData = 1
                Case Else
                    SetData = 0
            End Select

            'File timestamp (1 Byte)
            SendCMD.n += 2
            ' The timestamp flag takes one byte, followed by three skipped bytes, so the network
            ' endpoint lands at 16 as the reader expects.
            SendCMD.command.Data(SendCMD.n) = FileTimeStp.Checked
            SendCMD.n += 1
            '1 don't care byte
            'file version (2 bytes)
            SendCMD.n += 1
            SendCMD.n += 1
            SendCMD.n += 1

            Select Case NetEndpoint.Text
                Case "Off"
                    SetData = 0
                Case "Network (IP)"
                    SetData = 4105
                Case "Serial Output"
                    SetData = 4099
                Case Else
                    SetData = 0
            End Select

            'NetEndpoint (2 Byte)
            Array.ConstrainedCopy(BitConverter.GetBytes(SetData), 0, SendCMD.command.Data, SendCMD.n, 2)
            SendCMD.n += 2
            Select Case NetworkStr.Text
                Case "Off"
                    SetData = 0
                Case "4x Raw values (NMEA)"
                    SetData = 1
                Case "4x Voltage (V) (NMEA)"
                    SetData = 2
                Case "2x Current (mA) (NMEA)"
                    SetData = 3
                Case "4x Current (mA) (NMEA)"
                    SetData = 4
                Case "8x Voltage (V) (NMEA)"
                    SetData = 5
                Case "2x Voltage (V) (NMEA)"
                    SetData = 6
                Case Else
                    SetData = 0
            End Select
            'Network format (2 Byte)
            Array.ConstrainedCopy(BitConverter.GetBytes(SetData), 0, SendCMD.command.Data, SendCMD.n, 2)
            SendCMD.n += 2
            ' Bytes 20 to 23: Thies writes the channel 4 offset float, while other nodes write the
            ' timestamp flag again plus three skipped bytes. This keeps Offset at 24 in both
            ' layouts.
            If _form1.GeneralSetting.TreeNodeCode = General_Settings_c.GlobalFct_40_Thies_1 Then
                ' Implicit string-to-Single conversion. Text that is not a number throws, the
                ' Catch below reports it, and no command is sent. The same holds for Offset,
                ' Slope and Slope2.
                Value = Offset2.Text
                Array.ConstrainedCopy(BitConverter.GetBytes(Value), 0, SendCMD.command.Data, SendCMD.n, 4)
                SendCMD.n += 4
            Else
                SendCMD.command.Data(SendCMD.n) = FileTimeStp.Checked
                SendCMD.n += 1
                SendCMD.n += 1
                SendCMD.n += 1
                SendCMD.n += 1


            End If

            ' Offset goes to 24 and Slope to 28, matching the reader.
            Value = Offset.Text
            Array.ConstrainedCopy(BitConverter.GetBytes(Value), 0, SendCMD.command.Data, SendCMD.n, 4)
            SendCMD.n += 4
            Value = Slope.Text
            Array.ConstrainedCopy(BitConverter.GetBytes(Value), 0, SendCMD.command.Data, SendCMD.n, 4)
            SendCMD.n += 4

            ' Thies writes Slope2 at 32 and passes 4 to SetString for the text; other nodes pass 8
            ' and write the text from 32.
            If _form1.GeneralSetting.TreeNodeCode = General_Settings_c.GlobalFct_40_Thies_1 Then
                Value = Slope2.Text
                Array.ConstrainedCopy(BitConverter.GetBytes(Value), 0, SendCMD.command.Data, SendCMD.n, 4)
                SendCMD.n += 4
                'textbox
                SendCMD.n += _form1.ComPortConfig.SetString(SendCMD.command, TextBox.Text, 4, SendCMD.n)
            Else
                'textbox
                SendCMD.n += _form1.ComPortConfig.SetString(SendCMD.command, TextBox.Text, 8, SendCMD.n)
            End If
            'create checksum without checksum ;-)
            SendCMD.command.CRC = 0

            'Command Data (@ N-Bytes)
            SendCMD.command = Form1.ComPortConfig.SendCommand(SendCMD.command)

            ' Yellow marks a write in progress until an answer arrives.
            WriteConfig.BackColor() = Color.Yellow
        Catch ex As Exception
            ' On failure the wait is dropped, so the GUI timer stops polling for an answer that
            ' was never requested.
            TimerGUI.Enabled() = False
            MessageBox.Show("Write config failed: " & ex.Message, "Write Config", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Sets up the conversion fields for a unit. Show with "mA" or "V" opens them with defaults 0,
    ''' 1 and the unit name. Show False locks them with placeholder text, and show True with any
    ''' other unit changes nothing in the first part. The IXDETIX node then reopens offset and unit
    ''' whichever branch ran. Returns 1 in every case.
    ''' </summary>
    Private Function mAconversion(ByRef show As Boolean, ByRef Unit As String)
        If show Then
            If Unit = "mA" Then
                OffsetSlope.Enabled = True
                OffsetSlope.Text = "Convert 'mA'"
                Offset.Enabled = True
                Offset.Text = "0"
                Label4.Enabled = True
                Slope.Enabled = True
                Slope.Text = "1"
                Label5.Enabled = True
                TextBox.Enabled = True
                TextBox.Text = "mA"
                Label7.Enabled = True
            End If
            If Unit = "V" Then
                OffsetSlope.Enabled = True
                OffsetSlope.Text = "Convert 'V'"
                Offset.Enabled = True
                Offset.Text = "0"
                Label4.Enabled = True
                Slope.Enabled = True
                Slope.Text = "1"
                Label5.Enabled = True
                TextBox.Enabled = True
                TextBox.Text = "V"
                Label7.Enabled = True
            End If

        Else
            OffsetSlope.Enabled = False
            OffsetSlope.Text = "Convert"
            Offset.Enabled = False
            Offset.Text = "0"
            Label4.Enabled = False
            Slope.Enabled = False
            Slope.Text = "1"
            Label5.Enabled = False
            TextBox.Enabled = False
            TextBox.Text = "unit"
            Label7.Enabled = False
        End If
        Try
            If _form1.GeneralSetting.TreeNodeCode = General_Settings_c.GlobalFct_40_IXDETIX_Log Then
                'allow changes
                OffsetSlope.Enabled = True
                OffsetSlope.Text = "R117 ADC"
                Offset.Enabled = True
                TextBox.Enabled = True

            End If
        Catch ex As Exception

        End Try
        Return 1

    End Function


    ''' <summary>
    ''' Maps the chosen storage format to a unit; the 8x voltage format gets the same "V" setup. Any
    ''' selection change resets Offset and Slope through mAconversion.
    ''' </summary>
    Private Sub StorageFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StorageFormat.SelectedIndexChanged
        Select Case StorageFormat.Text
            Case "Off"
                mAconversion(False, "unit")
            Case "4x Raw values (NMEA)"
                mAconversion(False, "unit")
            Case "4x Voltage (V) (NMEA)"
                mAconversion(True, "V")
            Case "2x Voltage (V) (NMEA)"
                mAconversion(True, "V")
            Case "2x Current (mA) (NMEA)"
                mAconversion(True, "mA")
            Case "4x Current (mA) (NMEA)"
                mAconversion(True, "mA")
            Case "8x Voltage (V) (NMEA)"
                mAconversion(True, "V") '8x down!
            Case Else
                mAconversion(False, "unit")
        End Select
        Try
            ' Thies keeps its channel 3 label whatever mAconversion wrote.
            If _form1.GeneralSetting.TreeNodeCode = General_Settings_c.GlobalFct_40_Thies_1 Then
                OffsetSlope.Text = "Zeroing (Ch 3)" 'overwirtes former
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

    ''' <summary>
    ''' Starts a 50-sample slope window and writes the current config first; TimerSampleSlope then
    ''' drives the reads.
    ''' </summary>
    Private Sub CalSlope_Click(sender As Object, e As EventArgs) Handles CalSlope.Click
        SummeTempRSlope = 0
        SummeTempRawSlope = 0
        SampleCountSlope = 50
        TimerSampleSlope.Enabled = True
        If TestPlug.Text = "Found: 120R (green)" Then


        End If
        WriteConfig.PerformClick()
    End Sub

    ''' <summary>
    ''' After confirmation, restores Offset 0, Slope 1000 and unit "PT1" and writes them. These are
    ''' the values the handler's checks treat as not yet calibrated.
    ''' </summary>
    Private Sub CalClear_Click(sender As Object, e As EventArgs) Handles CalClear.Click
        Dim result = MessageBox.Show("Are you sure you want to reset the calibration values?" & vbNewLine & "OK = proceed, can't be undone" & vbNewLine & "Cancel = abbort", "Confirm changes", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

        If result = DialogResult.OK Then
            Offset.Text = "0"
            Slope.Text = "1000"
            TextBox.Text = "PT1"
            WriteConfig.PerformClick()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Clearing is only offered while the unit reads "PT1". AviShowAnswerHandler can change
    ''' CalClear again on each answer.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs) Handles TextBox.TextChanged
        If TextBox.Text = "PT1" Then
            CalClear.Enabled = True
        Else
            CalClear.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Starts a 50-sample offset window. Offset 0 and Slope 1000 are written first so the samples
    ''' are taken against neutral values, and Slope 1000 is the state that later enables slope
    ''' calibration.
    ''' </summary>
    Private Sub CalOffset_Click(sender As Object, e As EventArgs) Handles CalOffset.Click
        SampleCount = 50
        SummeTempRoffset = 0
        SummeTempRawOffset = 0
        TimerSample.Enabled = True
        If TestPlug.Text = "Found: 82R (blue)" Then


        End If

        'debug purpose
        Slope.Text = "1000"
        Offset.Text = "0"
        WriteConfig.PerformClick()
    End Sub

    ''' <summary>
    ''' While samples remain, each tick sends a read and shows the count on ReadConfig. Ticks can
    ''' outnumber answers, because only answers decrement SampleCount.
    ''' </summary>
    Private Sub TimerSample_Tick(sender As Object, e As EventArgs) Handles TimerSample.Tick
        If SampleCount > 0 Then
            ReadConfig.PerformClick()
            ReadConfig.Text = SampleCount.ToString
        Else
            TimerSample.Enabled = False
            ReadConfig.Text = "Read Config"
            Debug.WriteLine("Sample Count: " & SampleCount & "  SummeTempRawOffset: " & SummeTempRawOffset)
            Debug.WriteLine("Sample Count: " & SampleCount & "  SummeTempROffset: " & SummeTempRoffset)
            ' Averages the 50 samples. Example: an average raw count 1000 above 70419021 gives
            ' 1000 / 100 * -1 = -10, which goes into Offset and is sent to the device.
            deltaRoffset = ((SummeTempRoffset / 50) - 82) * 10000 * -1
            deltaRrawoffset = (SummeTempRawOffset / 50) - 70419021
            deltaRrawoffset = deltaRrawoffset / 100 * -1
            Offset.Text = deltaRrawoffset.ToString("0")
            WriteConfig.PerformClick()
        End If
    End Sub

    Private Sub TimerSampleSlope_Tick(sender As Object, e As EventArgs) Handles TimerSampleSlope.Tick
        If SampleCountSlope > 0 Then
            ReadConfig.PerformClick()
            ReadConfig.Text = SampleCountSlope.ToString
        Else
            TimerSampleSlope.Enabled = False
            ReadConfig.Text = "Read Config"
            ' Example: an average raw count exactly 32651920 above 70419021 gives a ratio of 1
            ' times 1000, so Slope becomes 1000. A larger average gives a smaller slope.
            deltaRslope = (120 - (SummeTempRSlope / 50)) / 38
            deltaRslope = 1000 + deltaRslope * 1000

            deltaRrawslope = SummeTempRawSlope / 50
            deltaRrawslope = deltaRrawslope - 70419021
            deltaRrawslope = 32651920 / deltaRrawslope
            deltaRrawslope = deltaRrawslope * 1000
            Slope.Text = deltaRrawslope.ToString("0")
            WriteConfig.PerformClick()


        End If
    End Sub

    ''' <summary>
    ''' Starts a 50-sample plug check that only measures; nothing is written to the device.
    ''' </summary>
    Private Sub Calibrate_Click(sender As Object, e As EventArgs) Handles Calibrate.Click
        CalResult.Text = ""
        SampleCountCal = 50
        MaxTempR = 0 'reset
        MinTempR = 0 'reset
        TimerCal.Enabled = True
        If TestPlug.Text = "Found: 82R (blue)" Then

        End If

    End Sub

    ''' <summary>
    ''' Once the samples are in, the extremes are compared with the 82, 100 and 120 windows, each 2
    ''' either side of the nominal value. Example: min 81.2 and max 82.6 give "Found 82 Ohm. Dev R:
    ''' (+) 0.60  (-) 0.80". If no window holds both extremes, the error text stays.
    ''' </summary>
    Private Sub TimerCal_Tick(sender As Object, e As EventArgs) Handles TimerCal.Tick
        If SampleCountCal > 0 Then
            ReadConfig.PerformClick()
            ReadConfig.Text = SampleCountCal.ToString
        Else
            TimerCal.Enabled = False
            ReadConfig.Text = "Read Config"
            CalResult.Text = "ERROR - no valid test"
            If ((MinTempR > 80) And (MaxTempR < 84)) Then
                CalResult.Text = "Found 82 Ohm. Dev R: (+) "
                If (MaxTempR - 82) > 0 Then
                    CalResult.Text += (MaxTempR - 82).ToString("0.00")
                Else
                    CalResult.Text += "0.0"
                End If
                CalResult.Text += "  (-) "
                If (MinTempR - 82) < 0 Then
                    CalResult.Text += (82 - MinTempR).ToString("0.00")
                Else
                    CalResult.Text += "0.0"
                End If
            End If
            If ((MinTempR > 98) And (MaxTempR < 102)) Then
                CalResult.Text = "Found 100 Ohm. Dev: (+) "
                If (MaxTempR - 100) > 0 Then
                    CalResult.Text += (MaxTempR - 100).ToString("0.00")
                Else
                    CalResult.Text += "0.00"
                End If
                CalResult.Text += "  (-) "
                If (MinTempR - 100) < 0 Then
                    CalResult.Text += (100 - MinTempR).ToString("0.00")
                Else
                    CalResult.Text += "0.00"
                End If
            End If
            If ((MinTempR > 118) And (MaxTempR < 122)) Then
                CalResult.Text = "Found 120 Ohm. Dev: (+) "
                If (MaxTempR - 120) > 0 Then
                    CalResult.Text += (MaxTempR - 120).ToString("0.00")
                Else
                    CalResult.Text += "0.00"
                End If
                CalResult.Text += "  (-) "
                If (MinTempR - 120) < 0 Then
                    CalResult.Text += (120 - MinTempR).ToString("0.00")
                Else
                    CalResult.Text += "0.00"
                End If
            End If
        End If
    End Sub
End Class
