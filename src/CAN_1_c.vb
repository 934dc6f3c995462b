' Form page that reads and writes a device's CAN settings over the serial command channel, using a
' request/answer cycle driven by a timer. A read or write clears localCMD, marks the matching
' button yellow, starts TimerGUI and sends a command through ComPortConfig.SendCommand.
' AviCAN_1_Answer stores a received command in localCMD. Each timer tick passes that command to
' AviShowAnswerHandler, which returns early until localCMD holds data; then it decodes the block
' by its layout version, fills the controls, stops the timer and resets the button colors. The
' version read back is kept in the version field and decides which layout WriteConfig_Click
' builds, so a write sends nothing until a read has set version to 1 or 2.
Imports Tallavo._0___Companion.COMPortConfig_c
Imports Tallavo._0___Companion.FormatCom_c
Imports System.Text

Public Class CAN_1_c

    ''' <summary>
    ''' Latest answer from the device. It is reset to a fresh BinaryCMD_s before each request so
    ''' that the handler's Data check waits for the new answer instead of showing the previous one.
    ''' </summary>
    Public localCMD As BinaryCMD_s 'save answer here
    ''' <summary>
    ''' Layout version of the last answer that passed the fingerprint check. It stays 0 until then,
    ''' and WriteConfig_Click builds and sends a command only when this is 1 or 2.
    ''' </summary>
    Public version As Integer
    ''' <summary>
    ''' Main form passed to New; used for the connected firmware version and for the fingerprint,
    ''' version and field helpers of ComPortConfig.
    ''' </summary>
    Private _form1 As Form1

    Sub New(ByVal form1 As Form1)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _form1 = form1
    End Sub

    ''' <summary>
    ''' Called when the page is shown. It starts a read, then sets the statistics hint from the
    ''' firmware version: 1.56 shows the upgrade text and 1.57 hides it.
    ''' </summary>
    Public Sub FormSelected()
        Call Read_CAN_1Settings()

        If _form1.FW_connected_device <= 1.56 Then
            Label13.Text = "For statistics, upgrade" & vbCrLf & "to FW 1.57 or higher"
            Label13.Visible = True
        Else
            Label13.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Sends a read request with no payload. It returns 0 whether or not sending succeeded, because
    ''' any exception is swallowed and the timer keeps polling.
    ''' </summary>
    Public Function Read_CAN_1Settings()
        Dim i As Integer
        Dim ascii As New System.Text.ASCIIEncoding()
        Dim block(100) As Byte

        'clear answer
        localCMD = New BinaryCMD_s

        ' The timer starts before sending so that TimerGUI_Tick picks up the answer. It is stopped
        ' again only at the end of AviShowAnswerHandler or in the write's Catch.
        TimerGUI.Enabled = True

        Try
            Dim tmp As return_s

            ' Two data bytes are enough because Length is 0 and the request carries no payload.
            ReDim tmp.command.Data(1)
            ReDim tmp.flag(8)

            ' Yellow marks a pending read; AviShowAnswerHandler sets it back to Transparent.
            ReadConfig.BackColor = Color.Yellow

            tmp.command.Header = Form1.ComPortConfig.CMD_Header
            tmp.command.Type = Form1.ComPortConfig.CMD_CANsettings
            tmp.command.Length = 0
            tmp.n = 0

            tmp.command.RW = CByte(Asc("R"))
            tmp.n += 1

            'calculate CRC
            tmp.command.CRC = 0

            'send command
            tmp.command = Form1.ComPortConfig.SendCommand(tmp.command)
        Catch ex As Exception

        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Polls on every tick. The handler returns -1 until localCMD has data, and it disables this
    ''' timer once it has processed one answer.
    ''' </summary>
    Private Sub TimerGUI_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerGUI.Tick
        Call AviShowAnswerHandler(localCMD)
    End Sub

    ''' <summary>
    ''' Only stores the received answer for the next timer tick; callers always get Nothing back.
    ''' </summary>
    Public Function AviCAN_1_Answer(ByRef CMD As BinaryCMD_s) As BinaryCMD_s
        localCMD = CMD

        'return the edited CMD
        Return Nothing
    End Function

    ''' <summary>
    ''' Decodes an answer block by layout version; the offsets used below are byte positions in
    ''' CMD.Data. It returns -1 when there is no data yet, and otherwise ends without an explicit
    ''' value.
    ''' </summary>
    Public Function AviShowAnswerHandler(ByRef CMD As BinaryCMD_s)
        Dim i As Integer
        Dim tmp As return_s
        ReDim tmp.command.Data(500)
        ReDim tmp.flag(8)
        Dim intvalue As Integer
        Dim dblvalue As Double

        Dim ascii As New System.Text.ASCIIEncoding()


        'first sanity check: value in structure available?
        If IsNothing(localCMD.Data) = True Then
            Return -1
        End If

        'check fingerprint of data[0] = string

        If _form1.ComPortConfig.CheckFingerPrint(CMD) = True Then

            ' A version above 2 disables writing. Versions 1 and 2 each have their own layout
            ' below, and any other value fills no fields.
            version = (_form1.ComPortConfig.CheckVersion(CMD))
            confversion.Text = "v" & version.ToString

            If version > 2 Then
                headline.Text = "Please update this PC Software." & vbCrLf & "Can not read/write this configuration"
                headline.ForeColor = Color.Red
                WriteConfig.Enabled = False
            End If

            If version = 2 Then

                ' Layout 2 carries a single filter mode, so the second selector and its label are
                ' hidden.
                FilterMode2.Visible = False
                Label3.Visible = False

                ' baudrate can 1
                intvalue = CInt(BitConverter.ToUInt32(CMD.Data, 8).ToString)
                ' Format "0,0" inserts the culture's group separator, so 500000 shows as 500,000
                ' in English cultures. WriteConfig_Click strips such separators before parsing.
                ComboBaud.Text = intvalue.ToString("0,0")


                'line termination
                intvalue = CInt(BitConverter.ToUInt16(CMD.Data, 12).ToString)
                ' The value at offset 12 is read, but no case changes the GUI.
                Select Case (intvalue)
                    Case &H1
                    Case Else
                End Select

                ' The stream code at offset 14 maps to combo text. Unknown codes show "undefined",
                ' which the write maps back to 0.
                intvalue = CInt(BitConverter.ToUInt16(CMD.Data, 14).ToString)
                Select Case (intvalue)
                    Case &H2000
                        ComboStream.Text = "Generic CAN"
                    Case &H2001
                        ComboStream.Text = "Custom CAN IXDETIX Logger"
                    Case &H2002
                        ComboStream.Text = "Custom CAN IXDETIX Display"
                    Case &H3007
                        ComboStream.Text = "Custom CAN DRARERIA Logger"
                    Case &H2003
                        ComboStream.Text = "Custom CAN WELNODEX Filter"
                    Case &H2006
                        ComboStream.Text = "Custom CAN VALVIVIA Logger"
                    Case &H2005
                        ComboStream.Text = "Generic IO"

                    Case Else
                        ComboStream.Text = "undefined"
                End Select

                ' collection time until forwarding (default 500ms)
                intvalue = CInt(BitConverter.ToUInt16(CMD.Data, 16).ToString)
                ' Shown as a plain integer with no grouping, for example 500 as "500".
                collecttime.Text = intvalue.ToString

                ' filter 1

                Select Case (CMD.Data(18))
                    Case 0
                        FilterMode1.Text = "Off"
                    Case 1
                        FilterMode1.Text = "Range"
                    Case 2
                        FilterMode1.Text = "Single IDs"
                    Case 3
                        FilterMode1.Text = "UDS ID List"
                End Select
                ' Runs after the mode text is set so that the range fields and the ID text match
                ' the mode just read. A mode byte above 3 leaves the previous combo text in place.
                Call changefilterGUI()

                'special filter 1 range
                dblvalue = CDbl(BitConverter.ToUInt32(CMD.Data, 20).ToString)
                ' Range bounds are unsigned 32-bit values at offsets 20 and 24. They are shown
                ' without grouping so that WriteConfig_Click can parse them back directly.
                Value11.Text = dblvalue.ToString


                'special filter 2 range
                dblvalue = CDbl(BitConverter.ToUInt32(CMD.Data, 24).ToString)
                Value12.Text = dblvalue.ToString

                ' line termination CAN1  switch on(1) or off (2)
                Select Case (CMD.Data(28))
                    ' Only 0 and 0xFF change the checkbox, disabling and clearing it; 1, 2 and 3
                    ' leave its current state.
                    Case &H1  'on
                    Case &H3  'on
                    Case &H0, &HFF ' off
                        LineTermination.Enabled = False
                        LineTermination.Checked = False

                    Case &H2  'off
                End Select


            End If


            ' Layout 1 has no collect time and no range values. The filter modes for both channels
            ' sit at offsets 16 and 17.
            If version = 1 Then

                ' baudrate can 1
                dblvalue = CDbl(BitConverter.ToUInt32(CMD.Data, 8).ToString)
                ComboBaud.Text = dblvalue.ToString("0,0")


                'line termination
                dblvalue = CDbl(BitConverter.ToUInt16(CMD.Data, 12).ToString)
                Select Case (dblvalue)
                    Case &H1
                    Case Else
                End Select

                dblvalue = CDbl(BitConverter.ToUInt16(CMD.Data, 14).ToString)
                Select Case (dblvalue)
                    Case &H2000
                        ComboStream.Text = "Generic CAN"
                    Case &H2001
                        ComboStream.Text = "Custom CAN IXDETIX Logger"
                    Case &H2002
                        ComboStream.Text = "Custom CAN IXDETIX Display"
                    Case &H3007
                        ComboStream.Text = "Custom CAN DRARERIA Logger"
                    Case &H2003
                        ComboStream.Text = "Custom CAN WELNODEX Filter"
                    Case &H2006
                        ComboStream.Text = "Custom CAN VALVIVIA Logger"
                    Case &H2005
                        ComboStream.Text = "Generic IO"

                    Case Else
                        ComboStream.Text = "undefined"
                End Select

                Select Case (CMD.Data(16))
                    Case 0
                        FilterMode1.Text = "Off"
                    Case 1
                        FilterMode1.Text = "Range"
                    Case 2
                        FilterMode1.Text = "Single IDs"
                    Case 3
                        FilterMode1.Text = "UDS ID List"
                End Select

                Select Case (CMD.Data(17))
                    Case 0
                        FilterMode2.Text = "Off"
                    Case 1
                        FilterMode2.Text = "Range"
                    Case 2
                        FilterMode2.Text = "Single IDs"
                    Case 3
                        FilterMode2.Text = "UDS ID List"
                End Select


            End If


        Else
            ' fingerprint error
        End If

        'kommkabel?
        If Form1.GeneralSetting.GlobalFctDevice = General_Settings_c.GlobalFct_40_AU_HU Then
            ' After either layout, and even when the fingerprint check failed, this device
            ' function shows filter 1 as a single CAN ID value, whatever mode the answer held.
            Value11.Visible = True
            FilterMode1.Text = "CAN ID"
            Label1.Text = "Switch:"
            Label1.Enabled = True
        Else
            Label1.Text = "Filter 1:"
        End If

        ' Polling stops after the first answer with data, whether or not its fingerprint matched.
        TimerGUI.Enabled = False

        ReadConfig.BackColor = Color.Transparent
        WriteConfig.BackColor = Color.Transparent


    End Function


    Private Sub ReadConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReadConfig.Click
        Call Read_CAN_1Settings()
    End Sub


    ''' <summary>
    ''' Builds a write command in the layout of the last read version by parsing the controls' text.
    ''' Any parse failure lands in the outer Catch, which stops the timer and reports the message
    ''' without sending.
    ''' </summary>
    Private Sub WriteConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WriteConfig.Click
        Dim tmp As return_s
        Dim i As Integer
        Dim ascii As New System.Text.ASCIIEncoding()
        Dim block(100) As Byte
        Dim ConvLong As UInt32
        Dim ConvShort As UInt16
        Dim ConvBlock As Byte()
        Dim intvalue As String
        Dim ascii2 As New System.Text.ASCIIEncoding()

        'clear answer
        localCMD = New BinaryCMD_s

        ' The timer runs so that the device's answer to the write goes through the same handler,
        ' which also resets the button colors.
        TimerGUI.Enabled = True

        Try
            ReDim tmp.command.Data(500)
            ReDim tmp.flag(8)

            tmp.command.Header = Form1.ComPortConfig.CMD_Header
            tmp.command.Type = Form1.ComPortConfig.CMD_CANsettings
            ' Length is set to 40 for both layouts and is not derived from tmp.n.
            tmp.command.Length = 40
            tmp.command.RW = CByte(Asc("W"))

            'magic word
            tmp.n = 0
            ' tmp.n is the running write offset into Data. Each helper returns the number of bytes
            ' it wrote, so fields placed later at tmp.n land after the fingerprint and version.
            tmp.n += _form1.ComPortConfig.SetFingerPrint(tmp.command)

            ' Version 0 means no answer has passed the fingerprint check yet, so nothing is built
            ' or sent.
            If version = 0 Then
                ' dummy in ver. 0
            End If

            If version = 1 Then
                ' ****************** version handling ********************
                tmp.n += _form1.ComPortConfig.SetVersion(tmp.command, 1)

                ' ****************** enable written block *********************
                tmp.n += _form1.ComPortConfig.SetInt16(tmp.command, &H100D, tmp.n) ' input msg type

                ' ****************** baudrate ********************

                intvalue = ComboBaud.Text
                ' Strips separators that the "0,0" display format may have added: ".", ",",
                ' no-break space (Chr(160)) and space. For example, "500,000" becomes "500000".
                intvalue = intvalue.Replace(".", "")
                intvalue = intvalue.Replace(",", "")
                intvalue = intvalue.Replace(Chr(160), "")
                intvalue = intvalue.Replace(" ", "")

                ' Empty or non-digit text, or a value above UInt32.MaxValue, throws here and
                ' aborts the whole write.
                ConvLong = Convert.ToUInt32(intvalue) 'conv baud
                ' BitConverter uses the machine's byte order, the same order BitConverter.ToUInt32
                ' reads back in the handler.
                ConvBlock = BitConverter.GetBytes(ConvLong) 'conv to byte block
                Array.ConstrainedCopy(ConvBlock, 0, tmp.command.Data, tmp.n, 4)
                tmp.n += 4

                ' The selector is the literal "dummy", which matches no case, so these two bytes
                ' are always 0.
                Select Case ("dummy")

                    Case "Regular RS232"
                        ConvShort = 1
                    Case "Regular RS485"
                        ConvShort = 2
                    Case "Custom"
                        ConvShort = &H10
                    Case "GPS(uBlox)"
                        ConvShort = &H100
                    Case "Marum 3"
                        ConvShort = &H1000
                    Case "Modbus(Master)"
                        ConvShort = &H2001

                    Case Else
                        ConvShort = &H00
                End Select

                ConvBlock = BitConverter.GetBytes(ConvShort)
                Array.ConstrainedCopy(ConvBlock, 0, tmp.command.Data, tmp.n, 2)
                tmp.n += 2

                ' Reverse of the handler's stream-code table. Text outside the list, such as
                ' "undefined", writes 0.
                Select Case (ComboStream.Text)

                    Case "Generic CAN"
                        ConvShort = &H2000
                    Case "Custom CAN IXDETIX Logger"
                        ConvShort = &H2001
                    Case "Custom CAN IXDETIX Display"
                        ConvShort = &H2002
                    Case "Custom CAN DRARERIA Logger"
                        ConvShort = &H3007
                    Case "Custom CAN WELNODEX Filter"
                        ConvShort = &H2003
                    Case "Custom CAN VALVIVIA Logger"
                        ConvShort = &H2006
                    Case "Generic IO"
                        ConvShort = &H2005

                    Case Else
                        ConvShort = &H00
                End Select

                ConvBlock = BitConverter.GetBytes(ConvShort)
                Array.ConstrainedCopy(ConvBlock, 0, tmp.command.Data, tmp.n, 2)
                tmp.n += 2


                ' CAN filter mode: Single IDs, Range, or Off
                Select Case (FilterMode1.Text)

                    Case "Off"

                        tmp.command.Data(tmp.n) = 0 'CConvByte
                    Case "Range"

                        tmp.command.Data(tmp.n) = 1 'Conv. to Byte
                    Case "Single IDs"

                        tmp.command.Data(tmp.n) = 2 'Conv. to Byte
                    Case "UDS ID List"

                        tmp.command.Data(tmp.n) = 3 'Conv. to Byte
                End Select
                ' tmp.n advances even when no case matched. That byte then stays 0 from the fresh
                ' ReDim, so text such as "CAN ID" is sent as the "Off" value.
                tmp.n += 1

                ' CAN2 filter mode: Single IDs, Range, or Off
                Select Case (FilterMode2.Text)

                    Case "Off"

                        tmp.command.Data(tmp.n) = 0 'CConvByte
                    Case "Range"

                        tmp.command.Data(tmp.n) = 1 'Conv. to Byte
                    Case "Single IDs"

                        tmp.command.Data(tmp.n) = 2 'Conv. to Byte
                    Case "UDS ID List"

                        tmp.command.Data(tmp.n) = 3 'Conv. to Byte
                End Select
                tmp.n += 1

                'calculate CRC
                tmp.command.CRC = 0

                'send command
                tmp.command = Form1.ComPortConfig.SendCommand(tmp.command)

            End If

            ' Layout 2 writes baud, two zero bytes, stream code, collect time, both filter modes
            ' and then the two 32-bit range values. The handler reads baud at offset 8, stream at
            ' 14, collect time at 16, filter mode at 18 and ranges at 20 and 24.
            If version = 2 Then
                ' ****************** version handling ********************
                tmp.n += _form1.ComPortConfig.SetVersion(tmp.command, 2)

                ' ****************** enable written block *********************
                tmp.n += _form1.ComPortConfig.SetInt16(tmp.command, &H100D, tmp.n) ' input msg type

                ' ****************** baudrate ********************

                intvalue = ComboBaud.Text
                intvalue = intvalue.Replace(".", "")
                intvalue = intvalue.Replace(",", "")
                intvalue = intvalue.Replace(Chr(160), "")
                intvalue = intvalue.Replace(" ", "")

                ConvLong = Convert.ToUInt32(intvalue) 'conv baud
                ConvBlock = BitConverter.GetBytes(ConvLong) 'conv to byte block
                Array.ConstrainedCopy(ConvBlock, 0, tmp.command.Data, tmp.n, 4)
                tmp.n += 4

                ' Same as in layout 1: the literal "dummy" matches no case, so 0 is written.
                Select Case ("dummy")

                    Case "dummy 1"
                        ConvShort = 1
                    Case "dummy 2"
                        ConvShort = 2

                    Case Else
                        ConvShort = &H00
                End Select

                ConvBlock = BitConverter.GetBytes(ConvShort)
                Array.ConstrainedCopy(ConvBlock, 0, tmp.command.Data, tmp.n, 2)
                tmp.n += 2

                Select Case (ComboStream.Text)

                    Case "Generic CAN"
                        ConvShort = &H2000
                    Case "Custom CAN IXDETIX Logger"
                        ConvShort = &H2001
                    Case "Custom CAN IXDETIX Display"
                        ConvShort = &H2002
                    Case "Custom CAN DRARERIA Logger"
                        ConvShort = &H3007
                    Case "Custom CAN WELNODEX Filter"
                        ConvShort = &H2003
                    Case "Custom CAN VALVIVIA Logger"
                        ConvShort = &H2006
                    Case "Generic IO"
                        ConvShort = &H2005

                    Case Else
                        ConvShort = &H00
                End Select

                ConvBlock = BitConverter.GetBytes(ConvShort)
                Array.ConstrainedCopy(ConvBlock, 0, tmp.command.Data, tmp.n, 2)
                tmp.n += 2


                ' forwarding delay
                Try
                    intvalue = collecttime.Text
                    ' Same separator stripping as the baud, so "1.500" becomes "1500"; a value of
                    ' "20000" is then clamped to 10000 below.
                    intvalue = intvalue.Replace(".", "")
                    intvalue = intvalue.Replace(",", "")
                    intvalue = intvalue.Replace(Chr(160), "")
                    intvalue = intvalue.Replace(" ", "")

                    ' Collect time is clamped to 0..10000. Non-numeric text throws, and the inner
                    ' Catch passes it on to the outer Catch, which drops the whole write.
                    ConvShort = CUShort(Math.Min(Math.Max(Convert.ToInt64(intvalue), 0L), 10000L)) 'conv time

                    ' SetInt16 places the value at tmp.n and returns the number of bytes it wrote.
                    tmp.n += _form1.ComPortConfig.SetInt16(tmp.command, ConvShort, tmp.n)
                Catch ex As Exception
                    Throw
                End Try

                ' CAN filter mode: Single IDs, Range, or Off
                Select Case (FilterMode1.Text)

                    Case "Off"

                        tmp.command.Data(tmp.n) = 0 'CConvByte
                    Case "Range"

                        tmp.command.Data(tmp.n) = 1 'Conv. to Byte
                    Case "Single IDs"

                        tmp.command.Data(tmp.n) = 2 'Conv. to Byte
                    Case "UDS ID List"

                        tmp.command.Data(tmp.n) = 3 'Conv. to Byte
                End Select
                tmp.n += 1

                ' CAN2 filter mode: Single IDs, Range, or Off
                Select Case (FilterMode2.Text)

                    Case "Off"

                        tmp.command.Data(tmp.n) = 0 'CConvByte
                    Case "Range"

                        tmp.command.Data(tmp.n) = 1 'Conv. to Byte
                    Case "Single IDs"

                        tmp.command.Data(tmp.n) = 2 'Conv. to Byte
                    Case "UDS ID List"

                        tmp.command.Data(tmp.n) = 3 'Conv. to Byte
                End Select
                ' FilterMode2 is hidden in layout 2 but its byte is still written here.
                tmp.n += 1

                'Filter 1 (Lo Long)
                ConvLong = Convert.ToUInt32(Value11.Text)
                ' Value11 was converted just above with no separator stripping, so only plain
                ' digits pass; "1,000" or "-1" throws and aborts the write. The same holds for
                ' Value12 below.
                ConvBlock = BitConverter.GetBytes(ConvLong) 'conv to byte block
                Array.ConstrainedCopy(ConvBlock, 0, tmp.command.Data, tmp.n, 4)
                tmp.n += 4

                'filter 2 (Lo Long)
                ConvLong = Convert.ToUInt32(Value12.Text)
                ConvBlock = BitConverter.GetBytes(ConvLong) 'conv to byte block
                Array.ConstrainedCopy(ConvBlock, 0, tmp.command.Data, tmp.n, 4)
                tmp.n += 4

                'calculate CRC
                tmp.command.CRC = 0

                'send command
                tmp.command = Form1.ComPortConfig.SendCommand(tmp.command)

            End If

            ' Yellow marks a write awaiting its answer. This line is also reached when version is
            ' neither 1 nor 2, in which case nothing was sent.
            WriteConfig.BackColor = Color.Yellow

        Catch ex As Exception
            ' Undoes the pending state set above before reporting the parse or send error.
            TimerGUI.Enabled = False
            WriteConfig.BackColor = Color.Transparent
            MessageBox.Show("Invalid value: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' No action on selection; the baud text is read only when writing.
    ''' </summary>
    Private Sub ComboBaud_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBaud.SelectedIndexChanged

    End Sub


    Private Sub Label4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    ''' <summary>
    ''' Forwards the click to DeviceControl; this page keeps no statistics state of its own.
    ''' </summary>
    Private Sub ClearStats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearStats.Click
        Form1.DeviceControl.Clear_statistic_Counter(255)
    End Sub

    ''' <summary>
    ''' Keeps field visibility in step with the chosen mode.
    ''' </summary>
    Private Sub FilterMode1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FilterMode1.SelectedIndexChanged
        changefilterGUI()
    End Sub

    ''' <summary>
    ''' Shows the two range fields only for "Range" and the ID text only for "Single IDs". "Off" and
    ''' "UDS ID List" hide all three, and any other text leaves visibility unchanged.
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

            Case "UDS ID List"
                Value11.Visible = False
                Value12.Visible = False
                filtertxt.Visible = False

        End Select

        ' This device function overrides the chosen mode. The combo is locked to "CAN ID" with
        ' only Value11 visible, and that text is later written as filter byte 0.
        If Form1.GeneralSetting.GlobalFctDevice = General_Settings_c.GlobalFct_40_AU_HU Then
            FilterMode1.Text = "CAN ID"
            FilterMode1.Enabled = False
            Value11.Visible = True
            Value12.Visible = False
            filtertxt.Visible = False
        End If
    End Sub
End Class
