''' <summary>
''' Shows and sets a device's clock and its time-source options using binary commands sent through
''' the owner form's ComPortConfig. FormSelected starts a timer that keeps asking the device for its
''' time, and it requests the option block once. The sending methods ignore what SendCommand
''' returns. SystemTime_Answer and CONFIG_Answer each take a reply command and update the controls
''' from it. SendConfig packs the same controls into a version 2 block whose byte offsets must stay
''' in step with the ones CONFIG_Answer decodes.
''' </summary>
Public Class TimeAndDate_c
    Dim _form1 As Form1

    Sub New(ownerForm As Form1)
        InitializeComponent()

        ' Kept so the timer, SendConfig and CONFIG_Answer can reach ComPortConfig through this
        ' owner instance.
        _form1 = ownerForm
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Starts periodic time polling and fetches the option block once, so the page shows device
    ''' values when it is selected.
    ''' </summary>
    Public Sub FormSelected()
        TimerReadTime.Start()
        Read_TimeOptions()

    End Sub
    Private Sub General_Settings_Load(sender As Object, e As EventArgs)
        With ToolTip1
            .SetToolTip(SNTP_OnOff, "Use a network time server (NTP) to automatically set time and date")
            .SetToolTip(SetTime, "Set time, use format: yyyy/mm/dd hh:mm:ss")
        End With

    End Sub

    Private Sub ReadTime_Click(sender As Object, e As EventArgs)
        ReadTimerAndDate()
    End Sub
    Private Sub ReadTimerAndDate()
        Dim cmd As New COMPortConfig_c.BinaryCMD_s

        ' Read request: byte 0 carries the read code and the rest of the 11-element array stays
        ' zero.
        ReDim cmd.Data(10)
        cmd.Header = Form1.ComPortConfig.CMD_Header
        cmd.Type = Form1.ComPortConfig.CMD_SystemTime
        cmd.Length = 10
        cmd.Data(0) = Form1.ComPortConfig.CMD_Read
        cmd.CRC = 0
        Dim ComCmd As COMPortConfig_c.BinaryCMD_s = Form1.ComPortConfig.SendCommand(cmd)

    End Sub

    ''' <summary>
    ''' Decodes a time reply. Byte 0 of Data holds the read/write code, so the text is taken from
    ''' index 1 for Length bytes. On an invalid status the box shows "Error" in red for 500 ms.
    ''' DoEvents lets the red paint before Sleep blocks the UI thread, and then white is restored.
    ''' </summary>
    Function SystemTime_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        Dim encoding As New System.Text.ASCIIEncoding()

        If CMD.Status <> COMPortConfig_c.bCMDStatus_e.Valid Then
            ReadTimeDate.Text = "Error"
            ReadTimeDate.BackColor = Color.Red
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            ReadTimeDate.BackColor = Color.White
        Else
            ReadTimeDate.Text = encoding.GetString(CMD.Data, 1, CMD.Length)
        End If


        Return CMD
    End Function

    Private Sub SetTime_Click(sender As Object, e As EventArgs) Handles SetTime.Click

        Dim cmd As New COMPortConfig_c.BinaryCMD_s
        ReDim cmd.Data(20)
        cmd.Header = Form1.ComPortConfig.CMD_Header
        cmd.Type = Form1.ComPortConfig.CMD_SystemTime
        cmd.Length = 20
        ' The array from ReDim is replaced by the ASCII bytes of a leading space plus the typed
        ' text. The space takes index 0, which the next line overwrites with the write code, so
        ' the text begins at index 1.
        cmd.Data = StrToByteArray(" " & DateTime.Text)
        cmd.Data(0) = Form1.ComPortConfig.CMD_Write
        cmd.CRC = 0
        Dim ComCmd As COMPortConfig_c.BinaryCMD_s = Form1.ComPortConfig.SendCommand(cmd)

    End Sub
    ''' <summary>
    ''' ASCII encoding gives one byte per character and turns any non-ASCII character into '?'.
    ''' </summary>
    Shared Function StrToByteArray(ByVal str As String) As Byte()
        Dim encoding As New System.Text.ASCIIEncoding()
        Return encoding.GetBytes(str)
    End Function

    Private Sub TimerReadTime_Tick(sender As Object, e As EventArgs) Handles TimerReadTime.Tick
        ' Static keeps the flag between ticks, so a tick that arrives while a read is still
        ' running returns without sending another request.
        Static inProgress As Boolean = False
        If _form1.ComPortConfig.SerialCOMPort.IsOpen Then
            If inProgress = True Then
                Exit Sub
            End If
            inProgress = True
            ReadTimerAndDate()
            inProgress = False
        End If
        ' Refreshed on every tick, even with the port closed, in the same layout the SetTime
        ' tooltip asks for. Button1 sends this text as the device time.
        PCtime.Text = System.DateTime.UtcNow.ToString("yyyy/MM/dd HH:mm:ss")

    End Sub

    Private Sub SNTP_OnOff_CheckedChanged(sender As Object, e As EventArgs) Handles SNTP_OnOff.CheckedChanged

    End Sub

    Public Sub SendConfig()
        Dim cmd As New COMPortConfig_c.BinaryCMD_s
        Dim encoding As New System.Text.ASCIIEncoding()

        ReDim cmd.Data(52)
        cmd.Header = Form1.ComPortConfig.CMD_Header
        cmd.Type = Form1.ComPortConfig.CMD_SystemTimeOpt
        cmd.Length = 52
        cmd.RW = Form1.ComPortConfig.CMD_Write

        ' After the header written by the three calls below, the layout is: SNTP flag, GPS mode,
        ' one zero byte, time-zone flag, four zero bytes, hours, minutes and a 32-byte server
        ' name. CONFIG_Answer reads these at offsets 8, 9, 11, 16, 17 and 18, which line up when
        ' the header takes 8 bytes.
        Dim index As Integer = 0

        index += _form1.ComPortConfig.SetFingerPrint(cmd)

        index += _form1.ComPortConfig.SetVersion(cmd, 2)
        index += _form1.ComPortConfig.SetInt16(cmd, Form1.CONFBLOCK_TIMEDATE, index)

        ' CByte of False is zero and of True is nonzero, and the reader treats any nonzero value
        ' as on.
        cmd.Data(index) = CByte(SNTP_OnOff.Checked)

        index += 1

        ' GPS mode byte: &HFF means GPS time only, &HFE means GPS only on fail, and 0 means
        ' neither. Both boxes checked also gives 0, but the CheckedChanged handlers below keep the
        ' two boxes from staying checked together.
        cmd.Data(index) = 0

        If GPS_Time_OnOff.Checked And GPS_TimeOnFail.Checked Then
            cmd.Data(index) = 0
        End If

        If GPS_Time_OnOff.Checked And GPS_TimeOnFail.Checked = False Then
            cmd.Data(index) = &HFF
        End If

        If GPS_Time_OnOff.Checked = False And GPS_TimeOnFail.Checked Then
            cmd.Data(index) = &HFE
        End If

        index += 1

        ' This byte is skipped and stays zero from ReDim.
        index += 1

        cmd.Data(index) = CByte(UseTimeZone.Checked)

        ' Four bytes are left at zero so the hours land at the reader's offset 16.
        index += 1
        index += 1
        index += 1
        index += 1
        index += 1

        Dim str As String
        Dim tmp As SByte
        Dim tmpInt As UInt16

        Try
            str = TimeZoneH.Text
            ' Convert.ToSByte throws on non-numeric text or on values outside -128..127, and the
            ' Catch then sends 0 and resets the box. In-range values are clamped to -12..14, and
            ' negatives are stored as two's complement; for example, -5 becomes 256 - 5 = 251.
            tmp = Convert.ToSByte(str)
            If tmp > 14 Then tmp = 14
            If tmp < -12 Then tmp = -12
            If tmp < 0 Then
                cmd.Data(index) = 256 + tmp
            Else
                cmd.Data(index) = tmp
            End If
        Catch ex As Exception
            cmd.Data(index) = 0
            TimeZoneH.Text = "0"
        End Try
        index += 1
        Try
            str = TimeZoneM.Text
            ' Minutes are clamped to 0..59, and a parse failure sends 0 and resets the box.
            tmp = Convert.ToSByte(str)
            If tmp > 59 Then tmp = 59
            If tmp < 0 Then tmp = 0
            cmd.Data(index) = tmp
        Catch ex As Exception
            cmd.Data(index) = 0
            TimeZoneM.Text = "0"
        End Try
        index += 1

        ' The server name goes into a fixed 32-byte field, matching the 32 bytes CONFIG_Answer
        ' decodes from offset 18.
        index += _form1.ComPortConfig.SetString(cmd, SNTPServer.Text, 32, index)

        cmd.CRC = 0
        Dim ComCmd As COMPortConfig_c.BinaryCMD_s = Form1.ComPortConfig.SendCommand(cmd)

    End Sub
    ''' <summary>
    ''' Decodes an option reply only when the status is valid, the fingerprint matches and the
    ''' version is 2; in every other case the fields are left unchanged. The offsets mirror the
    ''' layout packed by SendConfig.
    ''' </summary>
    Function CONFIG_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        Dim encoding As New System.Text.ASCIIEncoding()
        Dim version As Integer
        If CMD.Status <> COMPortConfig_c.bCMDStatus_e.Valid Then
            Application.DoEvents()
        Else
            If _form1.ComPortConfig.CheckFingerPrint(CMD) Then
                version = _form1.ComPortConfig.CheckVersion(CMD)
                If version = 2 Then
                    SNTP_OnOff.Checked = (CMD.Data(8) <> 0)


                    Select Case CMD.Data(9)
                        Case &HFE
                            GPS_Time_OnOff.Checked = False
                            GPS_TimeOnFail.Checked = True
                        Case &HFF
                            GPS_Time_OnOff.Checked = True
                            GPS_TimeOnFail.Checked = False
                        Case Else
                            GPS_Time_OnOff.Checked = False
                            GPS_TimeOnFail.Checked = False
                    End Select


                    UseTimeZone.Checked = (CMD.Data(11) <> 0)


                    ' Undoes the two's complement from SendConfig: 251 is above &H80, so 251 - 256
                    ' gives -5.
                    If CMD.Data(16) > &H80 Then
                        TimeZoneH.Text = Convert.ToSByte(CMD.Data(16) - &H100).ToString()
                    Else
                        TimeZoneH.Text = Convert.ToSByte(CMD.Data(16)).ToString()
                    End If
                    TimeZoneM.Text = CMD.Data(17)

                    ' All 32 bytes are decoded, so any padding after the name stays in the text.
                    SNTPServer.Text = encoding.GetString(CMD.Data, 18, 32)
                End If
            End If

            ' Lets the updated controls paint, then blocks the UI thread for 500 ms.
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
        End If

        Return CMD
    End Function

    Public Sub Read_TimeOptions()
        Dim cmd As New COMPortConfig_c.BinaryCMD_s
        Dim encoding As New System.Text.ASCIIEncoding()

        ' The same 11-element read request as ReadTimerAndDate, but with the option-block type.
        ReDim cmd.Data(10)
        cmd.Header = Form1.ComPortConfig.CMD_Header
        cmd.Type = Form1.ComPortConfig.CMD_SystemTimeOpt
        cmd.Length = 10
        cmd.Data(0) = Form1.ComPortConfig.CMD_Read
        cmd.CRC = 0
        Dim ComCmd As COMPortConfig_c.BinaryCMD_s = Form1.ComPortConfig.SendCommand(cmd)

    End Sub
    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click
        SendConfig()
    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cmd As New COMPortConfig_c.BinaryCMD_s
        ReDim cmd.Data(20)
        cmd.Header = Form1.ComPortConfig.CMD_Header
        cmd.Type = Form1.ComPortConfig.CMD_SystemTime
        cmd.Length = 20
        ' Sends the PC's UTC time shown in PCtime, built like SetTime_Click so that the text
        ' starts at index 1.
        cmd.Data = StrToByteArray(" " & PCtime.Text)
        cmd.Data(0) = Form1.ComPortConfig.CMD_Write
        cmd.CRC = 0
        Dim ComCmd As COMPortConfig_c.BinaryCMD_s = Form1.ComPortConfig.SendCommand(cmd)

    End Sub

    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click
        Read_TimeOptions()
    End Sub

    ''' <summary>
    ''' Keeps the two GPS boxes mutually exclusive. The new state is saved first because unchecking
    ''' the other box fires that box's handler, which clears this one. For example, checking this
    ''' box while GPS_Time_OnOff is on runs a cascade that leaves both boxes off, and the final
    ''' assignment checks this one again.
    ''' </summary>
    Private Sub GPS_TimeOnFail_CheckedChanged(sender As Object, e As EventArgs) Handles GPS_TimeOnFail.CheckedChanged
        Dim Onfail As Boolean = GPS_TimeOnFail.Checked
        If GPS_Time_OnOff.Checked Then
            GPS_Time_OnOff.Checked = False
        End If
        GPS_TimeOnFail.Checked = Onfail
    End Sub

    ''' <summary>
    ''' Mirror of the handler above for the GPS-only box.
    ''' </summary>
    Private Sub GPS_Time_OnOff_CheckedChanged(sender As Object, e As EventArgs) Handles GPS_Time_OnOff.CheckedChanged
        Dim Onfail As Boolean = GPS_Time_OnOff.Checked
        If GPS_TimeOnFail.Checked Then
            GPS_TimeOnFail.Checked = False
        End If
        GPS_Time_OnOff.Checked = Onfail

    End Sub

    Private Sub SNTPServer_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles SNTPServer.MaskInputRejected

    End Sub

    Private Sub MaskedTextBox1_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles MaskedTextBox1.MaskInputRejected

    End Sub

    Private Sub TimeAndDate_c_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
