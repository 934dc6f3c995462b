' Reads and writes the settings of a four-channel analog input over the ComPortConfig command
' link, and plots live channel readings. Showing the window or pressing ReadConfig sends a
' settings read and starts TimerGUI, which polls localCMD until AviMA20Settings_Answer stores the
' reply. AviShowAnswerHandler then fills the controls, stops TimerGUI and starts TimerReadMA20.
' That timer requests channel values, and MA20val_Answer scales each reply, shows it and appends
' it to the chart. WriteConfig_Click packs the controls into the same word layout the handler
' reads, and pauses value polling until its answer is shown.
Imports System.Text.ASCIIEncoding
Imports System.Threading
Public Class _4_20ma
    ''' <summary>
    ''' Holds the latest settings reply. It is reset to its default, with Data Nothing, before each
    ''' read or write, so TimerGUI waits for a fresh answer and does not reuse an old one.
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s

    Private _form1 As Form1
    Public Sub New(ByVal form1 As Form1)
        InitializeComponent()
        _form1 = form1
    End Sub

    ''' <summary>
    ''' Runs when the window is shown. It starts the settings read, and the answer to that read in
    ''' turn starts value polling.
    ''' </summary>
    Public Sub FormSelected()

        Read_MA20_Settings()

    End Sub

    Private Sub ADCControl_c_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim x As Integer
        ' Seeds each series with 101 points (0 to 100 inclusive) at fixed first Y values 19, 10,
        ' -10 and -19. MA20val_Answer keeps each series at that length by dropping the oldest
        ' point after every add.
        For x = 0 To 100
            Chart_ADC.Series("ADC1").Points.Add(New Double() {19, 5})
            Chart_ADC.Series("ADC2").Points.Add(New Double() {10, 5})
            Chart_ADC.Series("ADC3").Points.Add(New Double() {-10, 5})
            Chart_ADC.Series("ADC4").Points.Add(New Double() {-19, 5})
        Next x


    End Sub

    ''' <summary>
    ''' Counts timer ticks since the last value request: 0 means no request is outstanding, and 1 to
    ''' 9 means a request is still being waited on.
    ''' </summary>
    Private ticks_waited As Integer
    Private Sub TimerReadMA20_Tick(sender As Object, e As EventArgs) Handles TimerReadMA20.Tick
        Dim CMD As COMPortConfig_c.BinaryCMD_s
        Dim CMDr As COMPortConfig_c.BinaryCMD_s
        Dim ascii As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()

        ' After a send the count is 1, and the next nine ticks only raise it, up to 10. On the
        ' tick after that the condition fails and the request is sent again, so a lost reply is
        ' retried on the tenth tick. A reply resets the count to 0, so the next tick sends at
        ' once.
        If (ticks_waited > 0) And (ticks_waited < 10) Then
            ticks_waited += 1
            Exit Sub
        End If

        ReDim CMD.Data(1)
        CMD.Header = Form1.ComPortConfig.CMD_Header
        CMD.Type = Form1.ComPortConfig.CMD_MA20values
        CMD.RW = Form1.ComPortConfig.CMD_Read
        CMD.Length = 1
        CMD.Data(0) = Form1.ComPortConfig.CMD_Read
        CMD.CRC = 0
        ' CMDr is never read. The values are handled in MA20val_Answer, which also clears
        ' ticks_waited.
        CMDr = Form1.ComPortConfig.SendCommand(CMD)
        ticks_waited = 1

    End Sub

    ''' <summary>
    ''' Handles a channel-values reply. Data holds four Int32 raw readings at byte offsets 0, 4, 8
    ''' and 12, read in the machine's byte order. Each reading is divided by a scale factor picked
    ''' from the hardware settings window.
    ''' </summary>
    Public Function MA20val_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        Dim ascii As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim i As Integer
        Dim value, vmin, factor As Double

        ' The counter is cleared before anything else, so the next TimerReadMA20 tick sends a new
        ' request whether this reply was valid or not.
        ticks_waited = 0
        If CMD.Status = COMPortConfig_c.bCMDStatus_e.Valid Then
            'collect data
            Try

                ' The factor comes from the checked input range. If both boxes are checked, the
                ' 4–20 mA value wins because it is set last. If neither is checked, factor stays
                ' 0, and the Double division gives infinity or NaN rather than an exception.
                If (_form1.GlobalHWSetting.V010.Checked = True) Then
                    If _form1.GeneralSetting.SelectedLogger.Text = "4.0: 10V/20mA (x48887)" Then
                        factor = 189764
                    Else
                        factor = 183744
                    End If
                    factor = (factor * 1000)
                End If

                If (_form1.GlobalHWSetting.MA4_20.Checked = True) Then
                    ' Worked example: a raw reading of 52,322,000 divided by 52,322,000 shows as
                    ' 1.00.
                    factor = 52322
                    factor = (factor * 1000)
                End If

                ' vmin is set to 0 and never changed, so the plotted value equals the value shown
                ' in the text box.
                vmin = 0
                Try
                Catch ex As Exception

                End Try

                ' If Data is shorter than 16 bytes, a ToInt32 call throws and the outer Catch ends
                ' the update. Channels already processed keep their new values and the rest stay
                ' unchanged.
                value = System.BitConverter.ToInt32(CMD.Data, 0)
                value = (value / factor)
                ADC1.Text = value.ToString("0.00")
                value = value + vmin
                Chart_ADC.Series("ADC1").Points.Add(New Double() {value})
                ' Once a series is at its seeded length of 101, the count is 102 after each add,
                ' so exactly one oldest point is removed per reply.
                If Chart_ADC.Series("ADC1").Points.Count > 100 Then
                    Chart_ADC.Series("ADC1").Points.RemoveAt(0)
                End If


                value = System.BitConverter.ToInt32(CMD.Data, 4)
                value = (value / factor)
                ADC2.Text = value.ToString("0.00")
                value = value + vmin
                Chart_ADC.Series("ADC2").Points.Add(New Double() {value})
                If Chart_ADC.Series("ADC2").Points.Count > 100 Then
                    Chart_ADC.Series("ADC2").Points.RemoveAt(0)
                End If


                value = System.BitConverter.ToInt32(CMD.Data, 8)
                ' Only channel 3 is offset by 5 after scaling. With the 4–20 mA factor, a raw
                ' 261,610,000 gives 5 - 5 = 0.00.
                value = (value / factor) - 5
                ADC3.Text = value.ToString("0.00")
                value = value + vmin
                Chart_ADC.Series("ADC3").Points.Add(New Double() {value})
                If Chart_ADC.Series("ADC3").Points.Count > 100 Then
                    Chart_ADC.Series("ADC3").Points.RemoveAt(0)
                End If

                value = System.BitConverter.ToInt32(CMD.Data, 12)
                value = (value / factor)
                ADC4.Text = value.ToString("0.00")
                value = value + vmin
                Chart_ADC.Series("ADC4").Points.Add(New Double() {value})
                If Chart_ADC.Series("ADC4").Points.Count > 100 Then
                    Chart_ADC.Series("ADC4").Points.RemoveAt(0)
                End If


            Catch ex As Exception


            End Try
        Else
            'communication lost
            Application.DoEvents()
            ' On a non-valid status the UI thread pumps pending messages, then blocks for 500 ms
            ' before returning, and no control is changed.
            Thread.Sleep(500)
        End If


        Return (CMD)

    End Function


    ''' <summary>
    ''' Sends a settings read request with no payload and starts TimerGUI to wait for the answer.
    ''' ReadConfig stays yellow until AviShowAnswerHandler resets it. The function always returns 0.
    ''' Exceptions are swallowed, and TimerGUI keeps running either way.
    ''' </summary>
    Public Function Read_MA20_Settings()

        Dim i As Integer
        Dim ascii As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim str_unicode As Byte()
        Dim ret As FormatCom_c.return_s
        ReDim str_unicode(100)
        localCMD = Nothing
        TimerGUI.Enabled = True
        Try
            ReDim ret.command.Data(1)
            ReDim ret.flag(8)

            ReadConfig.BackColor = Color.Yellow
            ret.command.Header = Form1.ComPortConfig.CMD_Header
            ret.command.Type = Form1.ComPortConfig.CMD_MA20settings
            ret.command.Length = 0
            ret.n = 0
            ret.command.RW = Form1.ComPortConfig.CMD_Read
            ret.n += 1
            ret.command.CRC = 0
            ret.command = Form1.ComPortConfig.SendCommand(ret.command)

        Catch ex As Exception

        End Try
        Return (0)
    End Function


    ''' <summary>
    ''' Stores the reply so that TimerGUI_Tick can display it on the UI timer. The value returned is
    ''' the command of a fresh local structure, not the received one.
    ''' </summary>
    Public Function AviMA20Settings_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s

        Dim ret As FormatCom_c.return_s
        localCMD = CMD
        Return (ret.command)
    End Function

    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click
        Read_MA20_Settings()
    End Sub

    ''' <summary>
    ''' Polls on every tick until a reply with data has been stored; AviShowAnswerHandler then
    ''' disables this timer.
    ''' </summary>
    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick

        AviShowAnswerHandler(localCMD)

    End Sub

    ''' <summary>
    ''' Decodes a settings reply laid out in 16-bit words, where word n starts at byte 2n. Word 4 is
    ''' the stream type, word 16 the sampling code, words 17 to 20 the four gain exponents, and the
    ''' low byte of word 21 the input mode. WriteConfig_Click writes the same offsets.
    ''' </summary>
    Public Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim ascii As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim version As Integer
        Dim UInt16value As UInt16
        Dim fingerPrint As Double

        ' Returning -1 here leaves both timers untouched, so TimerGUI keeps polling until data
        ' arrives.
        If IsNothing(localCMD.Data) Then
            Return (-1)
        End If

        ' A reply that fails the fingerprint check skips decoding, but it still falls through to
        ' stop TimerGUI and start value polling.
        If (_form1.ComPortConfig.CheckFingerPrint(CMD) = True) Then

            version = _form1.ComPortConfig.CheckVersion(CMD)
            If version = 2 Then


            End If

            fingerPrint = BitConverter.ToUInt16(CMD.Data, 4 * 2)

            Select Case fingerPrint
                Case &H3009
                    ComboStream.Text = "Analog data (generic)"
                Case &H100B
                    ComboStream.Text = "CAN Output"
                Case Else
                    ComboStream.Text = "undefined"
            End Select

            ' Codes 1 to 100 are rates and codes 256 to 261 are intervals. Codes 262 and 263,
            ' which WriteConfig_Click can send, show as "error config" here.
            UInt16value = BitConverter.ToUInt16(CMD.Data, 16 * 2)
            Select Case UInt16value
                Case 1
                    Sampling.Text = "1 Hz"
                Case 4
                    Sampling.Text = "4 Hz"
                Case 5
                    Sampling.Text = "5 Hz"
                Case 10
                    Sampling.Text = "10 Hz"
                Case 50
                    Sampling.Text = "50 Hz"
                Case 100
                    Sampling.Text = "100 Hz"
                Case 256
                    Sampling.Text = "every 2 sec"
                Case 257
                    Sampling.Text = "every 5 sec"
                Case 258
                    Sampling.Text = "every 10 sec"
                Case 259
                    Sampling.Text = "every 15 sec"
                Case 260
                    Sampling.Text = "every 30 sec"
                Case 261
                    Sampling.Text = "every 1 minute"
                Case Else
                    Sampling.Text = "error config"

            End Select


            UInt16value = BitConverter.ToUInt16(CMD.Data, 17 * 2)
            ' Each gain is stored as a power-of-two exponent, and any exponent above 7 is shown as
            ' if it were 1. For example, exponent 3 shows 8 and exponent 9 shows 2.
            If (UInt16value > 7) Then UInt16value = 1
            UInt16value = 2 ^ UInt16value
            Gain1.Text = UInt16value.ToString()

            UInt16value = BitConverter.ToUInt16(CMD.Data, 18 * 2)
            If (UInt16value > 7) Then UInt16value = 1
            UInt16value = 2 ^ UInt16value
            Gain2.Text = UInt16value.ToString()

            UInt16value = BitConverter.ToUInt16(CMD.Data, 19 * 2)
            If (UInt16value > 7) Then UInt16value = 1
            UInt16value = 2 ^ UInt16value
            Gain3.Text = UInt16value.ToString()

            UInt16value = BitConverter.ToUInt16(CMD.Data, 20 * 2)
            If (UInt16value > 7) Then UInt16value = 1
            UInt16value = 2 ^ UInt16value
            Gain4.Text = UInt16value.ToString()

            Dim mode As Byte
            mode = CMD.Data(21 * 2)

            ' A mode byte not listed here leaves DiffSingle's text as it was.
            Select Case mode
                Case &HFF
                    DiffSingle.Text = "All single ended"
                Case &H3F
                    DiffSingle.Text = "Two single, one differential"
                Case &H0
                    DiffSingle.Text = "All differential"
                Case Else
            End Select

        End If
        ' Reached whether or not the fingerprint matched. It ends the settings wait, restarts
        ' value polling and clears the yellow busy markers.
        TimerGUI.Enabled = False
        TimerReadMA20.Enabled = True
        ReadConfig.BackColor = Color.Transparent
        WriteConfig.BackColor = Color.Transparent

        Return CMD
    End Function

    ''' <summary>
    ''' Builds a settings write from the controls and sends it. Value polling is stopped and
    ''' TimerGUI started, so the answer is shown through AviShowAnswerHandler, which also restarts
    ''' polling. If anything throws before the send, the exception is swallowed, polling stays
    ''' stopped and TimerGUI keeps waiting.
    ''' </summary>
    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click


        Dim i As Integer
        Dim ascii As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim str_unicode As Byte()
        Dim ret As FormatCom_c.return_s
        ReDim str_unicode(100)

        Dim dataByte As UInt32
        Dim dataUInt16 As UInt16
        Dim System_Text_ASCIIEncoding As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()

        localCMD = Nothing

        TimerReadMA20.Enabled = False
        TimerGUI.Enabled = True
        Try

            ' ReDim gives a new zeroed array of 501 bytes, so any word not written below,
            ' including gaps before word 16, goes out as zero. Length covers 44 bytes, which is
            ' words 0 to 21.
            ReDim ret.command.Data(500)
            ReDim ret.flag(8)

            ret.command.Header = Form1.ComPortConfig.CMD_Header
            ret.command.Type = Form1.ComPortConfig.CMD_MA20settings
            ret.command.Length = 22 * 2
            ret.command.RW = Form1.ComPortConfig.CMD_Write
            ret.n = 0
            ' The helpers' return values are summed into ret.n, which becomes the write offset for
            ' the stream type that follows.
            ret.n += _form1.ComPortConfig.SetFingerPrint(ret.command)
            ret.n += _form1.ComPortConfig.SetVersion(ret.command, 1)

            ret.n += _form1.ComPortConfig.SetInt16(ret.command, &H1013, ret.n)

            Select Case ComboStream.Text
                Case "Analog data (generic)"
                    dataUInt16 = &H3009
                Case "CAN Output"
                    dataUInt16 = &H100B
                Case Else
                    dataUInt16 = &H3009

            End Select

            System.Array.ConstrainedCopy(BitConverter.GetBytes(dataUInt16), 0, ret.command.Data, ret.n, 2)
            ret.n += 2

            ' The offset is forced to byte 32 (word 16), so the sampling code lands where
            ' AviShowAnswerHandler reads it, whatever the header helpers wrote. The gains then
            ' follow at bytes 34, 36, 38 and 40, and the mode at byte 42.
            ret.n = (16 * 2)
            Select Case Sampling.Text
                Case "1 Hz"
                    dataUInt16 = (1)

                Case "4 Hz"
                    dataUInt16 = (4)

                Case "5 Hz"
                    dataUInt16 = (5)
                Case "10 Hz"
                    dataUInt16 = (10)

                Case "50 Hz"
                    dataUInt16 = (50)

                Case "100 Hz"
                    dataUInt16 = (100)

                Case "every 2 sec"
                    dataUInt16 = (256)
                Case "every 5 sec"
                    dataUInt16 = (257)
                Case "every 10 sec"
                    dataUInt16 = (258)
                Case "every 15 sec"
                    dataUInt16 = (259)
                Case "every 30 sec"
                    dataUInt16 = (260)
                Case "every 1 minute"
                    dataUInt16 = (261)
                Case "every 10 minute"
                    dataUInt16 = (262)
                Case "every 1 hour"
                    dataUInt16 = (263)
                ' Text that matches no label sends code 1, the same code that "1 Hz" sends.
                Case Else
                    dataUInt16 = (1)
            End Select

            System.Array.ConstrainedCopy(BitConverter.GetBytes(dataUInt16), 0, ret.command.Data, ret.n, 2)
            ret.n += 2

            Try
                ' Gains are sent as exponents 0–6, so gain 16 is sent as 4. If the text does not
                ' convert, the catch sends exponent 0 and shows gain 1.
                dataUInt16 = CInt(Gain1.Text)
                If dataUInt16 = 1 Or dataUInt16 = 2 Or dataUInt16 = 4 Or dataUInt16 = 8 Or dataUInt16 = 16 Or dataUInt16 = 32 Or dataUInt16 = 64 Then
                    Select Case dataUInt16
                        Case 1
                            dataUInt16 = &H0
                        Case 2
                            dataUInt16 = &H1
                        Case 4
                            dataUInt16 = &H2
                        Case 8
                            dataUInt16 = &H3
                        Case 16
                            dataUInt16 = &H4
                        Case 32
                            dataUInt16 = &H5
                        Case 64
                            dataUInt16 = &H6
                        Case Else
                            dataUInt16 = 0
                    End Select

                Else
                    dataUInt16 = 0
                    Gain1.Text = "1"
                End If
            Catch exception As Exception
                dataUInt16 = 0
                Gain1.Text = "1"
            End Try

            System.Array.ConstrainedCopy(BitConverter.GetBytes(dataUInt16), 0, ret.command.Data, ret.n, 2)
            ret.n += 2

            Try
                ' Uses the same conversion as Gain1. For example, "8" sends exponent 3, and "3"
                ' sends 0 and resets the text to 1. Text too large for UInt16 throws on assignment
                ' and lands in the Catch.
                dataUInt16 = CInt(Gain2.Text)
                If dataUInt16 = 1 Or dataUInt16 = 2 Or dataUInt16 = 4 Or dataUInt16 = 8 Or dataUInt16 = 16 Or dataUInt16 = 32 Or dataUInt16 = 64 Then
                    Select Case dataUInt16
                        Case 1
                            dataUInt16 = &H0
                        Case 2
                            dataUInt16 = &H1
                        Case 4
                            dataUInt16 = &H2
                        Case 8
                            dataUInt16 = &H3
                        Case 16
                            dataUInt16 = &H4
                        Case 32
                            dataUInt16 = &H5
                        Case 64
                            dataUInt16 = &H6
                        Case Else
                            dataUInt16 = 0
                    End Select

                Else
                    dataUInt16 = 0
                    Gain2.Text = "1"
                End If
            Catch exception As Exception
                dataUInt16 = 0
                Gain2.Text = "1"
            End Try


            System.Array.ConstrainedCopy(BitConverter.GetBytes(dataUInt16), 0, ret.command.Data, ret.n, 2)
            ret.n += 2

            Try
                dataUInt16 = CInt(Gain3.Text)
                If dataUInt16 = 1 Or dataUInt16 = 2 Or dataUInt16 = 4 Or dataUInt16 = 8 Or dataUInt16 = 16 Or dataUInt16 = 32 Or dataUInt16 = 64 Then
                    Select Case dataUInt16
                        Case 1
                            dataUInt16 = &H0
                        Case 2
                            dataUInt16 = &H1
                        Case 4
                            dataUInt16 = &H2
                        Case 8
                            dataUInt16 = &H3
                        Case 16
                            dataUInt16 = &H4
                        Case 32
                            dataUInt16 = &H5
                        Case 64
                            dataUInt16 = &H6
                        Case Else
                            dataUInt16 = 0
                    End Select

                Else
                    dataUInt16 = 0
                    Gain3.Text = "1"
                End If
            Catch exception As Exception
                dataUInt16 = 0
                Gain3.Text = "1"
            End Try
            System.Array.ConstrainedCopy(BitConverter.GetBytes(dataUInt16), 0, ret.command.Data, ret.n, 2)
            ret.n += 2

            Try
                dataUInt16 = CInt(Gain4.Text)
                If dataUInt16 = 1 Or dataUInt16 = 2 Or dataUInt16 = 4 Or dataUInt16 = 8 Or dataUInt16 = 16 Or dataUInt16 = 32 Or dataUInt16 = 64 Then
                    Select Case dataUInt16
                        Case 1
                            dataUInt16 = &H0
                        Case 2
                            dataUInt16 = &H1
                        Case 4
                            dataUInt16 = &H2
                        Case 8
                            dataUInt16 = &H3
                        Case 16
                            dataUInt16 = &H4
                        Case 32
                            dataUInt16 = &H5
                        Case 64
                            dataUInt16 = &H6
                        Case Else
                            dataUInt16 = 0
                    End Select

                Else
                    dataUInt16 = 0
                    Gain4.Text = "1"
                End If
            Catch exception As Exception
                dataUInt16 = 0
                Gain4.Text = "1"
            End Try
            System.Array.ConstrainedCopy(BitConverter.GetBytes(dataUInt16), 0, ret.command.Data, ret.n, 2)
            ret.n += 2

            Dim mode As Byte
            ' If the text matches none of the labels, byte 42 keeps its zero, which
            ' AviShowAnswerHandler shows as "All differential".
            Select Case DiffSingle.Text
                Case "All single ended"
                    mode = &HFF
                    ret.command.Data(ret.n) = mode
                Case "Two single, one differential"
                    mode = &H3F
                    ret.command.Data(ret.n) = mode
                Case "All differential"
                    mode = &H0
                    ret.command.Data(ret.n) = mode
                Case Else
            End Select

            ret.n += 1

            ret.command.CRC = 0
            ret.command = Form1.ComPortConfig.SendCommand(ret.command)

            ' Yellow marks the write as pending until AviShowAnswerHandler sets it back to
            ' transparent.
            WriteConfig.BackColor = Color.Yellow

        Catch ex As Exception

        End Try


    End Sub
End Class
