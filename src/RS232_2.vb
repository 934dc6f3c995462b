''' <summary>
''' Reads and writes the settings of one serial port on the connected device as binary commands, and
''' shows them in the form's controls. Reading sends a header-only read request, clears localCMD and
''' starts TimerGUI. Each tick passes localCMD to AviShowAnswerHandler, which keeps polling until an
''' answer's Data has been stored through AviRS232_2_Answer. It then decodes fixed byte offsets into
''' the controls and stops the timer. Writing packs the same fields, in the same order, from the
''' controls into a write command. The three status bytes that are not shown are kept from the last
''' read and sent back unchanged.
''' </summary>
Public Class RS232_2
    ''' <summary>
    ''' Holds the latest answer. Read and write reset it to a new structure so that Data is Nothing
    ''' until AviRS232_2_Answer stores a reply.
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s
    Dim _form1 As Form1
    ''' <summary>
    ''' Filled from answer byte 22, with GPSFix from byte 23 and GPSCon from byte 24. They are sent
    ''' back unchanged on write, so a write before any read sends zeros.
    ''' </summary>
    Dim PC_found As Byte 'from UserInput
    Dim GPSFix As Byte 'from UserInput
    Dim GPSCon As Byte 'from UserInput
    ' The block type and id of this port; the (1st) RS232 page sets its own.
    Protected SettingsType As UInt16
    Protected BlockId As UInt16 = Form1.CONFBLOCK_RS232_2

    Public Sub New(ByVal form1 As Form1)
        ' This call is required by the designer.
        InitializeComponent()
        ' Diese Form in der Komponont GUI collector speichern
        _form1 = form1
        ' The form reference must be stored before any read or write, because both use its
        ' ComPortConfig and FW_connected_device.
        SettingsType = form1.ComPortConfig.CMD_SU3settings
    End Sub

    Public Sub FormSelected()
        ' The read only sends the request. The answer is applied later on a timer tick, which may
        ' overwrite endchar.Text again, so the gating below only fixes the enabled state.
        Call Read_RS232_2Settings()
        ' Firmware older than 2.22 has no configurable end character, so the field is locked to
        ' line feed.
        If (_form1.FW_connected_device < 2.22) Then
            endchar.Enabled = False
            endchar.Text = "0x0A"
            Label10.Enabled = False
        Else
            endchar.Enabled = True
            Label10.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Sends a read request with no payload (Length 0) and arms the polling timer. Send failures
    ''' are swallowed, the timer stays on and the function returns 0 in every case.
    ''' </summary>
    Public Function Read_RS232_2Settings()
        'on Startup
        Dim i As Integer
        Dim SentCMDArray As New FormatCom_c.return_s
        Dim asen As New System.Text.ASCIIEncoding
        Dim Cmd(100) As Byte
        ' Clearing localCMD here makes the timer wait for a new answer instead of redrawing the
        ' previous one.
        localCMD = New COMPortConfig_c.BinaryCMD_s
        TimerGUI.Enabled = True

        Try
            ReDim SentCMDArray.command.Data(2 - 1)
            ReDim SentCMDArray.flag(9 - 1)

            ' Yellow marks a pending read. AviShowAnswerHandler resets it to Transparent once an
            ' answer has been shown.
            ReadConfig.BackColor = System.Drawing.Color.Yellow
            SentCMDArray.command.Header = Form1.ComPortConfig.CMD_Header
            SentCMDArray.command.Type = SettingsType
            SentCMDArray.command.Length = 0
            SentCMDArray.n = 0
            SentCMDArray.command.RW = Form1.ComPortConfig.CMD_Read
            SentCMDArray.n = SentCMDArray.n + 1
            SentCMDArray.command.CRC = 0

            SentCMDArray.command = Form1.ComPortConfig.SendCommand(SentCMDArray.command)

        Catch ex As Exception

        End Try
        Return 0
    End Function

    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick
        ' The handler returns -1 while no data has arrived, leaving the timer enabled so the next
        ' tick checks again.
        Call AviShowAnswerHandler(localCMD)
    End Sub

    ''' <summary>
    ''' Only stores the answer, so that the UI thread applies it on the next timer tick. The return
    ''' value is never assigned.
    ''' </summary>
    Public Function AviRS232_2_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        'Write all readibles into the CMD
        localCMD = CMD
    End Function

    Public Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim SentCMDArray As New FormatCom_c.return_s
        ReDim SentCMDArray.command.Data(500)
        ReDim SentCMDArray.flag(9 - 1)

        Dim value As Integer
        Dim value2 As Double
        Dim asen As New System.Text.ASCIIEncoding

        'Any data received
        If IsNothing(localCMD.Data) Then
            Return -1
        Else
            'Check Fingerprint 
            If _form1.ComPortConfig.CheckFingerPrint(CMD) Then
                'Check Version Level
                value = _form1.ComPortConfig.CheckVersion(CMD)
                If value = 2 Then
                    ' Empfangenes Kommando mit älterer SW Version
                    'Aufbereiten der Daten
                End If

                'Baudrate
                value2 = BitConverter.ToUInt32(CMD.Data, 8).ToString
                ComboBaud.Text = value2.ToString("0,0")
                'DataBits
                value2 = BitConverter.ToUInt16(CMD.Data, 12).ToString
                ' Any value other than 8 is shown as 7 data bits, and on the next line any
                ' stop-bit value other than 1 is shown as 2.
                If value2 = 8 Then
                    ComboDatabits.Text = "8"
                Else
                    ComboDatabits.Text = "7"
                End If
                'StopBits
                value2 = BitConverter.ToUInt16(CMD.Data, 14).ToString
                If value2 = 1 Then
                    ComboStop.Text = "1"
                Else
                    ComboStop.Text = "2"
                End If
                'Communication Parity
                value2 = BitConverter.ToUInt16(CMD.Data, 16).ToString
                ' Parity is stored as an ASCII letter: 78 is 'N' and 79 is 'O'. Every other value
                ' is shown as even, matching the 'E' (69) that WriteConfig sends.
                If value2 = 78 Then 'N
                    ComboParity.Text = "none"
                ElseIf value2 = 79 Then
                    ComboParity.Text = "odd"
                Else
                    ComboParity.Text = "even"
                End If
                'Option :        Default mode, regular string processing;
                '                Accept char 0x0A as EOL
                '                Close sending after slicence time
                ComboProt.SelectedIndex = 0
                value2 = BitConverter.ToUInt16(CMD.Data, 18).ToString
                ' These codes must stay identical to the table in WriteConfig. An unknown code
                ' shows "undefined", which WriteConfig would send back as 0.
                Select Case value2
                    Case &H1
                        ComboProt.Text = "None"
                    Case &H2
                        ComboProt.Text = "Regular RS232"
                    Case &H3
                        ComboProt.Text = "Regular RS485"
                    Case &H4
                        ComboProt.Text = "Char Terminated"
                    Case &H10
                        ComboProt.Text = "Custom"
                    Case &H100
                        ComboProt.Text = "GPS (uBlox)"
                    Case &H1000
                        ComboProt.Text = "Marum 3"
                    Case &H2001
                        ComboProt.Text = "Modbus(Master)"
                    Case Else
                        ComboProt.Text = "undefined"
                End Select

                'Local data stream
                value2 = BitConverter.ToUInt16(CMD.Data, 20).ToString
                ' Codes 0x1003 and 0x1004 are listed out of order here. The mapping still matches
                ' WriteConfig case for case.
                Select Case value2
                    Case &H1000
                        ComboStream.Text = "Generic RS232"
                    Case &H1001
                        ComboStream.Text = "Generic GPS"
                    Case &H1002
                        ComboStream.Text = "Custom (IXDETIX)"
                    Case &H1004
                        ComboStream.Text = "Custom (DRARERIA)"
                    Case &H1003
                        ComboStream.Text = "Custom (MAR)"
                    Case Else
                        ComboStream.Text = "undefined"
                End Select


            Else

            End If
            ' New commands for bit 22,23,24
            PC_found = CMD.Data(22)
            GPSFix = CMD.Data(23)
            GPSCon = CMD.Data(24)
            'Loop-back
            LocalLoopBack.Checked = CBool(CMD.Data(25))

            'collect Interval 500ms
            value = BitConverter.ToUInt16(CMD.Data, 26).ToString
            collecttime.Text = value.ToString
            If _form1.FW_connected_device < 2.22 Then
                endchar.Text = "0A"
            Else
                ' Byte 28 is the end character in hex. A single digit is padded, so 10 shows as
                ' "0A".
                endchar.Text = Hex(CMD.Data(28))
                If endchar.Text.Length = 1 Then endchar.Text = "0" & endchar.Text
            End If
        End If

        ' The timer stops only after an answer was shown, which ends the polling started by a read
        ' or write.
        TimerGUI.Enabled = False

        ReadConfig.BackColor = System.Drawing.Color.Transparent
        WriteConfig.BackColor = System.Drawing.Color.Transparent
    End Function

    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click
        Call Read_RS232_2Settings()
    End Sub

    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click
        Dim SentCMDArray As New FormatCom_c.return_s
        Dim asen As New System.Text.ASCIIEncoding
        Dim Cmd(100) As Byte
        ' As in a read, this waits for the device's reply to the write, which the timer then
        ' shows.
        localCMD = New COMPortConfig_c.BinaryCMD_s
        TimerGUI.Enabled = True

        Dim value1 As UInt32
        Dim value16 As UInt16
        Dim asenc As New System.Text.ASCIIEncoding
        Dim value As String
        Try
            ReDim SentCMDArray.command.Data(500)
            ReDim SentCMDArray.flag(9 - 1)


            SentCMDArray.command.Header = Form1.ComPortConfig.CMD_Header
            SentCMDArray.command.Type = SettingsType
            ' Length stays 40 even when the end-character byte is left out for old firmware.
            SentCMDArray.command.Length = 40
            SentCMDArray.command.RW = Form1.ComPortConfig.CMD_Write
            SentCMDArray.n = 0
            ' n tracks the next free payload offset. Each Set call returns the number of bytes it
            ' wrote, and the fields that follow must land at the offsets that AviShowAnswerHandler
            ' reads.
            SentCMDArray.n += _form1.ComPortConfig.SetFingerPrint(SentCMDArray.command)
            SentCMDArray.n += _form1.ComPortConfig.SetVersion(SentCMDArray.command, 1)
            SentCMDArray.n += _form1.ComPortConfig.SetInt16(SentCMDArray.command, BlockId, SentCMDArray.n)
            'BaudRate
            value = ComboBaud.Text.Replace(".", "")
            value = value.Replace(".", "")
            value = value.Replace(",", "")
            value = value.Replace(Chr(160), "")
            value = value.Replace(" ", "")
            value1 = System.Convert.ToUInt32(value)
            ' Zahlen als bytes einbauen.
            Dim helpbytes() As Byte = BitConverter.GetBytes(value1)
            Array.ConstrainedCopy(helpbytes, 0, SentCMDArray.command.Data, SentCMDArray.n, 4)
            SentCMDArray.n += 4

            'Databits (2byte)
            If ComboDatabits.Text = "8" Then
                value16 = 8
            Else
                value16 = 7
            End If
            helpbytes = BitConverter.GetBytes(value16)
            Array.ConstrainedCopy(helpbytes, 0, SentCMDArray.command.Data, SentCMDArray.n, 2)
            SentCMDArray.n += 2
            'StopBits (2byte)
            If ComboStop.Text = "1" Then
                value16 = 1
            Else
                value16 = 2
            End If
            helpbytes = BitConverter.GetBytes(value16)
            Array.ConstrainedCopy(helpbytes, 0, SentCMDArray.command.Data, SentCMDArray.n, 2)
            SentCMDArray.n += 2
            'Parity (2byte)
            If ComboParity.Text = "none" Then
                ' Asc gives 78, 79 and 69 here, the codes that the reader maps back to none, odd
                ' and even.
                value16 = Asc("N")
            ElseIf ComboParity.Text = "odd" Then
                value16 = Asc("O")
            Else
                value16 = Asc("E")
            End If
            helpbytes = BitConverter.GetBytes(value16)
            Array.ConstrainedCopy(helpbytes, 0, SentCMDArray.command.Data, SentCMDArray.n, 2)
            SentCMDArray.n += 2
            'Communication Protocol
            Select Case ComboProt.Text
                Case "None"
                    value16 = &H1
                Case "Regular RS232"
                    value16 = &H2
                Case "Regular RS485"
                    value16 = &H3
                Case "Char Terminated"
                    value16 = &H4
                Case "Custom"
                    value16 = &H10
                Case "GPS (uBlox)"
                    value16 = &H100
                Case "Marum 3"
                    value16 = &H1000
                Case "Modbus(Master)"
                    value16 = &H2001
                Case Else
                    value16 = &H0
            End Select
            helpbytes = BitConverter.GetBytes(value16)
            Array.ConstrainedCopy(helpbytes, 0, SentCMDArray.command.Data, SentCMDArray.n, 2)
            SentCMDArray.n += 2
            'Local data stream
            Select Case ComboStream.Text
                Case "Generic RS232"
                    value16 = &H1000
                Case "Generic GPS"
                    value16 = &H1001
                Case "Custom (IXDETIX)"
                    value16 = &H1002
                Case "Custom (DRARERIA)"
                    value16 = &H1004
                Case "Custom (MAR)"
                    value16 = &H1003
                Case Else
                    value16 = &H0
            End Select
            helpbytes = BitConverter.GetBytes(value16)
            Array.ConstrainedCopy(helpbytes, 0, SentCMDArray.command.Data, SentCMDArray.n, 2)
            SentCMDArray.n += 2

            ' The three status bytes from the last read are returned as they were.
            SentCMDArray.command.Data(SentCMDArray.n) = PC_found
            SentCMDArray.n += 1
            SentCMDArray.command.Data(SentCMDArray.n) = GPSFix
            SentCMDArray.n += 1
            SentCMDArray.command.Data(SentCMDArray.n) = GPSCon
            SentCMDArray.n += 1

            ' CByte(True) is 255 in Visual Basic and False is 0. The reader accepts any nonzero
            ' byte as checked.
            SentCMDArray.command.Data(SentCMDArray.n) = CByte(LocalLoopBack.Checked)
            SentCMDArray.n += 1

            Try
                Dim ComInterval As String = collecttime.Text
                ComInterval = ComInterval.Replace(".", "")
                ComInterval = ComInterval.Replace(",", "")
                ComInterval = ComInterval.Replace(Chr(160), "")
                ComInterval = ComInterval.Replace(" ", "")
                Dim double1 As Double = System.Convert.ToDouble(ComInterval)
                ' Clamping keeps CShort from overflowing, since Short ends at 32767. For example,
                ' "1.500" becomes 1500. If parsing fails, the interval bytes stay 0 and n is
                ' still advanced, so the end char keeps its slot.
                If double1 > 30000 Then double1 = 30000
                If double1 < 0 Then double1 = 0
                Dim ComIntervalshort As Short = CShort(double1)
                SentCMDArray.n += _form1.ComPortConfig.SetInt16(SentCMDArray.command, ComIntervalshort, SentCMDArray.n)
            Catch ex As Exception
                SentCMDArray.n += 2
            End Try

            ' For firmware older than 2.22, the end-character byte is not added at all.
            If _form1.FW_connected_device < 2.22 Then
            Else
                Try
                    ' The text is parsed as hex, so "0D" gives 13, and is written back normalized
                    ' and padded. A value that does not fit a byte throws, and the slot then stays
                    ' 0 but is still counted.
                    SentCMDArray.command.Data(SentCMDArray.n) = CInt("&H" + endchar.Text)
                    endchar.Text = Hex(SentCMDArray.command.Data(SentCMDArray.n))
                    If endchar.Text.Length = 1 Then endchar.Text = "0" & endchar.Text
                    SentCMDArray.n += 1
                Catch ex As Exception
                    'Default = "enabled" from firmware
                    'Default = LF
                    SentCMDArray.n += 1
                End Try

            End If
            SentCMDArray.command.CRC = 0

            SentCMDArray.command = Form1.ComPortConfig.SendCommand(SentCMDArray.command)

            ' The button turns yellow only after a successful send. AviShowAnswerHandler clears it
            ' when the reply is shown.
            WriteConfig.BackColor = System.Drawing.Color.Yellow
        Catch ex As Exception
            ' On any failure, polling is stopped because no reply is expected, and the error text
            ' is shown.
            TimerGUI.Enabled = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ComboProt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboProt.SelectedIndexChanged
        ' Labels and the panel are first restored to their defaults, so switching away from GPS
        ' undoes the changes in the branch below.
        Label8.Text = "Collect"
        Label13.Text = "ms before forwarding, or ..."
        Label12.Visible = True
        Panel1.Visible = True
        ' In GPS mode the interval is the sampling period for one GPS value, and the alternative
        ' end-condition panel is hidden. The end-character control keeps its previous state.
        If ComboProt.Text = "GPS (uBlox)" Then
            Label8.Text = "Get every"
            Label13.Text = "ms interval one GPS value"
            Label12.Visible = False
            Panel1.Visible = False
        Else
            If ComboProt.Text = "Char Terminated" Then
                endchar.Enabled = True
                Label10.Enabled = True
            Else
                ' Every protocol other than "Char Terminated" falls back to a line-feed
                ' terminator, which the user cannot edit.
                endchar.Text = "0A"
                endchar.Enabled = False
                Label10.Enabled = False
            End If
        End If
    End Sub

    Private Sub ComboStream_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboStream.SelectedIndexChanged

    End Sub
End Class
