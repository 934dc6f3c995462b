''' <summary>
''' Shows and edits the CAN2 settings of a connected device over the binary command link held by the
''' main form. FormSelected checks the device firmware and then either locks the controls or starts
''' a read. Read_Settings and the write button each clear localCMD, send a command and switch on
''' TimerGUI. AviCAN_Answer stores the reply in localCMD, and the timer tick passes it to
''' AviShowAnswerHandler. The handler decodes the fields by layout version into the controls and
''' then stops the timer. The version taken from the last reply chooses which byte layout the write
''' button builds.
''' </summary>
Public Class CAN_2_c
    Dim _form1 As Form1

    ''' <summary>
    ''' Keeps the main form so firmware level and port configuration calls can be reached from the
    ''' other methods.
    ''' </summary>
    Public Sub New(ByVal form1 As Form1)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _form1 = form1
    End Sub

    ''' <summary>
    ''' Firmware values of 2 or less lock every CAN2 control and send no command. Higher values
    ''' unlock the controls and start a read, whose reply fills them in later through the timer.
    ''' </summary>
    Public Sub FormSelected()
        If _form1.FW_connected_device <= 2 Then
            Me.Label13.Text = "For CAN2 individual settings, upgradeto FW 2.00 or higher"
            Me.Label13.Visible = True
            Me.ComboBaud.Enabled = False
            Me.ComboStream.Enabled = False
            Me.collecttime.Enabled = False
            Me.FilterMode1.Enabled = False
            Me.FilterMode2.Enabled = False
        Else
            Me.Label13.Visible = False
            Me.ComboBaud.Enabled = True
            Me.ComboStream.Enabled = True
            Me.collecttime.Enabled = True
            Me.FilterMode1.Enabled = True
            Me.FilterMode2.Enabled = True
            Read_Settings()
        End If

    End Sub

    ''' <summary>
    ''' Latest reply from the device, shared by three sides: AviCAN_Answer writes it, the timer tick
    ''' reads it, and each sender resets it. The empty Data array is the handler's sign that no
    ''' reply has arrived yet.
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s
    ''' <summary>
    ''' Layout version from the last decoded reply. The write button only builds and sends a command
    ''' when it is 1 or 2, so a read has to come before a write.
    ''' </summary>
    Public version As Integer

    Public Function Read_Settings()
        Dim return_val As FormatCom_c.return_s
        Dim TextEncoder As New System.Text.ASCIIEncoding()
        Dim answer(100) As Byte
        Dim n As Integer
        ' Resetting the structure leaves Data as Nothing. The timer then skips the previous reply
        ' and waits for a new one from AviCAN_Answer.
        localCMD = New COMPortConfig_c.BinaryCMD_s()

        ' The timer is started before sending so the reply gets picked up. AviShowAnswerHandler
        ' turns it off again once a reply is processed.
        TimerGUI.Enabled = True
        Try
            ' A read request carries no payload, so Length stays 0 and the two-byte Data array is
            ' not filled.
            return_val.command.Data = New Byte(1) {}
            return_val.flag = New Byte(8) {}
            ' Yellow marks a pending read; AviShowAnswerHandler sets it back to transparent.
            ReadConfig.BackColor = Color.Yellow

            return_val.command.Header = Form1.ComPortConfig.CMD_Header
            return_val.command.Type = Form1.ComPortConfig.CMD_CAN2settings
            return_val.command.Length = 0
            return_val.n = 0
            return_val.command.RW = Form1.ComPortConfig.CMD_Read
            return_val.n += 1
            return_val.command.CRC = 0
            ' Exceptions from building or sending are swallowed by the empty Catch, and the
            ' function returns 0 in every case.
            return_val.command = Form1.ComPortConfig.SendCommand(return_val.command)
        Catch ex As Exception

        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Polls on each tick. AviShowAnswerHandler returns at once while localCMD has no data, so the
    ''' timer keeps running until a reply is stored.
    ''' </summary>
    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick
        AviShowAnswerHandler(localCMD)
    End Sub


    ''' <summary>
    ''' Only stores the reply for the timer to handle on the GUI side and returns Nothing.
    ''' </summary>
    Public Function AviCAN_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        localCMD = CMD
        Return Nothing
    End Function


    ''' <summary>
    ''' Decodes a reply into the controls. The fingerprint check comes first, then the version picks
    ''' the byte offsets. The device-specific labels are applied whether or not the fingerprint
    ''' matched, and the timer is stopped at the end.
    ''' </summary>
    Public Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim return_val As FormatCom_c.return_s
        return_val.command.Data = New Byte(500) {}
        return_val.flag = New Byte(8) {}
        Dim TextEncoder As New System.Text.ASCIIEncoding()
        Dim RMA_answer As Double
        Dim n As Integer

        ' Returns -1 and leaves the timer running while no reply has been stored since the last
        ' send.
        If IsNothing(localCMD.Data) Then
            Return -1
        End If

        If _form1.ComPortConfig.CheckFingerPrint(CMD) Then
            version = _form1.ComPortConfig.CheckVersion(CMD)

            Me.confversion.Text = "v" + (version.ToString)
            ' Versions above 2 are shown with a warning and writing is disabled. Neither layout
            ' branch below decodes them.
            If version > 2 Then 'firmware not compatible - update eeprom 
                Me.headline.Text = "Please update this PC Software." + vbCrLf +
                                   "Can not read/write this configuration"
                Me.headline.ForeColor = Color.Red
                WriteConfig.Enabled = False
            End If

            ' Version 2 layout in host byte order (little-endian on x86/x64): baud UInt32 at 8, an
            ' unused 16-bit field at 12, stream code at 14, collect time at 16, filter mode byte
            ' at 18, two UInt32 values at 20 and 24, termination byte at 28.
            If version = 2 Then
                ' This layout carries a single filter mode, so the second filter selector and its
                ' label are hidden.
                Me.FilterMode2.Visible = False
                Me.Label3.Visible = False

                ' The "0,0" format groups digits by the current culture: 500000 shows as "500,000"
                ' in en-US or "500.000" in de-DE. The write side strips these separators again.
                n = BitConverter.ToUInt32(CMD.Data, 8).ToString
                Me.ComboBaud.Text = n.ToString("0,0")

                n = BitConverter.ToUInt16(CMD.Data, 12).ToString
                Select Case n
                    Case 1
                    Case 2
                    Case 3
                End Select
                n = BitConverter.ToUInt16(CMD.Data, 14).ToString


                ' The stream code maps to the same texts the write button maps back. An unknown
                ' code shows "undefined", which would be written back as 0.
                Select Case n
                    Case &H2000
                        Me.ComboStream.Text = "Generic CAN"
                    Case &H2001
                        Me.ComboStream.Text = "Custom CAN IXDETIX Logger"
                    Case &H2002
                        Me.ComboStream.Text = "Custom CAN IXDETIX Display"
                    Case &H3007
                        Me.ComboStream.Text = "Custom CAN DRARERIA Logger"
                    Case &H2003
                        Me.ComboStream.Text = "Custom CAN WELNODEX Filter"
                    Case Else
                        Me.ComboStream.Text = "undefined"
                End Select

                n = BitConverter.ToUInt16(CMD.Data, 16).ToString
                Me.collecttime.Text = n.ToString
                Select Case CMD.Data(18)
                    Case 0
                        FilterMode1.Text = "Off"
                    Case 1
                        FilterMode1.Text = "Range"
                    Case 2
                        FilterMode1.Text = "Single IDs"
                End Select

                ' Refreshes the visibility of Value11, Value12 and filtertxt for the filter mode
                ' just loaded.
                changefilterGUI()

                RMA_answer = BitConverter.ToUInt32(CMD.Data, 20).ToString
                Me.Value11.Text = RMA_answer.ToString()
                RMA_answer = BitConverter.ToUInt32(CMD.Data, 24).ToString
                Me.Value12.Text = RMA_answer.ToString()
                ' Both 254 and 255 count as terminated and 0 as open. A value of 1 leaves the
                ' checkbox as it was.
                Select Case CMD.Data(28)
                    Case 0
                        Me.LineTermination.Enabled = True
                        Me.LineTermination.Checked = False
                    Case 1


                    Case 254, 255
                        Me.LineTermination.Enabled = True
                        Me.LineTermination.Checked = True

                End Select
            End If

            ' Version 1 layout: baud at 8, unused field at 12, stream code at 14, and filter modes
            ' for both filters in the bytes at 16 and 17. It has no collect time, no values and no
            ' termination.
            If version = 1 Then
                RMA_answer = BitConverter.ToUInt32(CMD.Data, 8).ToString
                Me.ComboBaud.Text = RMA_answer.ToString("0,0")
                RMA_answer = BitConverter.ToUInt16(CMD.Data, 12).ToString
                Select Case RMA_answer
                    Case 1


                    Case 2


                    Case 3

                End Select
                RMA_answer = BitConverter.ToUInt16(CMD.Data, 14).ToString


                Select Case RMA_answer
                    Case &H2000
                        Me.ComboStream.Text = "Generic CAN"
                    Case &H2001
                        Me.ComboStream.Text = "Custom CAN IXDETIX Logger"
                    Case &H2002
                        Me.ComboStream.Text = "Custom CAN IXDETIX Display"
                    Case &H3007
                        Me.ComboStream.Text = "Custom CAN DRARERIA Logger"
                    Case &H2003
                        Me.ComboStream.Text = "Custom CAN WELNODEX Filter"
                    Case Else
                        Me.ComboStream.Text = "undefined"
                End Select


                Select Case CMD.Data(16)
                    Case 0
                        FilterMode1.Text = "Off"
                    Case 1
                        FilterMode1.Text = "Range"
                    Case 2
                        FilterMode1.Text = "Single IDs"
                End Select

                Select Case CMD.Data(17)
                    Case 0
                        FilterMode2.Text = "Off"
                    Case 1
                        FilterMode2.Text = "Range"
                    Case 2
                        FilterMode2.Text = "Single IDs"
                End Select


            End If

        Else

        End If

        ' For device function 40969, the value boxes are forced visible and the filter label is
        ' changed. This runs after changefilterGUI, so the "ID, #" text replaces the one set
        ' there.
        If Form1.GeneralSetting.GlobalFctDevice = 40969 Then ' rma
            Me.Value11.Visible = True
            Me.Value12.Visible = True
            FilterMode1.Text = "ID, #"
            Label1.Text = "Switch:"
            Label1.Enabled = True
        Else

            Label1.Text = "Filter 1:"
        End If

        ' Stopping here means each reply is shown once per request.
        TimerGUI.Enabled = False


        ReadConfig.BackColor = Color.Transparent
        WriteConfig.BackColor = Color.Transparent


    End Function


    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click

        Read_Settings()

    End Sub

    ''' <summary>
    ''' Builds a 40-byte write in the layout of the last read version. Each field goes in at offset
    ''' return_val.n, and every helper or copy adds its byte count to n. Any conversion failure ends
    ''' in the Catch, which stops the timer and reports the message.
    ''' </summary>
    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click
        Dim return_val As FormatCom_c.return_s
        Dim TextEncoder As New System.Text.ASCIIEncoding()
        Dim answer(100) As Byte
        Dim RMA2 As UInt32
        Dim RMA1 As UInt16
        Dim StringConv As String
        Dim TextEncodercan As New System.Text.ASCIIEncoding()

        ' Cleared so the reply to this write, not the earlier read, is what the timer handler
        ' decodes next.
        localCMD = New COMPortConfig_c.BinaryCMD_s()

        TimerGUI.Enabled = True
        Try

            return_val.command.Data = New Byte(500) {}
            return_val.flag = New Byte(8) {}

            return_val.command.Header = Form1.ComPortConfig.CMD_Header
            return_val.command.Type = Form1.ComPortConfig.CMD_CAN2settings

            return_val.command.Length = 40
            return_val.command.RW = Form1.ComPortConfig.CMD_Write
            return_val.n = 0

            ' The fingerprint goes in first, and the byte count it returns becomes the starting
            ' offset for the fields after it.
            return_val.n += _form1.ComPortConfig.SetFingerPrint(return_val.command)

            If version = 0 Then


            End If

            If version = 1 Then ' this version used for stage2 2100 was not capable to read individual baudrates form FW stage2 2000

                return_val.n += _form1.ComPortConfig.SetVersion(return_val.command, 1)


                return_val.n += _form1.ComPortConfig.SetInt16(return_val.command, &H100E, return_val.n)


                Dim baudstring As String

                baudstring = Me.ComboBaud.Text
                ' Group separators from the displayed text are removed before parsing, e.g.
                ' "10.500" becomes "10500".
                baudstring = baudstring.Replace(".", "")        ' //10.500 numeric group separator dots need to be removed for conversion
                baudstring = baudstring.Replace(",", "")        ' //10.500
                baudstring = baudstring.Replace(Chr(160), "")   ' // space needs to be removed for conversion
                baudstring = baudstring.Replace(Chr(32), "")
                ' Empty or non-numeric text such as "500 kbit" throws a FormatException here,
                ' which ends in the message box at the bottom.
                RMA2 = Convert.ToUInt32(baudstring)
                Dim auserror(3) As Byte


                auserror = BitConverter.GetBytes(RMA2)
                Array.ConstrainedCopy(auserror, 0, return_val.command.Data, return_val.n, 4)
                return_val.n += 4

                Dim val_in As String

                val_in = "dummy"


                ' val_in is fixed to "dummy", so Case Else is taken and the two bytes written here
                ' are 0.
                Select Case val_in
                    Case "Regular RS232"
                        RMA1 = 1
                    Case "Regular RS485"
                        RMA1 = 2
                    Case "Custom"
                        RMA1 = &H10
                    Case "GPS(uBlox)"

                        RMA1 = &H100
                    Case "Dorvifen 3"
                        RMA1 = &H1000
                    Case "Modbus(Master)"
                        RMA1 = &H2001
                    Case Else
                        RMA1 = 0
                End Select


                auserror = BitConverter.GetBytes(RMA1)
                Array.ConstrainedCopy(auserror, 0, return_val.command.Data, return_val.n, 2)
                return_val.n += 2
                StringConv = ComboStream.Text


                ' Reverses the decode used by the handler. Any other text, including "undefined",
                ' writes 0.
                Select Case StringConv
                    Case "Generic CAN"
                        RMA1 = &H2000
                    Case "Custom CAN IXDETIX Logger"
                        RMA1 = &H2001
                    Case "Custom CAN IXDETIX Display"
                        RMA1 = &H2002
                    Case "Custom CAN DRARERIA Logger"
                        RMA1 = &H3007
                    Case "Custom CAN WELNODEX Filter"
                        RMA1 = &H2003
                    Case Else
                        RMA1 = 0
                End Select
                auserror = BitConverter.GetBytes(RMA1)
                Array.ConstrainedCopy(auserror, 0, return_val.command.Data, return_val.n, 2)
                return_val.n += 2
                ' If the text matches no case, the byte stays at the array's initial 0, the same
                ' as "Off", and n still advances by one.
                StringConv = FilterMode1.Text
                Select Case StringConv
                    Case "Off"
                        return_val.command.Data(return_val.n) = &H0
                    Case "Range"
                        return_val.command.Data(return_val.n) = &H1

                    Case "Single IDs"
                        return_val.command.Data(return_val.n) = &H2

                End Select
                return_val.n += 1
                StringConv = FilterMode2.Text
                Select Case StringConv
                    Case "Off"
                        return_val.command.Data(return_val.n) = &H0
                    Case "Range"
                        return_val.command.Data(return_val.n) = &H1

                    Case "Single IDs"
                        return_val.command.Data(return_val.n) = &H2

                End Select
                return_val.n += 1

                return_val.command.CRC = 0
                return_val.command = Form1.ComPortConfig.SendCommand(return_val.command)

            End If


            ' Version 2 adds collect time, the two 32-bit values and the termination byte after
            ' the version 1 fields.
            If version = 2 Then

                return_val.n += _form1.ComPortConfig.SetVersion(return_val.command, 2)


                return_val.n += _form1.ComPortConfig.SetInt16(return_val.command, &H100E, return_val.n)


                Dim baudstring As String

                baudstring = Me.ComboBaud.Text
                baudstring = baudstring.Replace(".", "")        ' //10.500 numeric group separator dots need to be removed for conversion
                baudstring = baudstring.Replace(",", "")        ' //10.500
                baudstring = baudstring.Replace(Chr(160), "")   ' // space needs to be removed for conversion
                baudstring = baudstring.Replace(Chr(32), "")
                RMA2 = Convert.ToUInt32(baudstring)
                Dim auserror(3) As Byte


                auserror = BitConverter.GetBytes(RMA2)
                Array.ConstrainedCopy(auserror, 0, return_val.command.Data, return_val.n, 4)
                return_val.n += 4

                Dim val_in As String

                val_in = "dummy"


                Select Case val_in
                    Case "Regular RS232"
                        RMA1 = 1
                    Case "Regular RS485"
                        RMA1 = 2

                    Case Else
                        RMA1 = 0
                End Select


                auserror = BitConverter.GetBytes(RMA1)
                Array.ConstrainedCopy(auserror, 0, return_val.command.Data, return_val.n, 2)
                return_val.n += 2
                StringConv = ComboStream.Text


                Select Case StringConv
                    Case "Generic CAN"
                        RMA1 = &H2000
                    Case "Custom CAN IXDETIX Logger"
                        RMA1 = &H2001
                    Case "Custom CAN IXDETIX Display"
                        RMA1 = &H2002
                    Case "Custom CAN DRARERIA Logger"
                        RMA1 = &H3007
                    Case "Custom CAN WELNODEX Filter"
                        RMA1 = &H2003
                    Case Else
                        RMA1 = 0
                End Select

                auserror = BitConverter.GetBytes(RMA1)
                Array.ConstrainedCopy(auserror, 0, return_val.command.Data, return_val.n, 2)
                return_val.n += 2

                'try convert colletime :
                Try

                    StringConv = collecttime.Text
                    StringConv = StringConv.Replace(".", "")        ' //10.500 numeric group separator dots need to be removed for conversion
                    StringConv = StringConv.Replace(",", "")        ' //10.500
                    StringConv = StringConv.Replace(Chr(160), "")   ' // space needs to be removed for conversion
                    StringConv = StringConv.Replace(Chr(32), "")
                    ' Separators are stripped and the result is clamped to 0..10000: "12.345"
                    ' becomes 12345, which is stored as 10000, and "-5" becomes 0.
                    RMA1 = CUShort(Math.Min(Math.Max(Convert.ToInt64(StringConv), 0L), 10000L))
                    return_val.n += _form1.ComPortConfig.SetInt16(return_val.command, RMA1, return_val.n)
                Catch ex As Exception
                    ' The exception is rethrown so the outer handler stops the timer and shows it.
                    Throw
                End Try


                StringConv = FilterMode1.Text
                Select Case StringConv
                    Case "Off"
                        return_val.command.Data(return_val.n) = &H0
                    Case "Range"
                        return_val.command.Data(return_val.n) = &H1

                    Case "Single IDs"
                        return_val.command.Data(return_val.n) = &H2

                End Select
                return_val.n += 1
                StringConv = FilterMode2.Text
                Select Case StringConv
                    Case "Off"
                        return_val.command.Data(return_val.n) = &H0
                    Case "Range"
                        return_val.command.Data(return_val.n) = &H1

                    Case "Single IDs"
                        return_val.command.Data(return_val.n) = &H2

                End Select
                return_val.n += 1

                ' Unlike the baud field, separators are not removed here, so text such as "1,000"
                ' throws.
                RMA2 = Convert.ToUInt32(Value11.Text)

                auserror = BitConverter.GetBytes(RMA2)

                Array.ConstrainedCopy(auserror, 0, return_val.command.Data, return_val.n, 4)
                return_val.n += 4

                RMA2 = Convert.ToUInt32(Value12.Text)

                auserror = BitConverter.GetBytes(RMA2)
                Array.ConstrainedCopy(auserror, 0, return_val.command.Data, return_val.n, 4)
                return_val.n += 4
                ' A checked box writes 254, which the handler reads back as terminated.
                If LineTermination.Checked Then
                    return_val.command.Data(return_val.n) = 254
                Else
                    return_val.command.Data(return_val.n) = 0
                End If
                return_val.n += 1

                return_val.command.CRC = 0
                return_val.command = Form1.ComPortConfig.SendCommand(return_val.command)

            End If

            ' Yellow marks a pending write until AviShowAnswerHandler clears it.
            WriteConfig.BackColor = Color.Yellow
        Catch ex As Exception
            TimerGUI.Enabled = False
            WriteConfig.BackColor = Color.Transparent
            MessageBox.Show("Invalid value: " & ex.Message)
        End Try
    End Sub


    Private Sub FilterMode1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FilterMode1.SelectedIndexChanged
        changefilterGUI()
    End Sub
    ''' <summary>
    ''' Shows the range boxes for "Range" and the ID text for "Single IDs", and hides all three for
    ''' "Off". Text matching none of these leaves visibility unchanged.
    ''' </summary>
    Private Sub changefilterGUI()
        Select Case FilterMode1.Text
            Case "Off"
                Value11.Visible = False
                Value12.Visible = False
                filtertxt.Visible = False
            Case "Range"
                Value11.Visible = True
                Value12.Visible = True
                filtertxt.Visible = False
            Case "Single IDs"
                Value11.Visible = False
                Value12.Visible = False
                filtertxt.Visible = True
        End Select

        ' For device function 40969, the filter selector is fixed and locked, and both value boxes
        ' stay visible whatever mode was chosen.
        If Form1.GeneralSetting.GlobalFctDevice = 40969 Then ' rma
            FilterMode1.Text = "CAN ID"
            FilterMode1.Enabled = False
            Value11.Visible = True
            Value12.Visible = True
            filtertxt.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Clears the device statistic counters through the main form's device control, passing 255.
    ''' </summary>
    Private Sub ClearStats_Click(sender As Object, e As EventArgs) Handles ClearStats.Click
        Form1.DeviceControl.Clear_statistic_Counter(255)
    End Sub
End Class
