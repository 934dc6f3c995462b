''' <summary>
''' Reads, edits and writes a device's WiFi configuration and shows its link state, all through
''' Form1.ComPortConfig.SendCommand. A read starts in Read_WiFiSettings, which sends a request,
''' clears localCMD and turns TimerGUI on. AviWiFiConf_Answer later stores the device's reply in
''' localCMD, and each TimerGUI tick passes it to AviShowAnswerHandler, which fills the controls
''' from fixed byte offsets and turns TimerGUI off. Write_WiFi1_Settings packs the controls into the
''' same offsets and sends them, leaving TimerGUI on so the answer is shown the same way.
''' TimerStatus polls for link status only while TimerGUI is off, and TimerStatusAnswer decodes
''' whatever AviStatusWifi_Answer last stored in localStatusCMD.
''' </summary>
Public Class WiFiSettings_c
    ''' <summary>
    ''' The owning form, set once in the constructor. It supplies the connected firmware version,
    ''' the ComPortConfig helpers used for fingerprint, version and sub-entry handling, and the Note
    ''' and logger controls that writes update.
    ''' </summary>
    Dim _form1 As Form1
    Public version As Integer
    ''' <summary>
    ''' Created in the Load handler. Save1 calls it for every field, so calling Save1 before Load
    ''' runs throws, and the surrounding Catch swallows the error.
    ''' </summary>
    Public FormatCom As FormatCom_c
    ''' <summary>
    ''' Latest configuration reply. Read and write replace it with an empty structure whose Data is
    ''' Nothing, so AviShowAnswerHandler returns early until AviWiFiConf_Answer stores a new reply.
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s
    ''' <summary>
    ''' Latest status reply, stored by AviStatusWifi_Answer and decoded on every TimerStatusAnswer
    ''' tick, whether or not it has changed since the last tick.
    ''' </summary>
    Public localStatusCMD As COMPortConfig_c.BinaryCMD_s
    Dim rCMD As COMPortConfig_c.BinaryCMD_s
    ''' <summary>
    ''' Scan output text and its new-data flag. WriteSCanOut sets both, and ScanOutTimer_Tick clears
    ''' the flag.
    ''' </summary>
    Public WifiScanOutText As String = ""
    Public WiFiScanOutNew As Boolean

    ''' <summary>
    ''' Keeps the owning form after the designer has built the controls. Other methods read _form1,
    ''' so it must be set before any of them run.
    ''' </summary>
    Sub New(form1 As Form1)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _form1 = form1
    End Sub

    ''' <summary>
    ''' Called when the panel is shown. It requests the current configuration and starts status
    ''' polling. The status-answer decoder runs only on firmware newer than 2.34, so older devices
    ''' leave the link label blank.
    ''' </summary>
    Public Sub FormSelected()
        Read_WiFiSettings()
        TimerStatus.Enabled = True

        ' For example, a firmware value of 2.34 keeps TimerStatusAnswer off, and 2.35 turns it on.
        ' Both branches clear the link label, so a stale state is never shown on entry.
        If _form1.FW_connected_device <= 2.34 Then
            TimerStatusAnswer.Enabled = False
            LinkUpDown.Text = ""
        Else
            TimerStatusAnswer.Enabled = True
            LinkUpDown.Text = ""

        End If

    End Sub
    ''' <summary>
    ''' Stops the status polling and its decoder, and blanks the link label. TimerGUI is left as it
    ''' is, so a configuration answer already pending can still be shown.
    ''' </summary>
    Public Sub FormDeSelect()
        TimerStatus.Enabled = False
        TimerStatusAnswer.Enabled = False
        LinkUpDown.Text = ""
    End Sub

    ''' <summary>
    ''' Runs the tagged Save1 exchange with the read code in its first data byte. The controls are
    ''' then refilled from whatever tagged fields the reply carries.
    ''' </summary>
    Private Sub SaveSetting(sender As System.Object, e As System.EventArgs)
        Save1(Form1.ComPortConfig.CMD_Read)
    End Sub

    Private Sub TabPage1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Sends an empty configuration read request and returns without waiting for the answer.
    ''' Clearing localCMD makes each TimerGUI tick skip decoding until the new reply is stored, and
    ''' an enabled TimerGUI also pauses TimerStatus. If no reply ever arrives, TimerGUI stays on and
    ''' status polling stays paused. Every exception is swallowed, and the method always returns 0.
    ''' </summary>
    Public Function Read_WiFiSettings()
        Dim FC As FormatCom_c.return_s
        Dim Myconv As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim ArrayBytes() As Byte = New Byte(100) {}
        Dim i As Integer

        localCMD = New COMPortConfig_c.BinaryCMD_s

        TimerGUI.Enabled = True
        ' Unchecking the show-passcode box masks the passcode again through
        ' CheckBox1_CheckedChanged, but only when the box was checked before.
        CheckBox1.Checked = False

        Try
            ' The two-element Data array carries no payload, because Length is 0. FC.n is counted
            ' only locally and is never sent.
            ReDim FC.command.Data(1)
            ReDim FC.flag(8)

            ' Yellow marks a read in progress. AviShowAnswerHandler resets the button to
            ' Transparent once a reply has been handled.
            ReadConfig.BackColor = Color.Yellow

            FC.command.Header = Form1.ComPortConfig.CMD_Header
            FC.command.Type = Form1.ComPortConfig.CMD_AviConfWifi
            FC.command.Length = 0
            FC.n = 0
            FC.command.RW = Form1.ComPortConfig.CMD_Read
            FC.n += 1
            FC.command.CRC = 0

            ' The value returned here is not decoded. The displayed answer comes from the reply
            ' that AviWiFiConf_Answer stores in localCMD, which the TimerGUI tick then handles.
            FC.command = Form1.ComPortConfig.SendCommand(FC.command)

        Catch ex As Exception

        End Try
        Return (0)
    End Function


    ''' <summary>
    ''' Only stores the reply, and decoding waits for the next TimerGUI tick. The function has no
    ''' Return statement, so callers receive a default structure.
    ''' </summary>
    Public Function AviWiFiConf_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        localCMD = CMD
    End Function

    ''' <summary>
    ''' Only stores the status reply for TimerStatusAnswer_Tick to decode. Like AviWiFiConf_Answer,
    ''' it returns a default structure.
    ''' </summary>
    Public Function AviStatusWifi_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        localStatusCMD = CMD
    End Function

    ''' <summary>
    ''' A tagged-field exchange built with FormatCom. After the read/write byte, each setting is
    ''' written as a tag from 4097 to 4108 followed by its value. The reply is then walked tag by
    ''' tag, and each known tag refills its control. Any exception, including a missing FormatCom,
    ''' is swallowed, and the function returns 0.
    ''' </summary>
    Public Function Save1(ByVal ReadWrite As UInt16)
        Dim j As Integer
        Dim FC As FormatCom_c.return_s
        Dim Myconv As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim ArrayBytes() As Byte = New Byte(100) {}

        Try
            ReDim FC.command.Data(500)
            ReDim FC.flag(8)

            FC.command.Header = Form1.ComPortConfig.CMD_Header
            FC.command.Type = Form1.ComPortConfig.CMD_AviConfWifi
            FC.command.Length = 500
            FC.n = 0

            ' j has not been assigned at this point, so it is 0. The low byte of ReadWrite goes
            ' into Data(0), and FC.n moves past it to 1.
            FC.command.Data(j) = ReadWrite And &HFF
            FC.n += 1

            ' Tag 4097 carries a zero sub-command byte. It has no control, so in the reply it
            ' falls to Case Else and is skipped.
            FC = FormatCom.FillCMD(4097, FC)   'format every Byte with header
            FC = FormatCom.FillByte(0, FC)        'sub-command, transfer PLFS ID
            FC = FormatCom.FillCMD(4098, FC)
            FC = FormatCom.FillBool(WiFiSet1_valid.Checked, FC)
            FC = FormatCom.FillCMD(4099, FC)
            FC = FormatCom.FillByte(WiFiSet1_mode.SelectedIndex, FC)
            FC = FormatCom.FillCMD(4100, FC)
            FC = FormatCom.FillString(WiFiSet1_SSID.Text, FC)
            FC = FormatCom.FillCMD(4101, FC)
            ' Val yields 0 for non-numeric channel text, so a blank or garbled channel is sent as
            ' 0.
            FC = FormatCom.FillByte(Val(WiFiSet1_Channel.Text), FC)
            FC = FormatCom.FillCMD(4102, FC)
            FC = FormatCom.FillByte(WiFiSet1_Encryption.SelectedIndex, FC)
            FC = FormatCom.FillCMD(4103, FC)
            FC = FormatCom.FillString(WiFiSet1_Passcode.Text, FC)
            FC = FormatCom.FillCMD(4104, FC)
            FC = FormatCom.FillIPAdr(WiFiSet1_IP.Text, FC)
            FC = FormatCom.FillCMD(4105, FC)
            FC = FormatCom.FillIPAdr(WiFiSet1_Mask.Text, FC)
            FC = FormatCom.FillCMD(4106, FC)
            FC = FormatCom.FillIPAdr(WiFiSet1_gateway.Text, FC)
            FC = FormatCom.FillCMD(4107, FC)
            FC = FormatCom.FillIPAdr(WiFiSet1_dns.Text, FC)
            FC = FormatCom.FillCMD(4108, FC)
            FC = FormatCom.FillByte(WiFiSet1_DHCP.SelectedIndex, FC)

            FC.command.CRC = 0
            FC.command = Form1.ComPortConfig.SendCommand(FC.command)

            ' The button flashes red for a reply whose status is not Valid and green otherwise.
            ' DoEvents paints the colour before the 500 ms sleep, which blocks the UI thread.
            If FC.command.Status <> COMPortConfig_c.bCMDStatus_e.Valid Then
                WriteConfig.BackColor = Color.Red
                Application.DoEvents()

                Threading.Thread.Sleep(500)
                WriteConfig.BackColor = Color.White
            Else
                WriteConfig.BackColor = Color.LightGreen
                Application.DoEvents()
                Threading.Thread.Sleep(500)
                WriteConfig.BackColor = Color.White
            End If

            ' Parsing starts at 1 to skip the read/write byte. The loop ends only if each Get call
            ' moves FC.n forward through the reply Length.
            FC.n = 1
            While FC.n < FC.command.Length
                FC = FormatCom.GetCMD(FC)
                j = j + 4
                Select Case FC.cmd
                    Case 4098
                        FC = FormatCom.GetByte(FC)
                        WiFiSet1_valid.Checked = (FC.DataByte <> 0)
                    Case 4099
                        FC = FormatCom.GetByte(FC)
                        WiFiSet1_mode.SelectedIndex = FC.DataByte
                    Case 4100
                        FC = FormatCom.GetStr(FC)
                        WiFiSet1_SSID.Text = FC.text
                    Case 4101
                        FC = FormatCom.GetByte(FC)
                        WiFiSet1_Channel.Text = FC.DataByte.ToString
                    Case 4102
                        FC = FormatCom.GetByte(FC)
                        WiFiSet1_Encryption.SelectedIndex = FC.DataByte
                    Case 4103
                        FC = FormatCom.GetStr(FC)
                        WiFiSet1_Passcode.Text = FC.text
                    Case 4104
                        FC = FormatCom.GetIP(FC)
                        WiFiSet1_IP.Text = FC.text
                    Case 4105
                        FC = FormatCom.GetIP(FC)
                        WiFiSet1_Mask.Text = FC.text
                    Case 4106
                        FC = FormatCom.GetIP(FC)
                        WiFiSet1_gateway.Text = FC.text
                    Case 4107
                        FC = FormatCom.GetIP(FC)
                        WiFiSet1_dns.Text = FC.text
                    Case 4108
                        FC = FormatCom.GetByte(FC)
                        WiFiSet1_DHCP.SelectedIndex = FC.DataByte
                    ' Unknown tags are consumed with GetGeneric so that the tags after them still
                    ' line up.
                    Case Else
                        FC = FormatCom.GetGeneric(FC)
                End Select

            End While
        Catch ex As Exception

        End Try

        Return (0)
    End Function

    ''' <summary>
    ''' A fixed-offset variant of the configuration exchange. On the way out, Data(0) holds the
    ''' read/write byte, Data(1) and Data(2) stay zero, Data(3) holds the valid flag and Data(4) the
    ''' mode. The SSID fills Data(5) to Data(35), the channel is Data(36), the encryption is
    ''' Data(37), the passcode fills Data(38) to Data(69), and Data(70) to Data(73) hold the IP with
    ''' its high byte first. The reply is then read back from fixed positions, and any exception is
    ''' swallowed.
    ''' </summary>
    Public Function Save2(ByVal ReadWrite As UInt16)
        Dim j As Integer
        Dim CMD As COMPortConfig_c.BinaryCMD_s
        Dim replyCMD As COMPortConfig_c.BinaryCMD_s
        Dim Myconv As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim ArrayBytes() As Byte = New Byte(100) {}
        Dim i As Integer
        Dim param As UInteger

        Try
            ReDim CMD.Data(500)
            CMD.Header = Form1.ComPortConfig.CMD_Header
            CMD.Type = Form1.ComPortConfig.CMD_AviConfWifi
            CMD.Length = 500
            j = 0
            CMD.Data(j) = ReadWrite And &HFF
            j += +1

            j += +1                      'transfer once PLFS ID
            j += +1


            CMD.Data(j) = WiFiSet1_valid.Checked 'Enabled
            j += +1

            CMD.Data(j) = WiFiSet1_mode.SelectedIndex
            ' Only an SSID shorter than 32 characters is copied. A longer one is replaced in the
            ' box by a message, and the padding loop then sends Data(5) to Data(35) as zeros.
            If WiFiSet1_SSID.Text.Length < 32 Then
                For Each CSSID As Char In WiFiSet1_SSID.Text
                    j += +1
                    CMD.Data(j) = Asc(CSSID)
                Next
            Else
                WiFiSet1_SSID.Text = "Name to long"
            End If
            ' Zero-pads the field up to offset 35. A 31-character SSID already ends at offset 35,
            ' so no padding is added.
            While j < 3 + 32
                j += +1
                CMD.Data(j) = 0
            End While

            j += +1
            CMD.Data(j) = Val(WiFiSet1_Channel.Text)
            j += +1
            CMD.Data(j) = WiFiSet1_Encryption.SelectedIndex
            ' The passcode follows the same rule. Under 32 characters it is copied from Data(38),
            ' and otherwise it is sent as all zeros up to offset 69.
            If WiFiSet1_Passcode.Text.Length < 32 Then
                For Each CSSID As Char In WiFiSet1_Passcode.Text
                    j += +1
                    CMD.Data(j) = Asc(CSSID)
                Next
            Else
                WiFiSet1_Passcode.Text = "Name to long"
            End If
            While j < 5 + 32 + 32
                j += +1
                CMD.Data(j) = 0
            End While

            param = Val(WiFiSet1_IP.Text)
            j += +1
            CMD.Data(j) = (param >> 24) And &HFF
            j += +1
            CMD.Data(j) = (param >> 16) And &HFF
            j += +1
            CMD.Data(j) = (param >> 8) And &HFF
            j += +1
            CMD.Data(j) = (param) And &HFF

            CMD.CRC = 0
            replyCMD = Form1.ComPortConfig.SendCommand(CMD)

            ' Uses the same red or green 500 ms flash as Save1 to report the reply status.
            If replyCMD.Status <> COMPortConfig_c.bCMDStatus_e.Valid Then
                WriteConfig.BackColor = Color.Red
                Application.DoEvents()
                Threading.Thread.Sleep(500)
                WriteConfig.BackColor = Color.White
            Else
                WriteConfig.BackColor = Color.LightGreen
                Application.DoEvents()
                Threading.Thread.Sleep(500)
                WriteConfig.BackColor = Color.White
            End If


            j = 0
            j += +1
            j += +1
            WiFiSet1_valid.Checked = (replyCMD.Data(j) <> 0)
            j += +1
            WiFiSet1_mode.SelectedIndex = replyCMD.Data(j)
            i = 0
            While j < 3 + 32
                j += +1
                ArrayBytes(i) = replyCMD.Data(j)
                i += +1
            End While
            ' GetString decodes the whole 101-byte buffer. Zero bytes after the copied field
            ' become NUL characters inside the text box.
            WiFiSet1_SSID.Text = Myconv.GetString(ArrayBytes)
            j += +1
            WiFiSet1_Channel.Text = Str(replyCMD.Data(j))
            j += +1
            WiFiSet1_Encryption.SelectedIndex = replyCMD.Data(j)
            i = 0
            While j < 5 + 32 + 32
                j += +1
                ArrayBytes(i) = replyCMD.Data(j)
                i += +1
            End While
            ' ArrayBytes is not cleared between the two fields. The passcode text therefore also
            ' includes any SSID bytes beyond the positions that the passcode loop overwrote.
            WiFiSet1_Passcode.Text = Myconv.GetString(ArrayBytes)
            j += +1
            WiFiSet1_DHCP.SelectedIndex = replyCMD.Data(j)

            j += +1
            j += +1
            j += +1

            param = Val(WiFiSet1_IP.Text)
            j += +1
            param = replyCMD.Data(j) * &H2000000
            j += +1
            param = param + replyCMD.Data(j) * &H20000
            j += +1
            param = param + replyCMD.Data(j) * &H200
            j += +1
            param = param + replyCMD.Data(j)
            WiFiSet1_IP.Text = IPToString(param)
        Catch ex As Exception

        End Try

        Return (0)
    End Function

    Private Sub WriteConfig_Click(sender As System.Object, e As System.EventArgs) Handles WriteConfig.Click
        ' The note asks the user to reboot the device for the written settings to take effect;
        ' a write that failed (-1) sent nothing.
        If Write_WiFi1_Settings() <> -1 Then _form1.Note.Text = "Reboot device to activate changes"
    End Sub

    ''' <summary>
    ''' Builds and sends the version-2 configuration layout at fixed offsets. Data(8) is the wlan
    ''' id, 9 the DHCP code, 10 the beacon, 12–15 the IP, 16–19 the gateway, 20–23 the mask, 24–27
    ''' the DNS, 28 the domain, 29 the band, and 36 the combined mode and encryption code. The SSID
    ''' starts at 37, the channel is at 76, the passcode starts at 113, and the MAC fills 192–197.
    ''' AviShowAnswerHandler reads the same offsets, so moving a field means changing both. The
    ''' device's answer is shown through TimerGUI, not read here.
    ''' </summary>
    Public Function Write_WiFi1_Settings()
        Dim FC As FormatCom_c.return_s
        Dim Myconv As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim ArrayBytes() As Byte = New Byte(100) {}
        Dim i As Integer
        Dim array() As String
        Dim mac() As String
        Dim encryption As Byte


        'Read reply
        Dim param As UInteger
        Dim param16 As UInt16
        Dim myEncoding As New System.Text.ASCIIEncoding()
        localCMD = New COMPortConfig_c.BinaryCMD_s

        ' With TimerGUI on, TimerStatus skips its polls. Once the reply stored through
        ' AviWiFiConf_Answer arrives, the TimerGUI tick shows what the device now holds.
        TimerGUI.Enabled = True

        Try
            ReDim FC.command.Data(600)
            ReDim FC.flag(8)

            FC.command.Header = Form1.ComPortConfig.CMD_Header
            FC.command.Type = Form1.ComPortConfig.CMD_AviConfWifi

            FC.command.RW = Form1.ComPortConfig.CMD_Write
            FC.n = 0

            ' The ComPortConfig helpers write the header entries and return how many bytes they
            ' used. FC.n is forced to 9 right after them, so the fixed offsets assume the header
            ' fills Data(0) to Data(7).
            FC.n += _form1.ComPortConfig.SetFingerPrint(FC.command)
            FC.n += _form1.ComPortConfig.SetVersion(FC.command, 2)               'wifi data, tlv format.
            FC.n += _form1.ComPortConfig.SetInt16(FC.command, 4113, FC.n)


            FC.command.Data(8) = 0  'wlan_id
            FC.n = 9                'start position wlan config

            ' The codes 0, 2 and 4 match the ones AviShowAnswerHandler decodes. Text that matches
            ' none of them leaves Data(9) at 0 from the ReDim, which reads back as Fixed IP.
            Select Case WiFiSet1_DHCP.Text 'dhcp option
                Case "Fixed IP"
                    FC.command.Data(FC.n) = 0
                Case "DHCP Client"
                    FC.command.Data(FC.n) = 2
                Case "DHCP Server"
                    FC.command.Data(FC.n) = 4
            End Select
            FC.n += 1

            ' Unmatched beacon text is sent as 255, which AviShowAnswerHandler shows as "unknown".
            ' Data(11) is never set and stays 0.
            Select Case BeaconType.Text 'beacon option
                Case "off"
                    FC.command.Data(FC.n) = 0
                Case "2.0 alike"
                    FC.command.Data(FC.n) = 2
                Case "4.0 discovery"
                    FC.command.Data(FC.n) = 4
                Case Else
                    FC.command.Data(FC.n) = 255
            End Select


            ' Each address is split on dots, and every part must convert to an integer from 0 to
            ' 255. A missing part, a non-number or an overflow into the byte throws. The inner
            ' Catch then puts a fixed default address into the box and sends that address instead,
            ' so a bad entry never aborts the write.
            Try 'IP
                array = WiFiSet1_IP.Text.Split("."c)
                FC.command.Data(12) = CInt(array(0))
                FC.command.Data(13) = CInt(array(1))
                FC.command.Data(14) = CInt(array(2))
                FC.command.Data(15) = CInt(array(3))
            Catch eIP As Exception
                WiFiSet1_IP.Text = "192.168.0.75"
                array = WiFiSet1_IP.Text.Split("."c)
                FC.command.Data(12) = CInt(array(0))
                FC.command.Data(13) = CInt(array(1))
                FC.command.Data(14) = CInt(array(2))
                FC.command.Data(15) = CInt(array(3))
            End Try

            Try  'gateway
                array = WiFiSet1_gateway.Text.Split("."c)
                FC.command.Data(16) = CInt(array(0))
                FC.command.Data(17) = CInt(array(1))
                FC.command.Data(18) = CInt(array(2))
                FC.command.Data(19) = CInt(array(3))
            Catch eIP As Exception
                WiFiSet1_gateway.Text = "192.168.0.1"
                array = WiFiSet1_gateway.Text.Split("."c)
                FC.command.Data(16) = CInt(array(0))
                FC.command.Data(17) = CInt(array(1))
                FC.command.Data(18) = CInt(array(2))
                FC.command.Data(19) = CInt(array(3))
            End Try

            Try  'mask
                array = WiFiSet1_Mask.Text.Split("."c)
                FC.command.Data(20) = CInt(array(0))
                FC.command.Data(21) = CInt(array(1))
                FC.command.Data(22) = CInt(array(2))
                FC.command.Data(23) = CInt(array(3))
            Catch eIP As Exception
                WiFiSet1_Mask.Text = "255.255.255.255"
                array = WiFiSet1_Mask.Text.Split("."c)
                FC.command.Data(20) = CInt(array(0))
                FC.command.Data(21) = CInt(array(1))
                FC.command.Data(22) = CInt(array(2))
                FC.command.Data(23) = CInt(array(3))
            End Try

            Try   'dns
                array = WiFiSet1_dns.Text.Split("."c)
                FC.command.Data(24) = CInt(array(0))
                FC.command.Data(25) = CInt(array(1))
                FC.command.Data(26) = CInt(array(2))
                FC.command.Data(27) = CInt(array(3))
            Catch eIP As Exception
                WiFiSet1_dns.Text = "192.168.0.1"
                array = WiFiSet1_dns.Text.Split("."c)
                FC.command.Data(24) = CInt(array(0))
                FC.command.Data(25) = CInt(array(1))
                FC.command.Data(26) = CInt(array(2))
                FC.command.Data(27) = CInt(array(3))
            End Try

            ' Data(28) and Data(29) stay 0 when the combo text is unmatched. For the domain that
            ' reads back as FCC, and for the band it matches no case in AviShowAnswerHandler.
            Select Case RegDomain.Text             'regulatory domain
                Case "FCC"
                    FC.command.Data(28) = 0
                Case "ETSI"
                    FC.command.Data(28) = 1
                Case "TELEC"
                    FC.command.Data(28) = 2
            End Select


            Select Case ComboBox1.Text             'b,g mode
                Case "B only"
                    FC.command.Data(29) = 1
                Case "BGN"
                    FC.command.Data(29) = 2
                Case "G only"
                    FC.command.Data(29) = 3
            End Select


            ' Mode and encryption are folded into one code from 0 to 19, which
            ' AviShowAnswerHandler maps back. For example, Client with WPA2 (PSK) gives 7. Soft AP
            ' with either WPA (auto) or WPA (PSK) gives 16, which always reads back as WPA (PSK).
            ' Unmatched text leaves encryption at its default of 0.
            Select Case WiFiSet1_mode.Text  'type of connection encryption
                Case "x"
                    encryption = 0
                Case "xx"
                    encryption = 1
                Case "Client"
                    Select Case WiFiSet1_Encryption.Text
                        Case "None"
                            encryption = 2
                        Case "WEP (open)"
                            encryption = 3
                        Case "WEP (shared)"
                            encryption = 4
                        Case "WPA (auto)"
                            encryption = 5
                        Case "WPA (PSK)"
                            encryption = 6
                        Case "WPA2 (PSK)"
                            encryption = 7
                        Case "WPA (Ent)"
                            encryption = 8
                        Case "WPA2 (Ent)"
                            encryption = 9
                    End Select
                Case "Adhoc"
                    Select Case WiFiSet1_Encryption.Text
                        Case "None"
                            encryption = 10
                        Case "WEP (open)"
                            encryption = 11
                        Case "WEP (shared)"
                            encryption = 12
                    End Select

                Case "Soft AP"
                    Select Case WiFiSet1_Encryption.Text
                        Case "None"
                            encryption = 13
                        Case "WEP (open)"
                            encryption = 14
                        Case "WEP (shared)"
                            encryption = 15
                        Case "WPA (PSK)"
                            encryption = 16
                        Case "WPA (auto)"
                            encryption = 16
                        Case "WPA2 (PSK)"
                            encryption = 17
                        Case "WPA (Ent)"
                            encryption = 18
                        Case "WPA2 (Ent)"
                            encryption = 19
                    End Select
            End Select

            FC.command.Data(36) = encryption


            FC.n = 37
            ' The 33 and 37 match the length and start that AviShowAnswerHandler uses when it
            ' reads the SSID back.
            FC.n += _form1.ComPortConfig.SetString(FC.command, WiFiSet1_SSID.Text, 33, 37)

            '3 flush fields ~ 40

            FC.n += 6               '40'46 48/52

            'Restrictions channel range 1..13 for soft AP
            If WiFiSet1_mode.Text = "Soft AP" Then  'ismode softap? then channels 1..13
                ' Soft AP channels are kept to 1..13. A value of 0 or below becomes 9, and one
                ' above 13 becomes 13, e.g. 14 → 13. Non-numeric text makes CInt throw, and the
                ' outer Catch then shows the error and ends the write before anything is sent.
                If CInt(WiFiSet1_Channel.Text) = 0 Then WiFiSet1_Channel.Text = "9"
                If CInt(WiFiSet1_Channel.Text) > 13 Then WiFiSet1_Channel.Text = "13"
                If CInt(WiFiSet1_Channel.Text) < 0 Then WiFiSet1_Channel.Text = "9"
            End If

            ' 30 + 43 + 3 is 76, the channel byte that AviShowAnswerHandler reads back. Channel
            ' text that is not a number, or is above 255, throws into the outer Catch.
            FC.command.Data(30 + 43 + 3) = CInt(WiFiSet1_Channel.Text)
            ' The passcode takes 64 bytes from offset 113, ending at 176. That is why the MAC
            ' section counts from 177, and Data(177) to Data(191) stay zero.
            FC.n += _form1.ComPortConfig.SetString(FC.command, WiFiSet1_Passcode.Text, 64, 113)  'channel, passcode max 63 char

            FC.n = 177             'data mac
            ' Six hex pairs separated by colons are expected, e.g. "0a" becomes &H0a = 10. Fewer
            ' parts throw into the outer Catch, which shows the error, and nothing is sent.
            mac = CustomMAC.Text.Split(":"c)
            ' A part above ff, such as "1ff", overflows the byte, and a part that is not hex fails
            ' to convert. Either case goes to the outer Catch, so nothing is sent.
            FC.command.Data(192) = CInt("&H" + mac(0))
            FC.command.Data(193) = CInt("&H" + mac(1))
            FC.command.Data(194) = CInt("&H" + mac(2))
            FC.command.Data(195) = CInt("&H" + mac(3))
            FC.command.Data(196) = CInt("&H" + mac(4))
            FC.command.Data(197) = CInt("&H" + mac(5))
            FC.n = 198

            ' 198 is one past the last MAC byte, Data(197), so the sent length covers the whole
            ' fixed layout.
            FC.command.Length = FC.n

            FC.command.CRC = 0
            FC.command = Form1.ComPortConfig.SendCommand(FC.command)

            ' Both write buttons turn yellow while the answer is awaited. AviShowAnswerHandler
            ' resets only this panel's ReadConfig and WriteConfig to Transparent.
            WriteConfig.BackColor = Color.Yellow
            _form1.DRARERIALogger.WriteConfig.BackColor = Color.Yellow

        Catch ex As Exception
            ' On failure TimerGUI is turned off, so status polling resumes and no answer is
            ' awaited. WriteConfig_Click sees -1 and does not ask for a reboot. The success path
            ' ends without a Return, so it yields a default value rather than -1.
            TimerGUI.Enabled = False
            MessageBox.Show("Write config failed: " & ex.Message, "Write Config", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' FormatCom must exist before Save1 runs, so it is created here before the first configuration
    ''' read.
    ''' </summary>
    Private Sub WiFiSettings_c_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        FormatCom = New FormatCom_c
        Read_WiFiSettings()

    End Sub

    ''' <summary>
    ''' Packs the address bytes with the first octet in the lowest byte. For octets 1, 2, 3 and 4,
    ''' the result is 4&lt;&lt;24 | 3&lt;&lt;16 | 2&lt;&lt;8 | 1 = 67305985. Text that cannot be
    ''' parsed gives 0.
    ''' </summary>
    Public Function IPToInteger(ByVal Expression As String) As Integer
        Dim lIPAddress As Net.IPAddress
        Dim lReturnValue As Integer

        Try
            lIPAddress = System.Net.IPAddress.Parse(Expression)
            With lIPAddress
                lReturnValue = CType((Convert.ToInt32(.GetAddressBytes(3)) << 24) Or _
                 (Convert.ToInt32(.GetAddressBytes(2)) << 16) Or _
                (Convert.ToInt32(.GetAddressBytes(1)) << 8) Or _
                (Convert.ToInt32(.GetAddressBytes(0))), Integer)
            End With

        Catch ex As Exception
            lReturnValue = CInt(0)
        End Try

        Return lReturnValue

    End Function

    Public Function IPToString(ByVal Expression As Integer) As String
        Dim lIPAddress As Net.IPAddress
        Dim lReturnValue As String

        Try
            lIPAddress = New System.Net.IPAddress(Convert.ToInt64(Expression))
            lReturnValue = lIPAddress.ToString

        Catch ex As Exception
            lReturnValue = "0.0.0.0"
        End Try

        Return lReturnValue

    End Function

    Private Sub ReadConfig_Click(sender As System.Object, e As System.EventArgs) Handles ReadConfig.Click
        Read_WiFiSettings()
    End Sub


    ''' <summary>
    ''' Sends a survey read request, with the read code in Data(0) and Length 0. It then blocks the
    ''' UI thread for about 3.5 seconds with one DoEvents in between. The reply is not decoded here.
    ''' </summary>
    Private Sub WiFiSurvey_Click(sender As System.Object, e As System.EventArgs)
        Dim CMD As COMPortConfig_c.BinaryCMD_s
        Dim replyCMD As COMPortConfig_c.BinaryCMD_s
        Dim Myconv As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()

        ReDim CMD.Data(0)
        CMD.Header = Form1.ComPortConfig.CMD_Header
        CMD.Type = Form1.ComPortConfig.CMD_AviWifiSurvey
        CMD.Length = 0
        CMD.Data(0) = Form1.ComPortConfig.CMD_Read
        CMD.CRC = 0
        Application.DoEvents()

        replyCMD = Form1.ComPortConfig.SendCommand(CMD)
        Threading.Thread.Sleep(3000)
        Application.DoEvents()
        Threading.Thread.Sleep(500)

    End Sub

    ''' <summary>
    ''' Decodes every byte after the first as ASCII and raises the new-data flag. An empty array
    ''' gives a count of -1, which makes GetString throw.
    ''' </summary>
    Public Sub WriteSCanOut(array As Byte())
        Dim Myconv As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim ArrayBytes() As Byte = New Byte(100) {}
        Dim i As Integer

        WifiScanOutText = Myconv.GetString(array, 1, array.Length - 1)
        WiFiScanOutNew = True
    End Sub

    ''' <summary>
    ''' Only clears the new-data flag. The scan text is left in WifiScanOutText and is not displayed
    ''' here.
    ''' </summary>
    Private Sub ScanOutTimer_Tick(sender As System.Object, e As System.EventArgs) Handles ScanOutTimer.Tick
        Dim i As Integer
        i = 1

        If WiFiScanOutNew Then       'check for new data
            WiFiScanOutNew = False
        End If
    End Sub

    Private Sub ScanGrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Tries to show the stored answer on every tick. An early -1 from AviShowAnswerHandler keeps
    ''' the timer running, so the next tick retries until a reply is present.
    ''' </summary>
    Private Sub TimerGUI_Tick(sender As System.Object, e As System.EventArgs) Handles TimerGUI.Tick
        AviShowAnswerHandler(localCMD)
    End Sub

    ''' <summary>
    ''' Fills the controls from a version-2 configuration reply at the same offsets
    ''' Write_WiFi1_Settings uses. Without Data it returns -1 and leaves TimerGUI on. A reply that
    ''' fails the fingerprint check is not decoded, but still ends the wait. A reply with another
    ''' version logs a message instead of filling the controls.
    ''' </summary>
    Public Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim FC As FormatCom_c.return_s
        ReDim FC.command.Data(500)
        ReDim FC.flag(8)

        Dim AviProtocolVersion As Integer
        Dim i As Integer
        Dim temp As String
        Dim Length As Integer
        Dim myEncoding As New System.Text.ASCIIEncoding()

        If IsNothing(localCMD.Data) Then
            Return (-1)
        End If

        If _form1.ComPortConfig.CheckFingerPrint(CMD) Then
            AviProtocolVersion = _form1.ComPortConfig.CheckVersion(CMD)

            If AviProtocolVersion = 2 Then
                ' The IP fields are editable for Fixed IP and DHCP Server and locked for DHCP
                ' Client. Other codes leave both the text and the enabled state unchanged. The
                ' addresses are filled in after this, so any defaults that the DHCP change handler
                ' writes are then replaced by the reply's values.
                Select Case CMD.Data(9)             'DHCP
                    Case 0
                        WiFiSet1_DHCP.Text = "Fixed IP"
                        WiFiSet1_IP.Enabled = True
                        WiFiSet1_Mask.Enabled = True
                        WiFiSet1_gateway.Enabled = True
                        WiFiSet1_dns.Enabled = True
                    Case 2
                        WiFiSet1_DHCP.Text = "DHCP Client"
                        WiFiSet1_IP.Enabled = False
                        WiFiSet1_Mask.Enabled = False
                        WiFiSet1_gateway.Enabled = False
                        WiFiSet1_dns.Enabled = False
                    Case 4
                        WiFiSet1_DHCP.Text = "DHCP Server"
                        WiFiSet1_IP.Enabled = True
                        WiFiSet1_Mask.Enabled = True
                        WiFiSet1_dns.Enabled = True
                        WiFiSet1_gateway.Enabled = True

                End Select
                Select Case CMD.Data(10)             'beacon
                    Case 0
                        BeaconType.Text = "off"
                    Case 2
                        BeaconType.Text = "2.0 alike"
                    Case 4
                        BeaconType.Text = "4.0 discovery"
                    Case Else
                        BeaconType.Text = "unknown"
                End Select


                ' Each address is built as dotted decimal from four consecutive bytes. For
                ' example, the IP comes from Data(12) to Data(15).
                temp = CMD.Data(12).ToString             'ip
                temp = temp + "." + CMD.Data(13).ToString
                temp = temp + "." + CMD.Data(14).ToString
                temp = temp + "." + CMD.Data(15).ToString
                WiFiSet1_IP.Text = temp

                temp = CMD.Data(16).ToString             'gateway
                temp = temp + "." + CMD.Data(17).ToString
                temp = temp + "." + CMD.Data(18).ToString
                temp = temp + "." + CMD.Data(19).ToString
                WiFiSet1_gateway.Text = temp

                temp = CMD.Data(20).ToString             'mask
                temp = temp + "." + CMD.Data(21).ToString
                temp = temp + "." + CMD.Data(22).ToString
                temp = temp + "." + CMD.Data(23).ToString
                WiFiSet1_Mask.Text = temp

                temp = CMD.Data(24).ToString             'dns
                temp = temp + "." + CMD.Data(25).ToString
                temp = temp + "." + CMD.Data(26).ToString
                temp = temp + "." + CMD.Data(27).ToString
                WiFiSet1_dns.Text = temp

                Select Case CMD.Data(28)             'regulatory domain
                    Case 0
                        RegDomain.Text = "FCC"
                    Case 1
                        RegDomain.Text = "ETSI"
                    Case 2
                        RegDomain.Text = "TELEC"
                End Select

                Select Case CMD.Data(29)             'b,g stuff
                    Case 1
                        ComboBox1.Text = "B only"
                    Case 2
                        ComboBox1.Text = "BGN"
                    Case 3
                        ComboBox1.Text = "G only"
                End Select


                ' This reverses the encryption mapping in Write_WiFi1_Settings, and codes above 19
                ' leave both controls unchanged. The mode is set before the encryption, because a
                ' mode change runs WiFiSet1_mode_SelectedIndexChanged, which rebuilds the
                ' encryption list and sets a default channel.
                Select Case CMD.Data(36)    'encryption
                    Case 0
                        WiFiSet1_mode.Text = "x"
                        WiFiSet1_Encryption.Text = "x"
                    Case 1
                        WiFiSet1_mode.Text = "xx"
                        WiFiSet1_Encryption.Text = "xx"
                    Case 2
                        WiFiSet1_mode.Text = "Client"
                        WiFiSet1_Encryption.Text = "None"
                    Case 3
                        WiFiSet1_mode.Text = "Client"
                        WiFiSet1_Encryption.Text = "WEP (open)"
                    Case 4
                        WiFiSet1_mode.Text = "Client"
                        WiFiSet1_Encryption.Text = "WEP (shared)"
                    Case 5
                        WiFiSet1_mode.Text = "Client"
                        WiFiSet1_Encryption.Text = "WPA (auto)"
                    Case 6
                        WiFiSet1_mode.Text = "Client"
                        WiFiSet1_Encryption.Text = "WPA (PSK)"
                    Case 7
                        WiFiSet1_mode.Text = "Client"
                        WiFiSet1_Encryption.Text = "WPA2 (PSK)"
                    Case 8
                        WiFiSet1_mode.Text = "Client"
                        WiFiSet1_Encryption.Text = "WPA (Ent)"
                    Case 9
                        WiFiSet1_mode.Text = "Client"
                        WiFiSet1_Encryption.Text = "WPA2 (Ent)"
                    Case 10
                        WiFiSet1_mode.Text = "Adhoc"
                        WiFiSet1_Encryption.Text = "None"
                    Case 11
                        WiFiSet1_mode.Text = "Adhoc"
                        WiFiSet1_Encryption.Text = "WEP (open)"
                    Case 12
                        WiFiSet1_mode.Text = "Adhoc"
                        WiFiSet1_Encryption.Text = "WEP (shared)"
                    Case 13
                        WiFiSet1_mode.Text = "Soft AP"
                        WiFiSet1_Encryption.Text = "None"
                    Case 14
                        WiFiSet1_mode.Text = "Soft AP"
                        WiFiSet1_Encryption.Text = "WEP (open)"
                    Case 15
                        WiFiSet1_mode.Text = "Soft AP"
                        WiFiSet1_Encryption.Text = "WEP (shared)"
                    Case 16
                        WiFiSet1_mode.Text = "Soft AP"
                        WiFiSet1_Encryption.Text = "WPA (PSK)"
                    Case 17
                        WiFiSet1_mode.Text = "Soft AP"
                        WiFiSet1_Encryption.Text = "WPA2 (PSK)"
                    Case 18
                        WiFiSet1_mode.Text = "Soft AP"
                        WiFiSet1_Encryption.Text = "WPA (Ent)"
                    Case 19
                        WiFiSet1_mode.Text = "Soft AP"
                        WiFiSet1_Encryption.Text = "WPA2 (Ent)"

                End Select


                ' Decodes 33 bytes as ASCII. Trailing zero bytes stay in the text as NUL
                ' characters, and bytes above 127 become '?'.
                WiFiSet1_SSID.Text = myEncoding.GetString(CMD.Data, 37, 33)

                ' Read after the mode has been set, so this value replaces the default channel
                ' that the mode change handler wrote.
                WiFiSet1_Channel.Text = CMD.Data(76)

                ' GetString throws when Data has fewer than 177 elements. The passcode box then
                ' shows a placeholder instead of the exception ending the handler.
                Try
                    WiFiSet1_Passcode.Text = myEncoding.GetString(CMD.Data, 113, 64)
                Catch ex As Exception   'restriction on converting illigal data..
                    WiFiSet1_Passcode.Text = "retry entry"
                End Try

                ' Each MAC byte is shown as two lowercase hex digits, for example 10 as "0a",
                ' joined by colons. Write_WiFi1_Settings parses exactly this format.
                If CMD.Data.Length > 192 Then
                    CustomMAC.Text = CMD.Data(192).ToString("x2") & ""
                    CustomMAC.Text += ":" + CMD.Data(193).ToString("x2")
                    CustomMAC.Text += ":" + CMD.Data(194).ToString("x2")
                    CustomMAC.Text += ":" + CMD.Data(195).ToString("x2")
                    CustomMAC.Text += ":" + CMD.Data(196).ToString("x2")
                    CustomMAC.Text += ":" + CMD.Data(197).ToString("x2")
                End If
            Else
                Form1.ShellOut.Text += "Config: unsupported version" & vbCrLf
            End If
        End If

        ' Ends the wait, so TimerStatus resumes polling. Both buttons return to their resting
        ' colour.
        TimerGUI.Enabled = False
        ReadConfig.BackColor = Color.Transparent
        WriteConfig.BackColor = Color.Transparent

    End Function

    ''' <summary>
    ''' When checked, the passcode is shown in clear. When unchecked, each character is masked with
    ''' an asterisk, Chr(42).
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            WiFiSet1_Passcode.PasswordChar = ""
        Else
            WiFiSet1_Passcode.PasswordChar = Chr(42)
        End If
    End Sub

    ''' <summary>
    ''' Hovering over the box reveals the passcode only until the mouse leaves it.
    ''' </summary>
    Private Sub WiFiSet1_Passcode_selected(sender As Object, e As System.EventArgs) Handles WiFiSet1_Passcode.MouseHover
        WiFiSet1_Passcode.PasswordChar = ""                  'just not permanent
    End Sub

    ''' <summary>
    ''' Leaving the box restores whatever masking the checkbox currently selects.
    ''' </summary>
    Private Sub WiFiSet1_Passcode_deselected(sender As Object, e As System.EventArgs) Handles WiFiSet1_Passcode.MouseLeave
        If (CheckBox1.Checked) Then                       'just not permanent
            WiFiSet1_Passcode.PasswordChar = ""
        Else
            WiFiSet1_Passcode.PasswordChar = Chr(42)
        End If
    End Sub

    Private Sub WiFiSet1_Passcode_MaskInputRejected(sender As System.Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles WiFiSet1_Passcode.MaskInputRejected

    End Sub

    Private Sub WiFiSet1_SSID_MaskInputRejected(sender As Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles WiFiSet1_SSID.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Changing the DHCP option writes preset addresses. Fixed IP and DHCP Server get editable
    ''' presets, while DHCP Client locks the fields and zeroes them. Unmatched text changes nothing.
    ''' </summary>
    Private Sub WiFiSet1_DHCP_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles WiFiSet1_DHCP.SelectedIndexChanged
        Select Case WiFiSet1_DHCP.Text 'dhcp option
            Case "Fixed IP"
                WiFiSet1_IP.Enabled = True
                WiFiSet1_IP.Text = "192.168.0.74"
                WiFiSet1_Mask.Enabled = True
                WiFiSet1_Mask.Text = "255.255.255.0"
                WiFiSet1_gateway.Enabled = True
                WiFiSet1_gateway.Text = "192.168.0.1"
            Case "DHCP Client"
                WiFiSet1_IP.Enabled = False
                WiFiSet1_Mask.Enabled = False
                WiFiSet1_gateway.Enabled = False
                WiFiSet1_IP.Text = "0.0.0.0"
                WiFiSet1_Mask.Text = "0.0.0.0"
                WiFiSet1_gateway.Text = "0.0.0.0"
            Case "DHCP Server"
                WiFiSet1_IP.Enabled = True
                WiFiSet1_Mask.Enabled = True
                WiFiSet1_gateway.Enabled = True
                WiFiSet1_IP.Text = "192.168.0.1"
                WiFiSet1_Mask.Text = "255.255.255.0"
                WiFiSet1_gateway.Text = "192.168.0.1"
        End Select
    End Sub

    ''' <summary>
    ''' Client mode locks the channel at 0, and any other mode unlocks it and sets it to 1. The
    ''' encryption and DHCP lists are rebuilt with only the options offered for that mode. A mode
    ''' outside the three named ones leaves both lists empty.
    ''' </summary>
    Private Sub WiFiSet1_mode_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles WiFiSet1_mode.SelectedIndexChanged
        If WiFiSet1_mode.Text = "Client" Then                 'force set the channel to 0 for client mode
            WiFiSet1_Channel.Enabled = False
            WiFiSet1_Channel.Text = "0"
            Label1.Visible = True
        Else
            WiFiSet1_Channel.Enabled = True
            WiFiSet1_Channel.Text = "1"
            Label1.Visible = False
        End If

        ' The Ent options that Write_WiFi1_Settings can encode are not offered here. They can only
        ' appear when a reply sets the encryption text.
        WiFiSet1_Encryption.Items.Clear()  'fill encryption with valid options
        If WiFiSet1_mode.Text = "Client" Then
            WiFiSet1_Encryption.Items.Add("None")
            WiFiSet1_Encryption.Items.Add("WEP (open)")
            WiFiSet1_Encryption.Items.Add("WEP (shared)")
            WiFiSet1_Encryption.Items.Add("WPA (auto)")
            WiFiSet1_Encryption.Items.Add("WPA (PSK)")
            WiFiSet1_Encryption.Items.Add("WPA2 (PSK)")
        End If
        If WiFiSet1_mode.Text = "Soft AP" Then
            WiFiSet1_Encryption.Items.Add("None")
            WiFiSet1_Encryption.Items.Add("WEP (open)")
            WiFiSet1_Encryption.Items.Add("WEP (shared)")
            WiFiSet1_Encryption.Items.Add("WPA (auto)")
            WiFiSet1_Encryption.Items.Add("WPA (PSK)")
            WiFiSet1_Encryption.Items.Add("WPA2 (PSK)")
        End If
        If WiFiSet1_mode.Text = "Adhoc" Then
            WiFiSet1_Encryption.Items.Add("None")
            WiFiSet1_Encryption.Items.Add("WEP (open)")
            WiFiSet1_Encryption.Items.Add("WEP (shared)")
        End If


        WiFiSet1_DHCP.Items.Clear()        'fill dhcp with valid options
        If WiFiSet1_mode.Text = "Soft AP" Then 'Mode = SoftAP
            WiFiSet1_DHCP.Items.Add("Fixed IP")
            WiFiSet1_DHCP.Items.Add("DHCP Server")
        End If

        If WiFiSet1_mode.Text = "Client" Then 'Mode = Client
            WiFiSet1_DHCP.Items.Add("Fixed IP")
            WiFiSet1_DHCP.Items.Add("DHCP Client")
        End If
        If WiFiSet1_mode.Text = "Adhoc" Then 'Mode = Adhoc, atheros unique stuff
            WiFiSet1_DHCP.Items.Add("Fixed IP")
            WiFiSet1_DHCP.Items.Add("DHCP Client")
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the custom MAC label and box together, using the label's current visibility
    ''' as the state.
    ''' </summary>
    Private Sub WifiMac_Click(sender As System.Object, e As System.EventArgs) Handles WifiMac.Click
        If Label17.Visible Then
            Label17.Visible = False
            CustomMAC.Visible = False
        Else
            Label17.Visible = True
            CustomMAC.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Sends a status read request on each tick. While TimerGUI is on, a configuration exchange is
    ''' pending, so the poll is skipped and does not interleave with it. Errors are swallowed.
    ''' </summary>
    Private Sub TimerStatus_Tick(sender As System.Object, e As System.EventArgs) Handles TimerStatus.Tick
        Dim FC As FormatCom_c.return_s
        Dim Myconv As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim ArrayBytes() As Byte = New Byte(100) {}
        Dim i As Integer

        If TimerGUI.Enabled Then        'skip if config screen is active.
            Exit Sub
        End If

        Try
            ReDim FC.command.Data(1)
            ReDim FC.flag(8)

            FC.command.Header = Form1.ComPortConfig.CMD_Header
            FC.command.Type = Form1.ComPortConfig.CMD_AviStatusWifi
            FC.command.Length = 0
            FC.n = 0
            FC.command.RW = Form1.ComPortConfig.CMD_Read

            FC.n += 1
            FC.command.CRC = 0
            FC.command = Form1.ComPortConfig.SendCommand(FC.command)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Decodes a status reply by sub-entry. Entry 1 carries a major version byte, and entry
    ''' &amp;H1001 carries a TX byte followed by the link flag. Only a flag of 1 counts as
    ''' connected. Each value is read from the position in i_version after the get_sub_entry call,
    ''' and it returns -1 when Data is Nothing.
    ''' </summary>
    Public Function AviShowAnswerHandlerStatus(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim Myconv As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()

        Dim deltaTX16 As Byte
        Dim LinkDowns As UInt16
        Dim LinkUps As Double
        Dim VersionMajor As Integer
        Dim i_version As Integer = 0

        Dim LinkUp As Byte

        If IsNothing(CMD.Data) Then
            Return (-1)
        End If


        If (_form1.ComPortConfig.get_sub_entry(CMD, i_version) = 1) Then
            VersionMajor = CMD.Data(i_version)
            i_version += 1
        End If

        If _form1.ComPortConfig.get_sub_entry(CMD, i_version) = &H1001 Then
            deltaTX16 = CMD.Data(i_version)
            i_version += 1

            LinkUp = CMD.Data(i_version)
            i_version += 1

            If LinkUp = 1 Then
                LinkUpDown.Text = "Connected"
            Else
                LinkUpDown.Text = "Not connected"
            End If
        End If

        Return (CMD)

    End Function
    ''' <summary>
    ''' Sends nothing, and only decodes the last status reply that was stored.
    ''' </summary>
    Private Sub TimerStatusAnswer_Tick(sender As System.Object, e As System.EventArgs) Handles TimerStatusAnswer.Tick
        AviShowAnswerHandlerStatus(localStatusCMD)
    End Sub
End Class
