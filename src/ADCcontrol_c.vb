' Reads, shows and writes the device's analog input settings and plots its four channels live.
' Read_ADC_Settings asks for the settings over the shared command port. AviADCSettings_Answer
' parks the reply in localCMD, and TimerGUI polls that field until data is present, fills the
' controls, then switches over to TimerReadADC. TimerReadADC requests readings and waits up to ten
' ticks for ADCval_Answer, which decodes four 32-bit values, scales them by the selected unit and
' gain, and appends them to 100-point chart series. WriteConfig_Click packs the same settings back
' at the byte offsets the reader decodes.
Imports System.Text
Imports System.Threading

Public Class ADCcontrol_c
    ''' <summary>
    ''' Holds the latest settings reply. It is reset to an empty structure (Data is Nothing) before
    ''' each request, so AviShowAnswerHandler can tell that no reply has arrived yet.
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s
    Dim _form1 As Form1

    ''' <summary>
    ''' Needs the main form because the logger selection, the hardware options and the note label
    ''' are all read or set through it.
    ''' </summary>
    Public Sub New(ByVal form1 As Form1)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        _form1 = form1
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    ''' <summary>
    ''' Requests fresh settings first, then adapts the controls to the selected logger and hardware
    ''' options. Each block only hides, disables or adds items, so calling this again does not undo
    ''' an earlier layout.
    ''' </summary>
    Public Sub FormSelected()
        Read_ADC_Settings()

        ' For this logger the layout is fixed: volts mode is forced, the other units are disabled,
        ' channel 3 reads resistance and channel 4's gain is hidden.
        If _form1.GeneralSetting.SelectedLogger.Text = "4.0 IXDETIX Logger" Then
            data_10v.PerformClick()
            data_digits.Enabled = False
            data_ma.Enabled = False

            chADC3.Checked = True
            chADC4.Checked = False
            chADC3.Visible = True
            chADC4.Visible = True
            data_10v.Text = "ch1+2: 0..10V, ch3: R(Ohm)"
            DiffSingle.Enabled = False
            ComboStream.Enabled = False
            Label9.Visible = True
            Label10.Visible = False
            Gain3.Visible = True
            Gain4.Visible = False
            LabelCh4.Visible = False
        End If

        If _form1.GlobalHWSetting.ADS131MO4.Checked Then
            headline.Text = "ADS131MO4 Settings"

            Label13.Visible = False
            Panel1.Visible = False

            ' The Contains checks keep repeated calls from adding the extra rates and the gain of
            ' 128 more than once.
            If Not Sampling.Items.Contains("500 Hz") Then Sampling.Items.Add("500 Hz")
            If Not Sampling.Items.Contains("1000 Hz") Then Sampling.Items.Add("1000 Hz")

            Label4.Visible = False
            DiffSingle.Visible = False

            If Not Gain1.Items.Contains("128") Then Gain1.Items.Add("128")
            If Not Gain2.Items.Contains("128") Then Gain2.Items.Add("128")
            If Not Gain3.Items.Contains("128") Then Gain3.Items.Add("128")
            If Not Gain4.Items.Contains("128") Then Gain4.Items.Add("128")

        End If

        ' This logger type gets no sampling rate controls.
        If _form1.GeneralSetting.SelectedLogger.Text = "4.0 Marum 4" Then
            Label6.Visible = False
            Sampling.Visible = False
            Label12.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The starting axes match percent mode: Y from -100 to 100 with a grid every 25, and X over
    ''' the 100-point window the series are trimmed to.
    ''' </summary>
    Private Sub ADCControl_c_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer = 0
        For i = 0 To 100
        Next

        Chart_ADC.ChartAreas(0).AxisY.Minimum = -100
        Chart_ADC.ChartAreas(0).AxisY.Maximum = 100
        Chart_ADC.ChartAreas(0).AxisX.Minimum = 0
        Chart_ADC.ChartAreas(0).AxisX.Maximum = 100
        Chart_ADC.ChartAreas(0).AxisX.Crossing = 0

        Chart_ADC.ChartAreas(0).AxisY.MajorGrid.Interval = 25
        Chart_ADC.ChartAreas(0).AxisY.Interval = 25
        Chart_ADC.ChartAreas(0).AxisY.LabelStyle.Interval = 25
        Chart_ADC.ChartAreas(0).RecalculateAxesScale()
    End Sub


    ''' <summary>
    ''' Counts timer ticks since the last value request. 0 means the answer came (set by
    ''' ADCval_Answer), and 1 to 9 means one is pending.
    ''' </summary>
    Dim ticks_waited As Integer
    Private Sub TimerReadADC_Tick(sender As Object, e As EventArgs) Handles TimerReadADC.Tick
        Dim CMD As COMPortConfig_c.BinaryCMD_s
        Dim myAnswer As COMPortConfig_c.BinaryCMD_s
        Dim asen As New System.Text.ASCIIEncoding

        ' After a request, ticks with a count of 1 to 9 are skipped, so nine ticks pass. When the
        ' count reaches 10 the request is sent again, even if no answer ever came.
        If (ticks_waited > 0 And ticks_waited < 10) Then
            ticks_waited += 1
            Exit Sub
        End If


        ' The request carries one data byte, the read code, next to the read flag in RW.
        ReDim CMD.Data(1)
        CMD.Header = Form1.ComPortConfig.CMD_Header
        CMD.Type = Form1.ComPortConfig.CMD_ADCvalues
        CMD.RW = Form1.ComPortConfig.CMD_Read
        CMD.Length = 1
        CMD.Data(0) = Form1.ComPortConfig.CMD_Read
        CMD.CRC = 0
        myAnswer = Form1.ComPortConfig.SendCommand(CMD)
        ' Starts the wait count. ADCval_Answer sets it back to 0, so the next tick polls at once.
        ticks_waited = 1

    End Sub


    ''' <summary>
    ''' Handles a readings reply. Data holds four Int32 values at offsets 0, 4, 8 and 12, one per
    ''' channel. Each value's label, raw hex box and chart series are updated. The function returns
    ''' the command it was given.
    ''' </summary>
    Public Function ADCval_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        Dim ascii As New System.Text.ASCIIEncoding

        ' Clearing the wait count lets the next TimerReadADC tick send a new request straight
        ' away, whether or not this reply was valid.
        ticks_waited = 0
        ' On an invalid reply the UI is pumped and the thread pauses for 500 ms, and nothing is
        ' drawn.
        If Not (CMD.Status = COMPortConfig_c.bCMDStatus_e.Valid) Then
            Application.DoEvents()
            Thread.Sleep(500)
        Else
            Dim i As Integer
            Dim value As Double
            Dim scale As Double
            Dim shift As Double

            ' Exactly one unit mode is expected to be checked, and it sets scale and the unit
            ' labels. If a gain box holds text that CInt cannot convert, the exception lands in
            ' the outer Catch, so the channels after it keep their old values for this reply.
            Try
                If data_ma.Checked Then
                    scale = 1.8373912892815804E-08
                    shift = 0
                    LabelCh1.Text = "mA"
                    LabelCh2.Text = "mA"
                    LabelCh3.Text = "mA"
                    LabelCh4.Text = "mA"
                End If
                If data_digits.Checked Then
                    scale = 4.656612875245797E-08 '100% / 2 ^ 31
                    shift = 0

                    LabelCh1.Text = "%"
                    LabelCh2.Text = "%"
                    LabelCh3.Text = "%"
                    LabelCh4.Text = "%"
                End If

                If data_10v.Checked Then
                    ' Volts are scale times raw divided by the channel gain. For example, raw
                    ' 1000000000 with gain 2 gives 1000000000 × 5.2029245216160445E-09 / 2 ≈ 2.60.
                    scale = 5.2029245216160445E-09
                    shift = 0
                    If _form1.GeneralSetting.SelectedLogger.Text = "4.0 IXDETIX Logger" Then
                        LabelCh1.Text = "V"
                        LabelCh2.Text = "V"
                        LabelCh3.Text = "R"
                        LabelCh4.Text = "V"
                    Else
                        LabelCh1.Text = "V"
                        LabelCh2.Text = "V"
                        LabelCh3.Text = "V"
                        LabelCh4.Text = "V"
                    End If

                End If

                Application.DoEvents()

                Try
                Catch ex As Exception

                End Try

                'ADC1
                value = CDbl(BitConverter.ToInt32(CMD.Data, 0).ToString())
                value = value + shift

                If chADC1.Checked Then
                    ADC1.Visible = True
                    adc1_raw.Visible = True
                    adc1_raw.Text = Hex(value)

                Else
                    ADC1.Visible = False
                    adc1_raw.Visible = False
                End If


                ' Percent mode ignores gain. Raw 1073741824 (2^30) × 4.656612875245797E-08 = 50,
                ' shown as "50". Raw -2147483648 gives -100.
                If data_digits.Checked Then
                    value *= scale
                    ADC1.Text = value.ToString("0,0")
                End If

                ' mA mode divides by the gain like volts mode but shows one decimal.
                If data_ma.Checked Then
                    value = value * scale / CInt(Gain1.Text)
                    ADC1.Text = value.ToString("0,0.0")
                End If

                If data_10v.Checked Then
                    value = value * scale / CInt(Gain1.Text)
                    ADC1.Text = value.ToString("0.00")

                End If
                ' Each series keeps only its newest 100 points, matching the X axis of 0 to 100,
                ' so the oldest point is dropped once a 101st is added.
                Chart_ADC.Series("ADC1").Points.Add(value)
                If (Chart_ADC.Series("ADC1").Points.Count > 100) Then
                    Chart_ADC.Series("ADC1").Points.RemoveAt(0)
                End If
                ' A hidden channel still gets a point, drawn transparent, so all four series stay
                ' the same length and their X positions stay lined up.
                If Not chADC1.Checked Then
                    Chart_ADC.Series("ADC1").Points(Chart_ADC.Series("ADC1").Points.Count - 1).Color = Color.Transparent
                End If

                'ADC2
                value = CDbl(BitConverter.ToInt32(CMD.Data, 4).ToString())
                value = value + shift

                If chADC2.Checked Then
                    ADC2.Visible = True
                    adc2_raw.Visible = True
                    adc2_raw.Text = Hex(value)
                Else
                    ADC2.Visible = False
                    adc2_raw.Visible = False
                End If


                If data_digits.Checked Then
                    value *= scale
                    ADC2.Text = value.ToString("0,0")
                End If

                If data_ma.Checked Then
                    value = value * scale / CInt(Gain2.Text)
                    ADC2.Text = value.ToString("0,0.0")
                End If

                If data_10v.Checked Then
                    value = value * scale / CInt(Gain2.Text)
                    ADC2.Text = value.ToString("0.00")

                End If
                Chart_ADC.Series("ADC2").Points.Add(value)
                If (Chart_ADC.Series("ADC2").Points.Count > 100) Then
                    Chart_ADC.Series("ADC2").Points.RemoveAt(0)
                End If
                If Not chADC2.Checked Then
                    Chart_ADC.Series("ADC2").Points(Chart_ADC.Series("ADC2").Points.Count - 1).Color = Color.Transparent
                End If

                'ADC3
                value = CDbl(BitConverter.ToInt32(CMD.Data, 8).ToString())
                value = value + shift

                If chADC3.Checked Then
                    ADC3.Visible = True
                    adc3_raw.Visible = True
                    adc3_raw.Text = Hex(value)
                Else
                    ADC3.Visible = False
                    adc3_raw.Visible = False
                End If


                If data_digits.Checked Then
                    value *= scale
                    ADC3.Text = value.ToString("0,0")
                End If

                If data_ma.Checked Then
                    value = value * scale / CInt(Gain3.Text)
                    ADC3.Text = value.ToString("0,0.0")
                End If

                If data_10v.Checked Then
                    value = value * scale / CInt(Gain3.Text)
                    ADC3.Text = value.ToString("0.000")
                End If

                If _form1.GeneralSetting.SelectedLogger.Text = "4.0 IXDETIX Logger" Then
                    ' For the IXDETIX logger the shown value is worked out again from the raw reading,
                    ' replacing the volts text set above. Example: raw 1073741824 with gain 1
                    ' shows about 10000.0.
                    value = CDbl(BitConverter.ToInt32(CMD.Data, 8).ToString())
                    'R = U / I = U / (value / 0.0004 * 10V / 2 ^ 31) / 0.01
                    value = ((value) / 2147483647 * 2) / CInt(Gain3.Text) / 0.0001
                    ADC3.Text = value.ToString("0.0")

                    ' Only the plotted value is rescaled here. Above 500 it is divided by 1000
                    ' (10000 becomes 10). Otherwise it is mapped by (value - 90) / 2 (300 becomes
                    ' 105).
                    If (value > 500) Then
                        value /= 1000
                    Else
                        value = (value - 90) / 2

                    End If

                End If


                ' Channel 3 is plotted 5 units below its value in every mode. For example, 10 is
                ' drawn at 5.
                Chart_ADC.Series("ADC3").Points.Add(value - 5)
                If (Chart_ADC.Series("ADC3").Points.Count > 100) Then
                    Chart_ADC.Series("ADC3").Points.RemoveAt(0)
                End If
                If Not chADC3.Checked Then
                    Chart_ADC.Series("ADC3").Points(Chart_ADC.Series("ADC3").Points.Count - 1).Color = Color.Transparent
                End If
                'ADC4
                value = CDbl(BitConverter.ToInt32(CMD.Data, 12).ToString())
                value = value + shift

                If chADC4.Checked Then
                    ADC4.Visible = True
                    adc4_raw.Visible = True
                    adc4_raw.Text = Hex(value)
                Else
                    ADC4.Visible = False
                    adc4_raw.Visible = False
                End If


                If data_digits.Checked Then
                    value *= scale
                    ADC4.Text = value.ToString("0,0")
                End If

                If data_ma.Checked Then
                    value = value * scale / CInt(Gain4.Text)
                    ADC4.Text = value.ToString("0,0.0")
                End If

                If data_10v.Checked Then
                    value = value * scale / CInt(Gain4.Text)
                    ADC4.Text = value.ToString("0.000")
                End If

                ' Channel 4 gets the same resistance text and chart scaling for this logger, but
                ' it is plotted without the 5-unit shift.
                If _form1.GeneralSetting.SelectedLogger.Text = "4.0 IXDETIX Logger" Then
                    value = CDbl(BitConverter.ToInt32(CMD.Data, 12).ToString())
                    'R = U / I = U / (value / 0.0004 * 10V / 2 ^ 31) / 0.01
                    value = ((value) / 2147483647 * 2) / CInt(Gain3.Text) / 0.0001
                    ADC4.Text = value.ToString("0.0")

                    If (value > 500) Then
                        value /= 1000
                    Else
                        value = (value - 90) / 2

                    End If

                End If

                Chart_ADC.Series("ADC4").Points.Add(value)
                If (Chart_ADC.Series("ADC4").Points.Count > 100) Then
                    Chart_ADC.Series("ADC4").Points.RemoveAt(0)
                End If
                If Not chADC4.Checked Then
                    Chart_ADC.Series("ADC4").Points(Chart_ADC.Series("ADC4").Points.Count - 1).Color = Color.Transparent
                End If

            Catch ex As Exception

            End Try
        End If
        ' The reply is handed back unchanged. Only the controls and the chart are changed.
        Return CMD
    End Function

    ''' <summary>
    ''' Starts a settings read. It pauses live readings and turns on TimerGUI, which waits for the
    ''' reply to land in localCMD. The yellow button marks a pending read until AviShowAnswerHandler
    ''' clears it. It always returns 0, and send errors are swallowed.
    ''' </summary>
    Function Read_ADC_Settings()
        Dim asen As New System.Text.ASCIIEncoding
        Dim i As Integer
        Dim MsgBuf(100) As Byte
        ' A fresh structure has Data set to Nothing, which makes AviShowAnswerHandler keep waiting
        ' until the reply replaces it.
        localCMD = New COMPortConfig_c.BinaryCMD_s
        TimerGUI.Enabled = True
        TimerReadADC.Enabled = False
        ReadConfig.BackColor = Color.Yellow

        Try
            Dim ret As New FormatCom_c.return_s
            ReDim ret.command.Data(1)
            ReDim ret.flag(8)
            ReadConfig.BackColor = Color.Yellow

            ret.command.Header = Form1.ComPortConfig.CMD_Header
            ret.command.Type = Form1.ComPortConfig.CMD_ADCsettings
            ' A read request carries no payload. The length is 0 even though Data has room for two
            ' bytes.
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
    ''' Stores a settings reply for TimerGUI to pick up, so the decoding runs on the timer tick. It
    ''' returns an empty structure.
    ''' </summary>
    Public Function AviADCSettings_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        localCMD = CMD
        Return (New COMPortConfig_c.BinaryCMD_s)
    End Function

    Private Sub Label2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ADC2_Click(sender As Object, e As EventArgs) Handles ADC2.Click

    End Sub

    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click
        Read_ADC_Settings()
    End Sub

    ''' <summary>
    ''' Runs while a settings read or write is pending. Each tick tries to decode whatever localCMD
    ''' holds.
    ''' </summary>
    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick

        AviShowAnswerHandler(localCMD)
    End Sub

    ''' <summary>
    ''' Decodes a settings reply into the controls, then hands control back to live reading. It
    ''' returns -1 while no reply data exists, which leaves TimerGUI running. Once data is present
    ''' it stops TimerGUI and starts TimerReadADC, even when the fingerprint check fails and nothing
    ''' is decoded.
    ''' </summary>
    Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim asen As New System.Text.ASCIIEncoding

        ' The check uses the field, while the decoding below uses the parameter. TimerGUI passes
        ' the field, so both refer to the same reply.
        If IsNothing(localCMD.Data) Then
            Return (-1)
        End If

        If _form1.ComPortConfig.CheckFingerPrint(CMD) Then

            Dim CMD_Version As Integer = _form1.ComPortConfig.CheckVersion(CMD)
            If CMD_Version = 2 Then


            End If

            Dim preConfig As Double

            ' Offsets are written as a frame position minus 4, so the stream type word is at Data
            ' offset 8. Unknown codes show "undefined".
            preConfig = BitConverter.ToUInt16(CMD.Data, 12 - 4)
            Select Case preConfig
                Case &H3004
                    ComboStream.Text = "Generic ADC"
                Case &H3005
                    ComboStream.Text = "Custom MAR3"
                Case &H3003
                    ComboStream.Text = "Custom IXDETIX Logger"
                Case &H3008
                    ComboStream.Text = "Generic IO"
                Case Else
                    ComboStream.Text = "undefined"
            End Select

            Dim value16 As UInt16
            ' The sampling code is at Data offset 32. Rates in Hz are stored as their number, and
            ' the seconds options use the special codes below. Any other code shows "1 Hz".
            value16 = BitConverter.ToUInt16(CMD.Data, 36 - 4)

            ' For firmware below 2.17, any code above 1000 is treated as 1 Hz.
            If (Form1.FW_connected_device < 2.17) Then
                If (value16 > 1000) Then
                    value16 = 1
                End If
            End If

            Select Case value16
                Case 1
                    Sampling.Text = "1 Hz"
                Case 5
                    Sampling.Text = "5 Hz"
                Case 10
                    Sampling.Text = "10 Hz"
                Case 25
                    Sampling.Text = "25 Hz"
                Case 50
                    Sampling.Text = "50 Hz"
                Case 100
                    Sampling.Text = "100 Hz"
                Case 250
                    Sampling.Text = "250 Hz"
                Case 500
                    Sampling.Text = "500 Hz"
                Case 1000
                    Sampling.Text = "1000 Hz"
                Case &H109
                    Sampling.Text = "10 Sec"
                Case &H11D
                    Sampling.Text = "30 Sec"
                Case &H13B
                    Sampling.Text = "60 Sec"
                Case Else
                    Sampling.Text = "1 Hz"
            End Select



            ' Gains are stored as exponents at offsets 34, 36, 38 and 40. An exponent above 7 is
            ' replaced by 1. For example, 3 shows gain 8, and 9 shows gain 2.
            value16 = BitConverter.ToUInt16(CMD.Data, 38 - 4)
            If (value16 > 7) Then
                value16 = 1
            End If
            value16 = 2 ^ value16
            Gain1.Text = value16.ToString()

            value16 = BitConverter.ToUInt16(CMD.Data, 40 - 4)
            If (value16 > 7) Then
                value16 = 1
            End If
            value16 = 2 ^ value16
            Gain2.Text = value16.ToString()

            value16 = BitConverter.ToUInt16(CMD.Data, 42 - 4)
            If (value16 > 7) Then
                value16 = 1
            End If
            value16 = 2 ^ value16
            Gain3.Text = value16.ToString()

            value16 = BitConverter.ToUInt16(CMD.Data, 44 - 4)
            If (value16 > 7) Then
                value16 = 1
            End If
            value16 = 2 ^ value16
            Gain4.Text = value16.ToString()

            ' The input mode byte is at offset 42. A value not in the list leaves DiffSingle
            ' unchanged.
            Select Case CMD.Data(46 - 4)
                Case &HFF
                    DiffSingle.Text = "All single ended"
                Case &H3F
                    DiffSingle.Text = "Two single, one differential"
                Case &H0
                    DiffSingle.Text = "All differential"

            End Select
        End If
        ' These steps run for any reply with data, so live reading resumes and the pending marks
        ' clear even if the fingerprint did not match.
        TimerGUI.Enabled = False
        TimerReadADC.Enabled = True

        ReadConfig.BackColor = Color.Transparent
        WriteConfig.BackColor = Color.Transparent
        Return (CMD)
    End Function

    ''' <summary>
    ''' Builds a settings write with a length of 44. Live reading is paused and TimerGUI is started,
    ''' so a reply placed in localCMD is decoded and reading resumes the same way as after a read.
    ''' </summary>
    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click
        Dim asen As New System.Text.ASCIIEncoding
        Dim i As Integer
        Dim value As UInt32
        Dim value16 As UInt16
        Dim FmtS As New System.Text.ASCIIEncoding

        Dim MsgBuf(100) As Byte
        ' Clearing the stored reply makes TimerGUI wait for this write's answer, not act on the
        ' previous one.
        localCMD = New COMPortConfig_c.BinaryCMD_s
        TimerReadADC.Enabled = False
        TimerGUI.Enabled = True
        _form1.Note.Text = "Reboot device to activate changes"

        Try
            Dim ret As New FormatCom_c.return_s
            ' ReDim fills the buffer with zeros, so any byte skipped below is sent as 0.
            ReDim ret.command.Data(500)
            ReDim ret.flag(8)

            ret.command.Header = Form1.ComPortConfig.CMD_Header
            ret.command.Type = Form1.ComPortConfig.CMD_ADCsettings
            ret.command.Length = 44
            ret.command.RW = Form1.ComPortConfig.CMD_Write
            ret.n = 0

            ' Fingerprint, version and a fixed word go first. Each call returns how many bytes it
            ' wrote, and ret.n tracks the next free offset.
            ret.n += _form1.ComPortConfig.SetFingerPrint(ret.command)

            ret.n += _form1.ComPortConfig.SetVersion(ret.command, 1)


            ret.n += _form1.ComPortConfig.SetInt16(ret.command, &H1008, ret.n)

            Select Case ComboStream.Text
                Case "Generic ADC"
                    value16 = &H3004%
                Case "Generic IO"
                    value16 = &H3008%
                Case "Custom MAR3"
                    value16 = &H3005%
                Case "Custom IXDETIX Logger"
                    value16 = &H3003%
                Case Else
                    value16 = &H3004%
            End Select
            ' The stream type uses the same codes the reader maps back at offset 8. Unknown text
            ' falls back to the generic ADC code.
            Array.ConstrainedCopy(BitConverter.GetBytes(value16), 0, ret.command.Data, ret.n, 2) : ret.n += 2

            ' The sampling word is always placed at offset 32, whatever the header took. The bytes
            ' in between stay zero.
            ret.n = 32


            Select Case Sampling.Text
                Case "1 Hz"
                    value16 = 1
                Case "5 Hz"
                    value16 = 5
                Case "10 Hz"
                    value16 = 10
                Case "25 Hz"
                    value16 = 25
                Case "50 Hz"
                    value16 = 50
                Case "100 Hz"
                    value16 = 100
                Case "250 Hz"
                    value16 = 250
                Case "500 Hz"
                    value16 = 500
                Case "1000 Hz"
                    value16 = 1000
                Case "10 Sec"
                    value16 = &H109%
                Case "30 Sec"
                    value16 = &H11D%
                Case "60 Sec"
                    value16 = &H13B
                Case Else
                    value16 = 1
            End Select

            ' The sampling code goes to offset 32, and the four gain exponents follow at 34, 36,
            ' 38 and 40, the same places AviShowAnswerHandler reads.
            Array.ConstrainedCopy(BitConverter.GetBytes(value16), 0, ret.command.Data, ret.n, 2) : ret.n += 2


            Try
                ' Maps the gain text to its exponent: 1 gives 0 and 128 gives 7. If CInt throws,
                ' gain 1 (exponent 0) is shown and written.
                value16 = CInt(Gain1.Text)

                Select Case value16
                    Case 1
                        value16 = 0
                    Case 2
                        value16 = 1
                    Case 4
                        value16 = 2
                    Case 8
                        value16 = 3
                    Case 16
                        value16 = 4
                    Case 32
                        value16 = 5
                    Case 64
                        value16 = 6
                    Case 128
                        value16 = 7
                    Case Else
                        value16 = 0
                        Gain1.Text = "1"
                End Select
            Catch ex As Exception
                value16 = 0
                Gain1.Text = "1"

            End Try
            ' Each gain box is converted with the same exponent mapping, and an invalid entry is
            ' reset to "1" both in the box and in the data sent.
            Array.ConstrainedCopy(BitConverter.GetBytes(value16), 0, ret.command.Data, ret.n, 2) : ret.n += 2


            Try
                value16 = CInt(Gain2.Text)

                Select Case value16
                    Case 1
                        value16 = 0
                    Case 2
                        value16 = 1
                    Case 4
                        value16 = 2
                    Case 8
                        value16 = 3
                    Case 16
                        value16 = 4
                    Case 32
                        value16 = 5
                    Case 64
                        value16 = 6
                    Case 128
                        value16 = 7
                    Case Else
                        value16 = 0
                        Gain2.Text = "1"
                End Select
            Catch ex As Exception
                value16 = 0
                Gain2.Text = "1"

            End Try
            Array.ConstrainedCopy(BitConverter.GetBytes(value16), 0, ret.command.Data, ret.n, 2) : ret.n += 2


            Try
                value16 = CInt(Gain3.Text)

                Select Case value16
                    Case 1
                        value16 = 0
                    Case 2
                        value16 = 1
                    Case 4
                        value16 = 2
                    Case 8
                        value16 = 3
                    Case 16
                        value16 = 4
                    Case 32
                        value16 = 5
                    Case 64
                        value16 = 6
                    Case 128
                        value16 = 7
                    Case Else
                        value16 = 0
                        Gain3.Text = "1"
                End Select
            Catch ex As Exception
                value16 = 0
                Gain3.Text = "1"

            End Try
            Array.ConstrainedCopy(BitConverter.GetBytes(value16), 0, ret.command.Data, ret.n, 2) : ret.n += 2


            Try
                value16 = CInt(Gain4.Text)

                Select Case value16
                    Case 1
                        value16 = 0
                    Case 2
                        value16 = 1
                    Case 4
                        value16 = 2
                    Case 8
                        value16 = 3
                    Case 16
                        value16 = 4
                    Case 32
                        value16 = 5
                    Case 64
                        value16 = 6
                    Case 128
                        value16 = 7
                    Case Else
                        value16 = 0
                        Gain4.Text = "1"
                End Select
            Catch ex As Exception
                value16 = 0
                Gain4.Text = "1"

            End Try
            Array.ConstrainedCopy(BitConverter.GetBytes(value16), 0, ret.command.Data, ret.n, 2) : ret.n += 2

            ' The mode byte goes to offset 42. If the text matches none of the options, the byte
            ' stays 0 from ReDim, which reads back as "All differential".
            Select Case DiffSingle.Text
                Case "All single ended"
                    ret.command.Data(ret.n) = &HFF
                Case "Two single, one differential"
                    ret.command.Data(ret.n) = &H3F
                Case "All differential"
                    ret.command.Data(ret.n) = &H0
            End Select
            ret.n += 1

            ret.command.CRC = 0
            ' The button stays yellow until AviShowAnswerHandler handles a reply and clears it.
            ' Send failures are swallowed, leaving TimerGUI running.
            ret.command = Form1.ComPortConfig.SendCommand(ret.command)
            WriteConfig.BackColor = Color.Yellow

        Catch ex As Exception

        End Try
    End Sub

    Private Sub chADC1_CheckedChanged(sender As Object, e As EventArgs) Handles chADC1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Rescales the Y axis for whichever unit mode is now checked. Percent mode uses -100 to 100 in
    ''' steps of 25, mA uses -40 to 40 in steps of 20, and volts uses -2 to 10 in steps of 2. The
    ''' points already plotted are kept.
    ''' </summary>
    Private Sub data_ma_CheckedChanged(sender As Object, e As EventArgs) Handles data_ma.CheckedChanged

        If data_ma.Checked Then
            Chart_ADC.ChartAreas(0).AxisY.Minimum = -40
            Chart_ADC.ChartAreas(0).AxisY.Maximum = 40
            Chart_ADC.ChartAreas(0).AxisX.Minimum = 0
            Chart_ADC.ChartAreas(0).AxisX.Maximum = 100
            Chart_ADC.ChartAreas(0).AxisX.Crossing = 0
            Chart_ADC.ChartAreas(0).AxisY.MajorGrid.Interval = 20
            Chart_ADC.ChartAreas(0).AxisY.Interval = 20
            Chart_ADC.ChartAreas(0).AxisY.LabelStyle.Interval = 20
        End If
        If data_digits.Checked Then
            Chart_ADC.ChartAreas(0).AxisY.Minimum = -100
            Chart_ADC.ChartAreas(0).AxisY.Maximum = 100
            Chart_ADC.ChartAreas(0).AxisX.Minimum = 0
            Chart_ADC.ChartAreas(0).AxisX.Maximum = 100
            Chart_ADC.ChartAreas(0).AxisX.Crossing = 0

            Chart_ADC.ChartAreas(0).AxisY.MajorGrid.Interval = 25
            Chart_ADC.ChartAreas(0).AxisY.Interval = 25
            Chart_ADC.ChartAreas(0).AxisY.LabelStyle.Interval = 25
        End If
        If data_10v.Checked Then
            Chart_ADC.ChartAreas(0).AxisY.Minimum = -2
            Chart_ADC.ChartAreas(0).AxisY.Maximum = 10
            Chart_ADC.ChartAreas(0).AxisX.Minimum = 0
            Chart_ADC.ChartAreas(0).AxisX.Maximum = 100
            Chart_ADC.ChartAreas(0).AxisX.Crossing = 0
            Chart_ADC.ChartAreas(0).AxisY.MajorGrid.Interval = 2
            Chart_ADC.ChartAreas(0).AxisY.Interval = 2
            Chart_ADC.ChartAreas(0).AxisY.LabelStyle.Interval = 2

        End If
        Chart_ADC.ChartAreas(0).RecalculateAxesScale()

    End Sub

    ''' <summary>
    ''' Volts mode shares the axis logic above, so it re-runs that handler, which reads the checked
    ''' states directly.
    ''' </summary>
    Private Sub data_10v_CheckedChanged(sender As Object, e As EventArgs) Handles data_10v.CheckedChanged
        data_ma_CheckedChanged(Me, New EventArgs)
    End Sub
End Class
