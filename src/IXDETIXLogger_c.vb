Imports System.Text
Public Class IXDETIXLogger_c
    ''' <summary>
    ''' Settings reply slot. Write_IXDETIX_1Settings and Read_IXDETIX_1Settings replace it with an
    ''' empty structure whose Data is Nothing. AviIXDETIX_Answer later stores the device reply here,
    ''' and AviShowAnswerHandler reads it on the next TimerGUI tick.
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s
    ''' <summary>
    ''' Calibration reply slot, used the same way as localCMD. Each Write_IXDETIX_* calibration
    ''' method empties it before sending, and AviIXDETIXTilt_Answer fills it. Because
    ''' TimerGUITilt_Tick decodes it before Write_IXDETIX_TiltCheck empties it again, each stored
    ''' reply is shown at most once.
    ''' </summary>
    Public localCMDTilt As COMPortConfig_c.BinaryCMD_s
    ''' <summary>
    ''' Parent form. It supplies the COM port helper, the firmware version of the connected device,
    ''' the configuration and the sibling DRARERIALogger and RS232_1 panels that this panel reads
    ''' and fills.
    ''' </summary>
    Private _form1 As Form1
    ''' <summary>
    ''' The three rotation values are set only by AviShowAnswerHandler, from reply offsets 152, 156
    ''' and 160. Write_IXDETIX_1Settings writes them back at the same offsets, so a write keeps the
    ''' stored calibration. Before any reply has been decoded they are 0.
    ''' </summary>
    Public rot_x As Single
    Public rot_y As Single
    Public rot_z As Single

    ''' <summary>
    ''' InitializeComponent has to run before the parent is stored or any control is touched,
    ''' because every handler below works on designer-created controls.
    ''' </summary>
    Sub New(ByVal parentForm As Form1)
        MyBase.New()
        InitializeComponent()
        _form1 = parentForm
    End Sub

    ''' <summary>
    ''' Called when the panel is shown. It starts a settings read first, so the fields fill in once
    ''' the reply arrives. It then sets which controls are enabled from the master setting and the
    ''' device firmware version, and clears any calibration highlight left from an earlier run.
    ''' </summary>
    Public Sub FormSelected()
        Read_IXDETIX_1Settings()
        ' The logger ID and the file format can be edited only when the configured master text
        ' matches exactly. In every other case both controls are locked, so their values come only
        ' from the device reply.
        If _form1.Config.LorsatecMaster = "SuperMaster" Then
            TextLoggerID.Enabled = True
            ComboProt.Enabled = True
        Else
            TextLoggerID.Enabled = False
            ComboProt.Enabled = False
        End If

        ' Firmware strictly above 0 and up to 2.36 inclusive enables the firmware update button.
        ' Nothing here disables it again for other versions, so its earlier state carries over.
        If _form1.FW_connected_device > 0 And _form1.FW_connected_device <= 2.36 Then
            UpdateFW.Enabled = True
            UpdateFW.Text = "Update Firmware"
        End If
        ' A version of 0 also disables tilt calibration here; a newer device enables it again.
        If _form1.FW_connected_device <= 2.48 Then
            CalibrationTilt.Enabled = False
        Else
            CalibrationTilt.Enabled = True
        End If
        ' All five calibration buttons go back to their neutral color. Colors left from an earlier
        ' run, such as yellow for pending or green for done, do not show on re-entry.
        CalibrationDriveIn.BackColor = Color.Transparent
        CalibrationTilt.BackColor = Color.Transparent
        Button2.BackColor = Color.Transparent
        CaliZdrive.BackColor = Color.Transparent
        VerifyZdrive.BackColor = Color.Transparent

        ' The confirm button becomes clickable again. AviShowAnswerHandlerTilt disables it after a
        ' finished run on firmware between 2.36 and 2.49.
        Button1.Enabled = True
    End Sub
    ''' <summary>
    ''' Only the calibration poll stops when the panel is left. TimerGUI keeps running until a
    ''' settings reply has been handled.
    ''' </summary>
    Public Sub FormDeselected()
        TimerGUITilt.Enabled = False
    End Sub
    ''' <summary>
    ''' Checks the lateral limit when focus leaves the field. If the text cannot be parsed as a
    ''' number, the field is reset to 500. A parseable entry stays as typed, and
    ''' Write_IXDETIX_1Settings applies the 0 to 999 limits when it sends.
    ''' </summary>
    Private Sub limit_lat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles limit_lat.Leave
        Dim TempValue As Double
        Try
            TempValue = Convert.ToDouble(limit_lat.Text)
            If TempValue < 0.0 Then TempValue *= -1.0 ' no negative values
            If TempValue > 999.0 Then TempValue = 999.0
        Catch ex As Exception
            limit_lat.Text = "500"
        End Try
    End Sub


    Private Sub WriteConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WriteConfig.Click
        Write_IXDETIX_1Settings()
    End Sub

    ''' <summary>
    ''' Builds the settings write command and sends it. The payload starts with the fingerprint,
    ''' version and &amp;H100F prefix, then four 32-byte text fields, two limit words, single option
    ''' bytes, a filler gap, three Single rotation values and the speed word. The offsets
    ''' AviShowAnswerHandler reads (136, 138, 140 to 149, 152 to 163, 166) match this order when the
    ''' prefix takes 8 bytes.
    ''' </summary>
    Public Function Write_IXDETIX_1Settings()
        Dim txt_returnstring As New System.Text.ASCIIEncoding()
        Dim proto(100) As Byte
        Dim usb_version_lo, usb_version_hi As Byte
        Dim uv As UInteger
        Dim us As UShort
        Dim asciiEncoder As New ASCIIEncoding()
        localCMD = New COMPortConfig_c.BinaryCMD_s

        ' The reply poll starts before the send. A reply stored during SendCommand is then picked
        ' up on the next tick.
        TimerGUI.Enabled = True

        Try
            Dim result As FormatCom_c.return_s
            ' A 501-byte buffer that starts as all zeros. Any Select Case below that matches no
            ' text leaves its byte at 0, and every reserved gap the code skips also goes out as 0.
            ReDim result.command.Data(500)
            ReDim result.flag(8)

            result.command.Header = Form1.ComPortConfig.CMD_Header
            result.command.Type = Form1.ComPortConfig.CMD_DWOsettings
            result.command.RW = Form1.ComPortConfig.CMD_Write

            ' result.n is the write cursor. Each Set* helper returns how many bytes it wrote, and
            ' the cursor advances by that count, so the steps below must stay in this order.
            result.n = 0

            result.n += _form1.ComPortConfig.SetFingerPrint(result.command)
            result.n += _form1.ComPortConfig.SetVersion(result.command, 2)
            result.n += _form1.ComPortConfig.SetInt16(result.command, &H100F, result.n)
            _form1.DRARERIALogger.TextLoggerID.Text.Replace(Chr(13), "")
            _form1.DRARERIALogger.TextLoggerID.Text.Replace(Chr(10), "")
            ' For device codes 40965 and 40966 the four text fields come from the DRARERIALogger panel
            ' instead. The field order and the 32-byte width stay the same.
            If _form1.GeneralSetting.GlobalFctDevice = 40965 Or _form1.GeneralSetting.GlobalFctDevice = 40966 Then
                ' Each text field takes exactly 32 bytes whatever its length. The reply decoder
                ' reads them back from offsets 8, 40, 72 and 104.
                result.n += _form1.ComPortConfig.SetString(result.command, _form1.DRARERIALogger.TextLoggerID.Text, 32, result.n)
            Else
                result.n += _form1.ComPortConfig.SetString(result.command, TextLoggerID.Text, 32, result.n)
            End If

            If _form1.GeneralSetting.GlobalFctDevice = 40965 Or _form1.GeneralSetting.GlobalFctDevice = 40966 Then
                result.n += _form1.ComPortConfig.SetString(result.command, _form1.DRARERIALogger.TextNotes.Text, 32, result.n)
            Else
                result.n += _form1.ComPortConfig.SetString(result.command, TextDriver.Text, 32, result.n)
            End If
            If _form1.GeneralSetting.GlobalFctDevice = 40965 Or _form1.GeneralSetting.GlobalFctDevice = 40966 Then
                result.n += _form1.ComPortConfig.SetString(result.command, _form1.DRARERIALogger.TextVehicle.Text, 32, result.n)
            Else
                result.n += _form1.ComPortConfig.SetString(result.command, TextDriverID.Text, 32, result.n)
            End If

            If _form1.GeneralSetting.GlobalFctDevice = 40965 Or _form1.GeneralSetting.GlobalFctDevice = 40966 Then
                result.n += _form1.ComPortConfig.SetString(result.command, _form1.DRARERIALogger.TextTestplan.Text, 32, result.n)
            Else
                result.n += _form1.ComPortConfig.SetString(result.command, TextTestplan.Text, 32, result.n)
            End If

            'Short 'lateral Acceleration limit
            Dim tempstring As String
            ' Both separators are removed before parsing, so the value is taken as a whole number.
            ' "12.5" becomes "125" and is sent as 125, and "1,000" becomes 1000, which is then
            ' limited to 999. Text that is not a number throws here: the outer Catch logs it and
            ' nothing is sent.
            tempstring = limit_lat.Text
            tempstring = tempstring.Replace(".", "")
            tempstring = tempstring.Replace(",", "")
            Dim TempValue As Double = Convert.ToDouble(tempstring)
            ' Values out of range are limited, and the field is rewritten so the panel shows what
            ' is actually sent. Entering 1500 sends 999 and displays "999", and entering -5 sends
            ' 0 and displays "0".
            If TempValue > 999.0 Then
                TempValue = 999.0
                limit_lat.Text = "999"
            End If
            If TempValue < 0.0 Then
                TempValue = 0.0 ' no negative values
                limit_lat.Text = "0"
            End If
            ' Once the separators are gone the value is a whole number between 0 and 999, so the
            ' conversion to Short cannot overflow.
            Dim sh As Short = CType(TempValue, Short)
            result.n += _form1.ComPortConfig.SetInt16(result.command, sh, result.n)


            'short (1 Byte) 'long Acceleration limit
            tempstring = limit_long.Text
            tempstring = tempstring.Replace(".", "")
            tempstring = tempstring.Replace(",", "")
            TempValue = Convert.ToDouble(tempstring)
            If TempValue > 999.0 Then
                TempValue = 999.0
                limit_long.Text = "999"
            End If
            If TempValue < 0.0 Then
                TempValue = 0.0 ' no negative values
                limit_long.Text = "0"
            End If
            sh = CType(TempValue, Short)
            result.n += _form1.ComPortConfig.SetInt16(result.command, sh, result.n)

            'unsigned short (1 Byte) buzzer
            result.command.Data(result.n) = CByte(buzzer.Checked)
            result.n += 1

            ' Speed unit code: 1 for km/h, 2 for miles/h. Any other text leaves the byte at 0,
            ' which the reply decoder shows as km/h.
            Select Case compo_kmh.Text
                Case "km/h"
                    result.command.Data(result.n) = 1
                Case "miles/h"
                    result.command.Data(result.n) = 2
            End Select
            result.n += 1


            'unsigned short (1 Byte) fileformat 
            Select Case ComboProt.Text
                Case "IXDETIX Binary"
                    result.command.Data(result.n) = 1
                Case "IXDETIX Text"
                    result.command.Data(result.n) = 2
                Case "DRARERIA 2.0"
                    result.command.Data(result.n) = 3
                Case "MQTT"
                    result.command.Data(result.n) = 4
                Case "CONTI 4.1"
                    result.command.Data(result.n) = 5
                Case "undefined"
                    result.command.Data(result.n) = 0
            End Select
            ' Curbstone mode is the value 16 added on top of the format code, which sits in the
            ' low four bits. DRARERIA 2.0 with curbstone mode gives 3 + 16 = 19, and the read side
            ' splits this back with And 15 and And 16.
            If Curbside.Checked = True Then
                result.command.Data(result.n) += 16
            End If
            result.n += 1

            'unsigned short (1 Byte) NEW: File style (one per file or one style for everything)
            result.command.Data(result.n) = 2 'one file
            result.n += 1

            ' The file style number is parsed like the limits but with no range check. An entry
            ' that does not parse sends 0 instead of aborting the write.
            tempstring = FileStyle.Text
            tempstring = tempstring.Replace(".", "")
            tempstring = tempstring.Replace(",", "")
            Try
                TempValue = Convert.ToDouble(tempstring)
                sh = CType(TempValue, Short)
            Catch ex As Exception
                sh = 0
            End Try
            result.n += _form1.ComPortConfig.SetInt16(result.command, sh, result.n)

            'alignment of info for display 

            Select Case displaydir.Text
                Case "X"
                    result.command.Data(result.n) = 1
                Case "Y"
                    result.command.Data(result.n) = 2
                Case "Z"
                    result.command.Data(result.n) = 3
                Case "X inv"
                    result.command.Data(result.n) = 4
                Case "Y inv"
                    result.command.Data(result.n) = 5
                Case "Z inv"
                    result.command.Data(result.n) = 6
            End Select
            result.n += 1

            Select Case forwarddir.Text
                Case "X"
                    result.command.Data(result.n) = 1
                Case "Y"
                    result.command.Data(result.n) = 2
                Case "Z"
                    result.command.Data(result.n) = 3
                Case "X inv"
                    result.command.Data(result.n) = 4
                Case "Y inv"
                    result.command.Data(result.n) = 5
                Case "Z inv"
                    result.command.Data(result.n) = 6
            End Select
            result.n += 1
            ' Always written as 1. The reply decoder does not read this byte back.
            result.command.Data(result.n) = 1 'orientation switch xy
            result.n += 1
            ' Written as 255 when checked and 0 when not, and read back as checked for any nonzero
            ' value.
            result.command.Data(result.n) = CByte(bargraph.Checked) 'display bargraph
            result.n += 1

            ' Two bytes are skipped and stay 0. This places the first rotation value at offset
            ' 152, where the decoder reads it.
            result.n += 2 'ignore crc
            Dim rotationbytes As Byte()
            Dim tiltbytes As Byte()
            Dim gyrobytes As Byte()
            ' BitConverter gives each Single as 4 bytes in the machine byte order, and the decoder
            ' reads them back with BitConverter.ToSingle at the same offsets.
            rotationbytes = BitConverter.GetBytes(rot_x)
            tiltbytes = BitConverter.GetBytes(rot_y)
            gyrobytes = BitConverter.GetBytes(rot_z)
            rotationbytes.CopyTo(result.command.Data, result.n)
            result.n += 4
            tiltbytes.CopyTo(result.command.Data, result.n)
            result.n += 4
            gyrobytes.CopyTo(result.command.Data, result.n)
            result.n += 4
            ' Another 2-byte zero gap, which puts the speed limit at offset 166.
            result.n += 2

            'short (1 Byte) kmh limit
            tempstring = limit_speed.Text
            tempstring = tempstring.Replace(".", "")
            tempstring = tempstring.Replace(",", "")
            TempValue = Convert.ToDouble(tempstring)
            If TempValue > 999.0 Then
                TempValue = 999.0
                limit_speed.Text = "999"
            End If
            If TempValue < 0.0 Then
                TempValue = 0.0 ' no negative values
                limit_speed.Text = "0"
            End If
            sh = CType(TempValue, Short)
            result.n += _form1.ComPortConfig.SetInt16(result.command, sh, result.n)
            result.n += 2
            ' The length sent is the cursor, not the 501-byte buffer. With the 8-byte prefix this
            ' is 170: the speed word at 166 plus the 2-byte gap after it.
            result.command.Length = result.n 'limit size of data
            result.command.CRC = 0
            'Set global answer
            result.command = Form1.ComPortConfig.SendCommand(result.command)

            ' Yellow marks the write as pending on both panels. AviShowAnswerHandler resets it
            ' once a reply arrives. SendCommand's return value is not used: the reply is decoded
            ' from localCMD.
            WriteConfig.BackColor = Color.Yellow
            _form1.DRARERIALogger.WriteConfig.BackColor = Color.Yellow
            Form1.WriteShellOutLine("    RS232 Bridetix special")
        Catch ex As Exception
            ' Parse errors in the limit fields end up here. The message is logged, and TimerGUI
            ' keeps polling the empty reply slot.
            Form1.WriteShellOutLine(".... Error Write RS232 Bridetix special" + ex.Message.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Starts tilt calibration: mode 100 stores the result, mode 101 only verifies. The command is
    ''' sent only for firmware 2.49 or newer. Older firmware sends nothing, but the calibration poll
    ''' has already been enabled, so it still sends status requests.
    ''' </summary>
    Public Function Write_IXDETIX_TiltStart(storevalue As Boolean)
        Dim asciiEncoder As New ASCIIEncoding()
        Dim txt_returnstring As New System.Text.ASCIIEncoding()
        Dim proto(100) As Byte
        Dim usb_version_lo, usb_version_hi As Byte
        Dim uv As UInteger
        Dim us As UShort
        localCMDTilt = New COMPortConfig_c.BinaryCMD_s
        ' Enabled before the version check. This happens even when no start command is sent.
        TimerGUITilt.Enabled = True
        Try
            Dim result As FormatCom_c.return_s
            ReDim result.command.Data(500)
            ReDim result.flag(8)
            If _form1.FW_connected_device >= 2.49 Then
                result.command.Header = Form1.ComPortConfig.CMD_Header
                result.command.Type = Form1.ComPortConfig.CMD_IXDETIXTiltStart
                result.command.Length = 150
                result.command.RW = Form1.ComPortConfig.CMD_Write

                result.n = 0

                result.n += _form1.ComPortConfig.SetFingerPrint(result.command)
                result.n += _form1.ComPortConfig.SetVersion(result.command, 2)
                result.n += _form1.ComPortConfig.SetInt16(result.command, &H100F, result.n)
                ' The mode byte comes right after the prefix. In the newest firmware branch,
                ' AviShowAnswerHandlerTilt switches on this value at Data(4).
                If storevalue Then
                    result.command.Data(result.n) = 100
                Else
                    result.command.Data(result.n) = 101
                End If
                result.n += 1
                'value max timeout
                result.command.Data(result.n) = 100
                result.n += 1
                result.command.CRC = 0
                result.command = Form1.ComPortConfig.SendCommand(result.command)
                ' Only the button for the chosen mode turns yellow; AviShowAnswerHandlerTilt later
                ' changes it to progress, done or error.
                If storevalue Then
                    CalibrationTilt.BackColor = Color.Yellow
                Else
                    Button4.BackColor = Color.Yellow
                End If
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Stops or confirms a calibration run. It uses the drive-in command type, and the payload
    ''' bytes after the prefix depend on the firmware version. The calibration poll is switched on
    ''' so the final status can still arrive.
    ''' </summary>
    Public Function Write_IXDETIX_TiltStop()
        Dim asciiEncoder As New ASCIIEncoding()
        Dim txt_returnstring As New System.Text.ASCIIEncoding()
        Dim proto(100) As Byte
        Dim usb_version_lo, usb_version_hi As Byte
        Dim uv As UInteger
        Dim us As UShort
        localCMDTilt = New COMPortConfig_c.BinaryCMD_s
        TimerGUITilt.Enabled = True
        Try
            Dim result As FormatCom_c.return_s
            ReDim result.command.Data(500)
            ReDim result.flag(8)

            result.command.Header = Form1.ComPortConfig.CMD_Header
            result.command.Type = Form1.ComPortConfig.CMD_IXDETIXDriveInStart
            result.command.Length = 150
            result.command.RW = Form1.ComPortConfig.CMD_Write

            result.n = 0

            result.n += _form1.ComPortConfig.SetFingerPrint(result.command)
            result.n += _form1.ComPortConfig.SetVersion(result.command, 2)
            result.n += _form1.ComPortConfig.SetInt16(result.command, &H100F, result.n)
            ' Firmware above 0 up to 2.36 takes a single byte 1. Exactly 2.36 falls in this
            ' branch. A version of 0 matches none of the three branches and sends the prefix only.
            If _form1.FW_connected_device > 0 And _form1.FW_connected_device <= 2.36 Then
                result.command.Data(result.n) = 1
                result.n += 1
            End If
            ' Firmware above 2.36 and below 2.49 takes the pair 0, 1.
            If _form1.FW_connected_device > 2.36 And _form1.FW_connected_device < 2.49 Then
                result.command.Data(result.n) = 0
                result.n += 1
                result.command.Data(result.n) = 1
                result.n += 1
            End If
            ' Firmware 2.49 or newer takes the pair 0, 0.
            If _form1.FW_connected_device >= 2.49 Then
                result.command.Data(result.n) = 0
                result.n += 1
                result.command.Data(result.n) = 0
                result.n += 1
            End If

            result.command.CRC = 0
            result.command = Form1.ComPortConfig.SendCommand(result.command)

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Starts the xy drive-in run: mode 10 calibrates and mode 11 only verifies. It is sent only
    ''' when the firmware is above 2.36. The calling buttons turn themselves yellow before this
    ''' call.
    ''' </summary>
    Public Function Write_IXDETIX_xy_start(storevalue As Boolean)
        Dim asciiEncoder As New ASCIIEncoding()
        Dim txt_returnstring As New System.Text.ASCIIEncoding()
        Dim proto(100) As Byte
        Dim usb_version_lo, usb_version_hi As Byte
        Dim uv As UInteger
        Dim us As UShort
        localCMDTilt = New COMPortConfig_c.BinaryCMD_s
        TimerGUITilt.Enabled = True
        Try
            Dim result As FormatCom_c.return_s
            ReDim result.command.Data(500)
            ReDim result.flag(8)
            ' Firmware up to 2.36 sends nothing, yet the calibration poll stays enabled.
            If _form1.FW_connected_device > 2.36 Then
                result.command.Header = Form1.ComPortConfig.CMD_Header
                result.command.Type = Form1.ComPortConfig.CMD_IXDETIXDriveInStart
                result.command.Length = 150
                result.command.RW = Form1.ComPortConfig.CMD_Write

                result.n = 0

                result.n += _form1.ComPortConfig.SetFingerPrint(result.command)
                result.n += _form1.ComPortConfig.SetVersion(result.command, 2)
                result.n += _form1.ComPortConfig.SetInt16(result.command, &H100F, result.n)
                ' The reply decoder uses mode 10 to update CalibrationDriveIn and mode 11 to
                ' update Button2.
                If storevalue Then
                    result.command.Data(result.n) = 10
                Else
                    result.command.Data(result.n) = 11
                End If
                result.n += 1
                'value max timeout
                result.command.Data(result.n) = 10
                result.n += 1
                result.command.CRC = 0
                result.command = Form1.ComPortConfig.SendCommand(result.command)
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Z via drive-in: mode 12 calibrates, mode 13 verifies. The firmware rule is the same as in
    ''' Write_IXDETIX_xy_start.
    ''' </summary>
    Public Function Write_IXDETIX_z_start(storevalue As Boolean)
        Dim asciiEncoder As New ASCIIEncoding()
        Dim txt_returnstring As New System.Text.ASCIIEncoding()
        Dim proto(100) As Byte
        Dim usb_version_lo, usb_version_hi As Byte
        Dim uv As UInteger
        Dim us As UShort
        localCMDTilt = New COMPortConfig_c.BinaryCMD_s
        TimerGUITilt.Enabled = True
        Try
            Dim result As FormatCom_c.return_s
            ReDim result.command.Data(500)
            ReDim result.flag(8)
            If _form1.FW_connected_device > 2.36 Then
                result.command.Header = Form1.ComPortConfig.CMD_Header
                result.command.Type = Form1.ComPortConfig.CMD_IXDETIXDriveInStart
                result.command.Length = 150
                result.command.RW = Form1.ComPortConfig.CMD_Write

                result.n = 0

                result.n += _form1.ComPortConfig.SetFingerPrint(result.command)
                result.n += _form1.ComPortConfig.SetVersion(result.command, 2)
                result.n += _form1.ComPortConfig.SetInt16(result.command, &H100F, result.n)
                If storevalue Then
                    result.command.Data(result.n) = 12
                Else
                    result.command.Data(result.n) = 13
                End If
                result.n += 1
                'value max timeout
                result.command.Data(result.n) = 10
                result.n += 1
                result.command.CRC = 0
                result.command = Form1.ComPortConfig.SendCommand(result.command)
                ' Calibrate and verify each light their own button, and the reply handler then
                ' updates that button for modes 12 and 13.
                If storevalue Then
                    CaliZdrive.BackColor = Color.Yellow
                Else
                    VerifyZdrive.BackColor = Color.Yellow
                End If
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Status request sent on every TimerGUITilt tick. The answer arrives through
    ''' AviIXDETIXTilt_Answer.
    ''' </summary>
    Public Function Write_IXDETIX_TiltCheck()
        Dim asciiEncoder As New ASCIIEncoding()
        Dim txt_returnstring As New System.Text.ASCIIEncoding()
        Dim proto(100) As Byte
        Dim usb_version_lo, usb_version_hi As Byte
        Dim uv As UInteger
        Dim us As UShort
        localCMDTilt = New COMPortConfig_c.BinaryCMD_s
        Try
            Dim result As FormatCom_c.return_s
            ReDim result.command.Data(500)
            ReDim result.flag(8)
            result.command.Header = Form1.ComPortConfig.CMD_Header
            result.command.Type = Form1.ComPortConfig.CMD_IXDETIXTiltStart
            result.command.Length = 150
            ' A read request of the tilt command type asks the device for the current calibration
            ' status. It leaves localCMDTilt empty until AviIXDETIXTilt_Answer stores the answer.
            result.command.RW = Form1.ComPortConfig.CMD_Read ' READ
            result.n = 0

            result.command.Data(0) = 0
            result.n += _form1.ComPortConfig.SetFingerPrint(result.command)
            result.n += _form1.ComPortConfig.SetVersion(result.command, 2)
            result.n += _form1.ComPortConfig.SetInt16(result.command, &H100F, result.n)
            ' One byte after the prefix is reserved and stays 0. Length is fixed at 150, so the
            ' cursor is not used for the length.
            result.n += 1
            result.command.CRC = 0
            result.command = Form1.ComPortConfig.SendCommand(result.command)
        Catch ex As Exception
        End Try
    End Function
    Private Sub ReadConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReadConfig.Click
        Read_IXDETIX_1Settings()
    End Sub

    ''' <summary>
    ''' Sends a bare read request for the settings: no payload and length 0. It empties localCMD and
    ''' starts TimerGUI, so AviShowAnswerHandler runs once a reply is stored. It always returns 0,
    ''' even when sending throws.
    ''' </summary>
    Public Function Read_IXDETIX_1Settings()
        Dim txt_returnstring As New System.Text.ASCIIEncoding()
        Dim proto(100) As Byte
        Dim usb_version_lo, usb_version_hi As Byte
        Dim uv As UInteger
        Dim us As UShort
        localCMD = New COMPortConfig_c.BinaryCMD_s
        TimerGUI.Enabled = True

        Try
            Dim result As FormatCom_c.return_s
            ' Two bytes are enough, because the request has no payload.
            ReDim result.command.Data(1)
            ReDim result.flag(8)

            ' Yellow on both panels marks the read as pending until the answer handler resets the
            ' colors.
            ReadConfig.BackColor = Color.Yellow
            _form1.DRARERIALogger.ReadConfig.BackColor = Color.Yellow
            result.command.Header = Form1.ComPortConfig.CMD_Header
            result.command.Type = Form1.ComPortConfig.CMD_DWOsettings
            result.command.Length = 0
            result.n = 0
            result.command.RW = Form1.ComPortConfig.CMD_Read ' READ
            result.n += 1
            result.command.CRC = 0
            result.command = Form1.ComPortConfig.SendCommand(result.command)

        Catch ex As Exception
        End Try
        Return (0)
    End Function

    ''' <summary>
    ''' Decodes the settings reply and copies the values into this panel, the DRARERIALogger panel and
    ''' the RS232 panel. Returns -1 while no reply has been stored.
    ''' </summary>
    Public Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim result As FormatCom_c.return_s
        ReDim result.command.Data(500)
        ReDim result.flag(8)
        Dim rstring As String

        Dim result_text As String
        Dim result_short As Integer
        Dim result_ushort As UShort
        Dim bridetix_ushort As UShort
        Dim TempSingle As Single
        Dim TempDouble As Double
        Dim Temptext As String
        Dim textsize As Integer
        Dim filesize_kb As Integer
        ' Text fields are decoded with Windows code page 1252, so every byte maps to exactly one
        ' character and each 32-byte field gives 32 characters.
        Dim textencoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)


        ' Write_IXDETIX_1Settings and Read_IXDETIX_1Settings reset localCMD to an empty structure before
        ' they send. Until AviIXDETIX_Answer stores a reply, every TimerGUI tick ends here, so the
        ' timer keeps polling every 500 ms.
        If IsNothing(Me.localCMD.Data) Then
            Return (-1)
        End If

        ' A reply whose fingerprint does not match is not decoded. The code after this block still
        ' stops TimerGUI and resets the pending colors, so such a reply also ends the poll.
        If _form1.ComPortConfig.CheckFingerPrint(CMD) Then
            result_short = _form1.ComPortConfig.CheckVersion(CMD)

            ' The logger ID is read from the 32 bytes at offset 8 with the null padding removed.
            TextLoggerID.Text = textencoding.GetString(CMD.Data, 8, 32).Replace(vbNullChar, "")
            _form1.DRARERIALogger.TextLoggerID.Text = textencoding.GetString(CMD.Data, 8, 32).Replace(vbNullChar, "")
            _form1.RS232_1.CMDText.Text = textencoding.GetString(CMD.Data, 8, 32).Replace(vbNullChar, "")
            ' The start character field gets the raw 32 characters, null padding included.
            _form1.RS232_1.BridetixStartChar.Text = textencoding.GetString(CMD.Data, 8, 32)
            _form1.RS232_1.CMDText.Text.TrimEnd()
            _form1.RS232_1.BridetixStartChar.Text.TrimEnd()
            TextLoggerID.Text.TrimEnd()
            ' The CR and LF check boxes are set from the raw command text while it still contains
            ' those characters. Only after that are CR and LF removed from the shared logger ID.
            If _form1.RS232_1.CMDText.Text.Contains(Chr(13)) Then
                _form1.RS232_1.CMDTextCR.Checked = True
            Else
                _form1.RS232_1.CMDTextCR.Checked = False
            End If
            If _form1.RS232_1.CMDText.Text.Contains(Chr(10)) Then
                _form1.RS232_1.CMDTextLF.Checked = True
            Else
                _form1.RS232_1.CMDTextLF.Checked = False
            End If
            ' The logger ID is decoded again and stripped of nulls, CR and LF. This clean value
            ' then replaces the copies on the DRARERIALogger and RS232 panels.
            TextLoggerID.Text = textencoding.GetString(CMD.Data, 8, 32).Replace(vbNullChar, "")
            TextLoggerID.Text = TextLoggerID.Text.Replace(Chr(13), "")
            TextLoggerID.Text = TextLoggerID.Text.Replace(Chr(10), "")

            _form1.DRARERIALogger.TextLoggerID.Text = TextLoggerID.Text
            _form1.RS232_1.CMDText.Text = TextLoggerID.Text


            ' The three later text fields at 40, 72 and 104 keep their null padding. Each is
            ' copied to this panel and to its matching DRARERIALogger field, and the field at 104
            ' also goes to the RS232 end character.
            TextDriver.Text = textencoding.GetString(CMD.Data, 40, 32)
            _form1.DRARERIALogger.TextNotes.Text = textencoding.GetString(CMD.Data, 40, 32)
            TextDriverID.Text = textencoding.GetString(CMD.Data, 72, 32)
            _form1.DRARERIALogger.TextVehicle.Text = textencoding.GetString(CMD.Data, 72, 32)
            TextTestplan.Text = textencoding.GetString(CMD.Data, 104, 32)
            _form1.DRARERIALogger.TextTestplan.Text = textencoding.GetString(CMD.Data, 104, 32)
            _form1.RS232_1.BridetixEndChar.Text = textencoding.GetString(CMD.Data, 104, 32)


            'short (1 Byte) 'lateral Acceleration limit
            bridetix_ushort = BitConverter.ToUInt16(CMD.Data, 136)
            result_short = bridetix_ushort.ToString
            limit_lat.Text = result_short.ToString
            _form1.RS232_1.CMDtime.Text = result_short.ToString
            'short (1 Byte) 'long Acceleration limit
            bridetix_ushort = BitConverter.ToUInt16(CMD.Data, 138)
            result_short = bridetix_ushort.ToString
            limit_long.Text = result_short.ToString
            _form1.RS232_1.FirstCMDTime.Text = result_short.ToString


            'unsigned short (1 Byte) buzzer
            buzzer.Checked = CMD.Data(140)

            ' Unit byte 2 shows miles/h, and every other value, 0 included, falls back to km/h.
            Select Case CMD.Data(141)
                Case 1
                    compo_kmh.Text = "km/h"
                Case 2
                    compo_kmh.Text = "miles/h"
                Case Else 'default
                    compo_kmh.Text = "km/h"
            End Select

            'unsigned short (1 Byte) fileformat 
            result_short = CMD.Data(142)
            ' Only the low four bits select the format. A byte of 20 gives 4 (MQTT) here and sets
            ' the curbstone flag below, while 0 and 6 to 15 show "undefined".
            result_short = result_short And 15
            Select Case result_short
                Case 1
                    ComboProt.Text = "IXDETIX Binary"
                Case 2
                    ComboProt.Text = "IXDETIX Text"
                Case 3
                    ComboProt.Text = "DRARERIA 2.0"
                Case 4
                    ComboProt.Text = "MQTT"
                Case 5
                    ComboProt.Text = "CONTI 4.1"
                Case Else
                    ComboProt.Text = "undefined"
            End Select
            _form1.DRARERIALogger.ComboProt.Text = ComboProt.Text
            ' Bit value 16 is the curbstone flag that the write side adds on top of the format
            ' code.
            If (CMD.Data(142) And 16) = 16 Then
                Curbside.Checked = True
            Else
                Curbside.Checked = False
            End If

            'NEW: unsigned short (1 Byte) File style (one per file or one style for everything)
            bridetix_ushort = BitConverter.ToUInt16(CMD.Data, 144)
            ' The file style word at 144 is shown as an unsigned number from 0 to 65535.
            result_short = bridetix_ushort.ToString
            FileStyle.Text = result_short.ToString

            'alignment of info for display 
            result_short = CMD.Data(146)
            ' Direction codes 1 to 6 map back to the same texts the write side uses. A 0 or an
            ' unknown code leaves the combo unchanged.
            Select Case result_short
                Case 1
                    displaydir.Text = "X"
                Case 2
                    displaydir.Text = "Y"
                Case 3
                    displaydir.Text = "Z"
                Case 4
                    displaydir.Text = "X inv"
                Case 5
                    displaydir.Text = "Y inv"
                Case 6
                    displaydir.Text = "Z inv"
            End Select

            result_short = CMD.Data(147)
            Select Case result_short
                Case 1
                    forwarddir.Text = "X"
                Case 2
                    forwarddir.Text = "Y"
                Case 3
                    forwarddir.Text = "Z"
                Case 4
                    forwarddir.Text = "X inv"
                Case 5
                    forwarddir.Text = "Y inv"
                Case 6
                    forwarddir.Text = "Z inv"
            End Select

            ' The checkbox is checked for any nonzero byte.
            bargraph.Checked = CMD.Data(149)

            ' The rotation values are kept in the fields as well as shown with three decimals. A
            ' later settings write sends them back unchanged.
            rot_x = BitConverter.ToSingle(CMD.Data, 152)
            TextBox6.Text = rot_x.ToString("0.000")
            rot_y = BitConverter.ToSingle(CMD.Data, 156)
            TextBox5.Text = rot_y.ToString("0.000")
            rot_z = BitConverter.ToSingle(CMD.Data, 160)
            TextBox7.Text = rot_z.ToString("0.000")

            'short (1 Byte) kmh limit
            bridetix_ushort = BitConverter.ToUInt16(CMD.Data, 166)
            ' The speed limit word at 166 is decoded like the acceleration limits.
            result_short = bridetix_ushort.ToString
            limit_speed.Text = result_short.ToString

        End If

        ' Reached both after decoding and when the fingerprint fails. The poll stops and both
        ' panels drop their pending colors.
        TimerGUI.Enabled = False

        ReadConfig.BackColor = Color.Transparent
        _form1.DRARERIALogger.ReadConfig.BackColor = Color.Transparent
        WriteConfig.BackColor = Color.Transparent
        _form1.DRARERIALogger.WriteConfig.BackColor = Color.Transparent
        Form1.WriteShellOutLine(".... RS232 Reply Bridetix special")
    End Function
    ''' <summary>
    ''' Decodes a calibration status reply. The byte layout depends on the firmware. Up to 2.36, the
    ''' status is in Data(4) and the progress in Data(5..6). Between 2.36 and 2.49, the status is in
    ''' Data(5), the mode in Data(4) and the progress in Data(6..7). From 2.49, the switch is on the
    ''' mode in Data(4), with a sub-status in Data(5). A firmware of 0 matches no branch.
    ''' </summary>
    Public Function AviShowAnswerHandlerTilt(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim result As FormatCom_c.return_s
        Dim text As String
        Dim result_short As Integer
        Dim result_ushort As UShort
        Dim TempDouble As Double
        ReDim result.command.Data(500)
        ReDim result.flag(8)
        Dim txt_returnstring As New System.Text.ASCIIEncoding()
        ' The tilt tick passes localCMDTilt, which stays empty until AviIXDETIXTilt_Answer stores
        ' a reply, so ticks without a new reply return -1 here.
        If IsNothing(CMD.Data) Then
            Return (-1)
        End If
        If _form1.ComPortConfig.CheckFingerPrint(CMD) Then
            'version 0 fixed length
            If _form1.FW_connected_device > 0 And _form1.FW_connected_device <= 2.36 Then


                ' Status codes 1, 102 and 255 end the run: the poll stops, both buttons reset and
                ' the settings are read again so the new rotation values appear. Codes 2 to 8 show
                ' the progress and the step the device is in.
                Select Case CMD.Data(4)
                    Case 1
                        TimerGUITilt.Enabled = False
                        progress.Text = "."
                        CalibrationTilt.BackColor = Color.Transparent
                        CalibrationTilt.Text = "Start"
                        CalibrationDriveIn.BackColor = Color.Transparent
                        CalibrationDriveIn.Text = "Start"
                        Read_IXDETIX_1Settings()
                    Case 2
                        ' The progress count is little-endian over two bytes: Data(5) = 44 and
                        ' Data(6) = 1 give 44 + 256 = 300.
                        progress.Text = (CMD.Data(5) + CMD.Data(6) * 256).ToString
                        CaliZdrive.BackColor = Color.LightBlue
                        CaliZdrive.Text = "drive now"
                    Case 3
                        progress.Text = (CMD.Data(5) + CMD.Data(6) * 256).ToString
                        CaliZdrive.BackColor = Color.LightBlue
                        CaliZdrive.Text = "break now"

                    Case 4
                        progress.Text = (CMD.Data(5) + CMD.Data(6) * 256).ToString
                        CalibrationTilt.BackColor = Color.LightBlue
                        CalibrationTilt.Text = "check z"
                    Case 5
                        CalibrationTilt.BackColor = Color.MistyRose
                        CalibrationTilt.Text = "Error"
                    Case 6
                        progress.Text = (CMD.Data(5) + CMD.Data(6) * 256).ToString
                        CalibrationTilt.BackColor = Color.Transparent
                        CalibrationTilt.Text = "Start"
                        CalibrationDriveIn.BackColor = Color.LightBlue
                        CalibrationDriveIn.Text = "check xy"
                    Case 7
                        progress.Text = (CMD.Data(5) + CMD.Data(6) * 256).ToString
                        CalibrationDriveIn.BackColor = Color.Yellow
                        CalibrationDriveIn.Text = "drive"
                    Case 8
                        progress.Text = (CMD.Data(5) + CMD.Data(6) * 256).ToString
                        CalibrationDriveIn.BackColor = Color.Yellow
                        CalibrationDriveIn.Text = "break"
                    Case 102
                        TimerGUITilt.Enabled = False
                        progress.Text = "."
                        CalibrationTilt.BackColor = Color.Transparent
                        CalibrationTilt.Text = "Start"
                        CalibrationDriveIn.BackColor = Color.Transparent
                        CalibrationDriveIn.Text = "Start"
                        Read_IXDETIX_1Settings()
                    Case 255
                        TimerGUITilt.Enabled = False
                        progress.Text = "."
                        CalibrationTilt.BackColor = Color.Transparent
                        CalibrationTilt.Text = "Start"
                        CalibrationDriveIn.BackColor = Color.Transparent
                        CalibrationDriveIn.Text = "Start"
                        Read_IXDETIX_1Settings()
                End Select
            End If
            ' In this firmware range the status code is in Data(5), and Data(4) identifies the
            ' running mode (10 to 13). The mode decides which button shows the step.
            If _form1.FW_connected_device > 2.36 And _form1.FW_connected_device < 2.49 Then
                Select Case CMD.Data(5)
                    Case 1
                        TimerGUITilt.Enabled = False
                        progress.Text = "."
                        CalibrationTilt.BackColor = Color.Transparent
                        CalibrationTilt.Text = "Start"
                        CalibrationDriveIn.BackColor = Color.Transparent
                        CalibrationDriveIn.Text = "Start"
                        Read_IXDETIX_1Settings()
                    Case 2
                        progress.Text = (CMD.Data(6) + CMD.Data(7) * 256).ToString
                        CalibrationTilt.BackColor = Color.LightBlue
                        CalibrationTilt.Text = "check x&y"
                    Case 3
                        progress.Text = (CMD.Data(6) + CMD.Data(7) * 256).ToString
                        CalibrationTilt.BackColor = Color.LightYellow
                        CalibrationTilt.Text = "flip and hold"

                    Case 4
                        progress.Text = (CMD.Data(6) + CMD.Data(7) * 256).ToString
                        CalibrationTilt.BackColor = Color.LightBlue
                        CalibrationTilt.Text = "check z"
                    Case 5
                        CalibrationTilt.BackColor = Color.MistyRose
                        CalibrationTilt.Text = "Error"
                    Case 6
                        progress.Text = (CMD.Data(6) + CMD.Data(7) * 256).ToString
                        CalibrationTilt.BackColor = Color.Transparent
                        CalibrationTilt.Text = "Start"
                        CalibrationDriveIn.BackColor = Color.LightBlue
                        CalibrationDriveIn.Text = "check xy"
                    Case 7
                        progress.Text = (CMD.Data(6) + CMD.Data(7) * 256).ToString
                        ' Mode 12 is z calibration. Any other mode here is shown on the verify
                        ' button.
                        If CMD.Data(4) = 12 Then
                            CaliZdrive.BackColor = Color.Yellow
                            CaliZdrive.Text = "drive now"
                        Else
                            VerifyZdrive.BackColor = Color.Yellow
                            VerifyZdrive.Text = "drive now"
                        End If
                    Case 8
                        progress.Text = (CMD.Data(6) + CMD.Data(7) * 256).ToString
                        If CMD.Data(4) = 12 Then
                            CaliZdrive.BackColor = Color.LightBlue
                            CaliZdrive.Text = "break"
                        Else
                            VerifyZdrive.BackColor = Color.LightBlue
                            VerifyZdrive.Text = "break"
                        End If

                    ' Codes 10 to 13 first reset every button to neutral. Only the button that
                    ' belongs to the mode in Data(4) is then highlighted, so a single button shows
                    ' the active run.
                    Case 10, 11, 12, 13
                        CalibrationDriveIn.BackColor = Color.Transparent
                        CalibrationTilt.BackColor = Color.Transparent
                        Button2.BackColor = Color.Transparent
                        CaliZdrive.BackColor = Color.Transparent
                        VerifyZdrive.BackColor = Color.Transparent

                        CalibrationTilt.Text = "Start"
                        CalibrationDriveIn.Text = "Calibrate"
                        Button2.Text = "Verify only"
                        VerifyZdrive.Text = "Verify only"
                        progress.Text = (CMD.Data(6) + CMD.Data(7) * 256).ToString
                        If CMD.Data(4) = 10 Then
                            CalibrationDriveIn.BackColor = Color.LightBlue
                        ElseIf CMD.Data(4) = 11 Then
                            Button2.BackColor = Color.LightBlue
                        ElseIf CMD.Data(4) = 12 Then
                            CaliZdrive.BackColor = Color.LightBlue
                            CaliZdrive.Text = "wait (xy)"
                        ElseIf CMD.Data(4) = 13 Then
                            VerifyZdrive.BackColor = Color.LightBlue
                            VerifyZdrive.Text = "wait (xy)"
                        End If
                    ' For an xy error, mode 10 is shown on the calibrate button and every other
                    ' mode on Button2.
                    Case 14
                        'xy error
                        If CMD.Data(4) = 10 Then
                            CalibrationDriveIn.BackColor = Color.MistyRose
                            CalibrationDriveIn.Text = "Error xy"
                        Else
                            Button2.BackColor = Color.MistyRose
                            Button2.Text = "Error xy"
                        End If
                    ' On success the mode's button turns green. The reboot button Button3 is
                    ' highlighted and the confirm button is disabled until FormSelected enables it
                    ' again. The settings are then read again.
                    Case 102
                        If CMD.Data(4) = 10 Then
                            CalibrationDriveIn.BackColor = Color.LightGreen
                            CalibrationDriveIn.Text = "Done"
                        ElseIf CMD.Data(4) = 11 Then
                            Button2.BackColor = Color.LightGreen
                            Button2.Text = "Done"
                        ElseIf CMD.Data(4) = 12 Then
                            CaliZdrive.BackColor = Color.LightGreen
                            CaliZdrive.Text = "Done"
                        ElseIf CMD.Data(4) = 13 Then
                            VerifyZdrive.BackColor = Color.LightGreen
                            VerifyZdrive.Text = "Done"
                        End If
                        Button3.BackColor = Color.MistyRose
                        Button1.Enabled = False
                        CalibrationTilt.Text = "Start"
                        TimerGUITilt.Enabled = False
                        progress.Text = "."
                        Read_IXDETIX_1Settings()
                    ' Code 255 ends the run the same way as status 1, except for the button texts.
                    Case 255
                        TimerGUITilt.Enabled = False
                        progress.Text = "."
                        CalibrationTilt.BackColor = Color.Transparent
                        CalibrationTilt.Text = "Starts"
                        CalibrationDriveIn.BackColor = Color.Transparent
                        CalibrationDriveIn.Text = "Startf"
                        Read_IXDETIX_1Settings()
                End Select
            End If


            '-------------------------------------------
            'version 1 fixed length - missing value when complete
            If _form1.FW_connected_device >= 2.49 Then
                ' From 2.49 the outer switch is on the mode byte Data(4). Cases 1 to 8 only match
                ' if the device puts those values there.
                Select Case CMD.Data(4)
                    Case 1
                        TimerGUITilt.Enabled = False
                        progress.Text = "."
                        CalibrationTilt.BackColor = Color.Transparent
                        CalibrationTilt.Text = "Start"
                        CalibrationDriveIn.BackColor = Color.Transparent
                        CalibrationDriveIn.Text = "Start"
                        Read_IXDETIX_1Settings()
                    Case 2
                        progress.Text = (CMD.Data(6) + CMD.Data(7) * 256).ToString
                        CalibrationTilt.BackColor = Color.LightBlue
                        CalibrationTilt.Text = "check x&y"
                    Case 3
                        progress.Text = (CMD.Data(6) + CMD.Data(7) * 256).ToString
                        CalibrationTilt.BackColor = Color.LightYellow
                        CalibrationTilt.Text = "flip and hold"

                    Case 4
                        progress.Text = (CMD.Data(6) + CMD.Data(7) * 256).ToString
                        CalibrationTilt.BackColor = Color.LightBlue
                        CalibrationTilt.Text = "check z"
                    Case 5
                        CalibrationTilt.BackColor = Color.MistyRose
                        CalibrationTilt.Text = "Error"
                    Case 6
                        progress.Text = (CMD.Data(6) + CMD.Data(7) * 256).ToString
                        CalibrationTilt.BackColor = Color.Transparent
                        CalibrationTilt.Text = "Start"
                        CalibrationDriveIn.BackColor = Color.LightBlue
                        CalibrationDriveIn.Text = "check xy"
                    Case 7
                        progress.Text = (CMD.Data(6) + CMD.Data(7) * 256).ToString
                        If CMD.Data(4) = 12 Then
                            CaliZdrive.BackColor = Color.Yellow
                            CaliZdrive.Text = "drive now"
                        Else
                            VerifyZdrive.BackColor = Color.Yellow
                            VerifyZdrive.Text = "drive now"
                        End If
                    Case 8
                        progress.Text = (CMD.Data(6) + CMD.Data(7) * 256).ToString
                        If CMD.Data(4) = 12 Then
                            CaliZdrive.BackColor = Color.LightBlue
                            CaliZdrive.Text = "break"
                        Else
                            VerifyZdrive.BackColor = Color.LightBlue
                            VerifyZdrive.Text = "break"
                        End If
                    ' The mode byte matches the value sent by Write_IXDETIX_xy_start (10, 11),
                    ' Write_IXDETIX_z_start (12, 13) or Write_IXDETIX_TiltStart (100, 101). The button
                    ' first shows the progress count. A sub-status of 102 or 104 in Data(5)
                    ' finishes the run and re-reads the settings.
                    Case 10
                        ' Assigning an Integer to Text converts it to a string, so the button
                        ' shows the raw progress count while the run is going on.
                        CalibrationDriveIn.Text = CMD.Data(6) + CMD.Data(7) * 256
                        Select Case CMD.Data(5)
                            Case 102, 104
                                CalibrationDriveIn.Text = "Done"
                                TimerGUITilt.Enabled = False
                                CalibrationDriveIn.BackColor = Color.LightGreen
                                Button3.BackColor = Color.MistyRose
                                Button1.BackColor = Color.LightBlue
                                Read_IXDETIX_1Settings()
                            Case 255
                                CalibrationTilt.Text = "Done"
                        End Select

                    ' Verify-only xy resets the calibrate button and shows the progress in yellow
                    ' on Button2. A sub-status of 102 or 104 finishes the run the same way as mode
                    ' 10.
                    Case 11
                        CalibrationDriveIn.BackColor = Color.Transparent
                        CalibrationDriveIn.Text = "Calibrate"
                        Button2.Text = (CMD.Data(6) + CMD.Data(7) * 256).ToString
                        Button2.BackColor = Color.Yellow
                        Select Case CMD.Data(5)
                            Case 102, 104
                                Button2.Text = "Done"
                                TimerGUITilt.Enabled = False
                                Button2.BackColor = Color.LightGreen
                                Button3.BackColor = Color.MistyRose
                                Button1.BackColor = Color.LightBlue
                                Read_IXDETIX_1Settings()
                        End Select
                    ' z calibration shows the progress on CaliZdrive until sub-status 102 or 104
                    ' marks it done and triggers a settings read.
                    Case 12
                        CaliZdrive.Text = CMD.Data(6) + CMD.Data(7) * 256
                        Select Case CMD.Data(5)
                            Case 102, 104
                                CaliZdrive.Text = "Done"
                                TimerGUITilt.Enabled = False
                                CaliZdrive.BackColor = Color.LightGreen
                                Button3.BackColor = Color.MistyRose
                                Button1.BackColor = Color.LightBlue
                                Read_IXDETIX_1Settings()
                        End Select
                    ' z verify resets the z calibrate button and shows the progress in yellow on
                    ' VerifyZdrive.
                    Case 13
                        CaliZdrive.Text = "Calibrate"
                        CaliZdrive.BackColor = Color.Transparent

                        VerifyZdrive.Text = CMD.Data(6) + CMD.Data(7) * 256
                        VerifyZdrive.BackColor = Color.Yellow
                        Select Case CMD.Data(5)
                            Case 102, 104
                                VerifyZdrive.Text = "Done"
                                TimerGUITilt.Enabled = False
                                VerifyZdrive.BackColor = Color.LightGreen
                                Button3.BackColor = Color.MistyRose
                                Button1.BackColor = Color.LightBlue
                                Read_IXDETIX_1Settings()
                        End Select
                    ' Tilt calibration started with mode 100 by Write_IXDETIX_TiltStart(True).
                    Case 100
                        CalibrationTilt.Text = CMD.Data(6) + CMD.Data(7) * 256
                        Select Case CMD.Data(5)
                            Case 102, 104
                                CalibrationTilt.Text = "Done"
                                TimerGUITilt.Enabled = False
                                CalibrationTilt.BackColor = Color.LightGreen
                                Button3.BackColor = Color.MistyRose
                                Button1.BackColor = Color.LightBlue
                                Read_IXDETIX_1Settings()
                            Case 255
                                CalibrationTilt.Text = "Done"
                        End Select
                    ' Tilt verify started with mode 101 by Write_IXDETIX_TiltStart(False). It
                    ' resets the calibrate button and shows the progress on Button4.
                    Case 101
                        CalibrationTilt.BackColor = Color.Transparent
                        CalibrationTilt.Text = "Calibrate"
                        Button4.Text = CMD.Data(6) + CMD.Data(7) * 256
                        Button4.BackColor = Color.Yellow
                        Select Case CMD.Data(5)
                            Case 102, 104
                                Button4.Text = "Done"
                                TimerGUITilt.Enabled = False
                                Button4.BackColor = Color.LightGreen
                                Button3.BackColor = Color.MistyRose
                                Button1.BackColor = Color.LightBlue
                                Read_IXDETIX_1Settings()
                            Case 255
                                CalibrationTilt.Text = "Done"
                        End Select
                    ' Mode 255 ends any run: the poll stops, the buttons reset and the settings
                    ' are read again.
                    Case 255
                        TimerGUITilt.Enabled = False
                        progress.Text = "."
                        CalibrationTilt.BackColor = Color.Transparent
                        CalibrationTilt.Text = "Starts"
                        CalibrationDriveIn.BackColor = Color.Transparent
                        CalibrationDriveIn.Text = "Startf"
                        Read_IXDETIX_1Settings()
                End Select
            End If
        End If

    End Function
    ''' <summary>
    ''' Only stores the settings reply. Decoding and every control update happen later on the
    ''' TimerGUI tick through AviShowAnswerHandler. The return value is always Nothing.
    ''' </summary>
    Public Function AviIXDETIX_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        localCMD = CMD
        Return (Nothing)
    End Function
    ''' <summary>
    ''' Only stores the calibration reply for the next TimerGUITilt tick. The return value is always
    ''' Nothing.
    ''' </summary>
    Public Function AviIXDETIXTilt_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        localCMDTilt = CMD
        Return (Nothing)
    End Function

    ''' <summary>
    ''' Called repeatedly until a reply has been decoded, at which point AviShowAnswerHandler
    ''' disables this timer.
    ''' </summary>
    Private Sub TimerGUI_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerGUI.Tick
        AviShowAnswerHandler(localCMD)
    End Sub
    ''' <summary>
    ''' Order matters. The stored reply is decoded first, and then Write_IXDETIX_TiltCheck empties
    ''' the slot and asks for a fresh status. Swapping the two calls would throw each reply away
    ''' before it is shown.
    ''' </summary>
    Private Sub TimerGUITilt_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerGUITilt.Tick
        AviShowAnswerHandlerTilt(localCMDTilt)
        Write_IXDETIX_TiltCheck()
    End Sub

    Private Sub limit_lat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles limit_lat.TextChanged

    End Sub

    Private Sub TextLoggerID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextLoggerID.TextChanged

    End Sub

    ''' <summary>
    ''' With the port open, tilt calibration starts in store mode (100). Otherwise the tree node
    ''' keyed "COM-Port" is selected so the user can open the port first.
    ''' </summary>
    Private Sub CalibrationTilt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalibrationTilt.Click
        If _form1.ComPortConfig.SerialCOMPort.IsOpen Then
            Write_IXDETIX_TiltStart(True)
        Else
            Dim nodes As TreeNode() = _form1.TreeView.Nodes.Find("COM-Port", True)
            _form1.TreeView.SelectedNode = nodes(0)
        End If
    End Sub

    ''' <summary>
    ''' The button turns yellow before the port check, so it also stays yellow when the port is
    ''' closed and nothing is sent.
    ''' </summary>
    Private Sub CalibrationDriveIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalibrationDriveIn.Click
        CalibrationDriveIn.BackColor = Color.Yellow
        If _form1.ComPortConfig.SerialCOMPort.IsOpen Then
            Write_IXDETIX_xy_start(True)
        Else
            Dim nodes As TreeNode() = _form1.TreeView.Nodes.Find("COM-Port", True)
            _form1.TreeView.SelectedNode = nodes(0)
        End If
    End Sub

    ''' <summary>
    ''' Confirm resets all six calibration buttons and then sends Write_IXDETIX_TiltStop.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        CalibrationDriveIn.BackColor = Color.Transparent
        CalibrationTilt.BackColor = Color.Transparent
        Button2.BackColor = Color.Transparent
        CaliZdrive.BackColor = Color.Transparent
        VerifyZdrive.BackColor = Color.Transparent
        Button4.BackColor = Color.Transparent

        CalibrationTilt.Text = "Calibrate"
        CalibrationDriveIn.Text = "Calibrate"
        CaliZdrive.Text = "Calibrate"
        Button2.Text = "Verify only"
        VerifyZdrive.Text = "Verify only"
        Button4.Text = "Verify only"

        ' The stop bytes depend on the firmware, as set in Write_IXDETIX_TiltStop. That method
        ' also enables the calibration poll so the final status is received.
        Write_IXDETIX_TiltStop()
        Button1.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Acts as a toggle on the main form's button. The first click sets that button's text before
    ''' clicking it, and the second click only clicks it again and sets this text back.
    ''' </summary>
    Private Sub Help_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Help.Click
        If Help.Text = "Help >>" Then
            _form1.Button1.Text = "IXDETIX Help >>"
            _form1.Button1.PerformClick()
            Help.Text = "Help <<"
        Else
            _form1.Button1.PerformClick()
            Help.Text = "Help >>"
        End If
    End Sub

    ''' <summary>
    ''' Keeps the DRARERIALogger storage format in step with this one; errors are ignored.
    ''' </summary>
    Private Sub ComboProt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboProt.SelectedIndexChanged
        Try
            If Form1.DRARERIALogger.ComboProt IsNot Nothing Then
                Form1.DRARERIALogger.ComboProt.Text = ComboProt.Text
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Verify-only xy run (mode 11). The button turns yellow before the port check, as the
    ''' calibrate button does.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.BackColor = Color.Yellow
        If _form1.ComPortConfig.SerialCOMPort.IsOpen Then
            Write_IXDETIX_xy_start(False)
        Else
            Dim nodes As TreeNode() = _form1.TreeView.Nodes.Find("COM-Port", True)
            _form1.TreeView.SelectedNode = nodes(0)
        End If
    End Sub

    ''' <summary>
    ''' z calibration in store mode (12), sent only when the port is open.
    ''' </summary>
    Private Sub CaliZdrive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CaliZdrive.Click
        If _form1.ComPortConfig.SerialCOMPort.IsOpen Then
            Write_IXDETIX_z_start(True)
        Else
            Dim nodes As TreeNode() = _form1.TreeView.Nodes.Find("COM-Port", True)
            _form1.TreeView.SelectedNode = nodes(0)
        End If
    End Sub

    ''' <summary>
    ''' Reboots the device. All calibration button texts are reset, a reboot command with no payload
    ''' is sent, and then the port is closed and reopened.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim send2command, result2 As COMPortConfig_c.BinaryCMD_s
        Dim txt_returnstring As New System.Text.ASCIIEncoding()
        Button3.BackColor = Color.Transparent
        CalibrationTilt.Text = "Start"
        CalibrationDriveIn.Text = "Calibrate"
        Button2.Text = "Verify only"
        CaliZdrive.Text = "Calibrate"
        VerifyZdrive.Text = "Verify only"

        ' A one-byte array with length 0, so the reboot command carries no payload.
        send2command.Data = New Byte(0) {}
        send2command.Header = Form1.ComPortConfig.CMD_Header
        send2command.Type = Form1.ComPortConfig.CMD_Reboot
        send2command.Length = 0
        send2command.CRC = 0
        result2 = Form1.ComPortConfig.SendCommand(send2command)

        ' Closing and reopening the port is done inside a Try, so a failure to reopen is swallowed
        ' and the port stays closed.
        Try
            Form1.ComPortConfig.CloseCOMPorts()
            Application.DoEvents()
            Application.DoEvents()
            ' The UI thread sleeps about 5.5 seconds in total before the port is reopened.
            ' DoEvents lets pending window messages run before and between the waits.
            Threading.Thread.Sleep(5000)
            Application.DoEvents()
            Threading.Thread.Sleep(500)
            Form1.ComPortConfig.OpenCOMPorts()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' z verify-only run (mode 13), sent only when the port is open.
    ''' </summary>
    Private Sub VerifyZdrive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerifyZdrive.Click
        If _form1.ComPortConfig.SerialCOMPort.IsOpen Then
            Write_IXDETIX_z_start(False)
        Else
            Dim nodes As TreeNode() = _form1.TreeView.Nodes.Find("COM-Port", True)
            _form1.TreeView.SelectedNode = nodes(0)
        End If
    End Sub

    Private Sub Label12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label12.Click
    End Sub

    Private Sub Label28_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label28.Click

    End Sub

    Private Sub Label24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label24.Click

    End Sub

    Private Sub Label15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label15.Click

    End Sub

    Private Sub Label13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label13.Click

    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged

    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged

    End Sub

    ''' <summary>
    ''' Tilt verify-only run (mode 101), sent only when the port is open and, as in
    ''' Write_IXDETIX_TiltStart, only for firmware 2.49 or newer.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        If _form1.ComPortConfig.SerialCOMPort.IsOpen Then
            Write_IXDETIX_TiltStart(False)
        Else
            Dim nodes As TreeNode() = _form1.TreeView.Nodes.Find("COM-Port", True)
            _form1.TreeView.SelectedNode = nodes(0)
        End If
    End Sub
End Class
