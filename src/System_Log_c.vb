''' <summary>
''' Reads and writes a device's system-log settings as a binary command exchanged through
''' ComPortConfig. Read_SysLog and Save1 each clear localCMD, start TimerGUI and send a command of
''' type CMD_AviConfSysLog. AviConfSysLog_Answer stores whatever command it receives in localCMD.
''' Each timer tick passes localCMD to AviShowAnswerHandler, which waits until a reply holds data,
''' then decodes a version 5 reply into the checkboxes and track bars and stops the timer. Save1
''' writes the controls back at the same byte offsets the handler reads, so both methods must change
''' together.
''' </summary>
Public Class System_Log_c
    Inherits Global.System.Windows.Forms.UserControl

    ''' <summary>
    ''' Set by the constructor and used for the fingerprint, version and Int16 helpers, while the
    ''' other calls reach ComPortConfig through the type name Form1.
    ''' </summary>
    Dim _form1 As Form1
    Public FormatCom As FormatCom_c

#Region "System_LOG defines"

    ''' <summary>
    ''' Needed update command structure
    ''' </summary>
    ''' <remarks></remarks>
    Dim CMD, rCMD As COMPortConfig_c.BinaryCMD_s
    ''' <summary>
    ''' Latest reply. It is reset to Nothing before every send, so its Data array is empty and the
    ''' timer handler waits for a fresh answer instead of showing an old one.
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s

#End Region

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="form1"></param>
    ''' <remarks></remarks>
    Public Sub New(form1 As Form1)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _form1 = form1

    End Sub
    Private Sub SystemLogtoFile_CheckedChanged(sender As Object, e As EventArgs) Handles SystemLogtoFile.CheckedChanged

    End Sub
    ''' <summary>
    ''' Discards any stored reply and asks the device for the current settings.
    ''' </summary>
    Public Sub FormSelected()
        localCMD = Nothing
        Read_SysLog()

    End Sub


    ''' <summary>
    ''' Button 1 Clicked
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SysLog_Read_Click(sender As Object, e As EventArgs) Handles SysLog_Read.Click
        ' The Static flag keeps its value across clicks and makes a second click return at once
        ' while a read is still running.
        Static Dim rekursiv As Boolean = False

        If rekursiv = True Then Exit Sub
        rekursiv = True

        Read_SysLog()
        rekursiv = False
    End Sub
    ''' <summary>
    ''' Read "System Log config
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Read_SysLog()
        Dim n1 As Integer
        Dim Dummy As FormatCom_c.return_s
        Dim enc As New Global.System.Text.ASCIIEncoding
        Dim b1(100) As Byte
        localCMD = Nothing
        'Start Timer
        TimerGUI.Enabled = True
        Try
            ' ReDim with bound 1 gives a two-byte payload buffer, even though Length declares
            ' none.
            ReDim Dummy.command.Data(1)
            ReDim Dummy.flag(8)
            SysLog_Read.BackColor = Color.Yellow
            Dummy.command.Header = Form1.ComPortConfig.CMD_Header
            Dummy.command.Type = Form1.ComPortConfig.CMD_AviConfSysLog
            Dummy.command.Length = 0
            Dummy.n = 0
            Dummy.command.RW = Form1.ComPortConfig.CMD_Read
            Dummy.n += 1
            Dummy.command.CRC = 0
            Dummy.command = Form1.ComPortConfig.SendCommand(Dummy.command)
        Catch ex As Exception

        End Try
        Return 0
    End Function

    ''' <summary>
    ''' RW is always CMD_Write. The payload must mirror AviShowAnswerHandler: five flags start at
    ''' byte 8, so the fingerprint, version and Int16 helpers together must advance n to 8.
    ''' </summary>
    Public Function Save1(ReadWrite As UInt16)
        Dim n1 As Integer
        Dim Dummy As FormatCom_c.return_s
        Dim enc As New Global.System.Text.ASCIIEncoding
        Dim b1(100) As Byte
        localCMD = Nothing
        'Start Timer
        TimerGUI.Enabled = True
        Try
            ' Bound 500 gives 501 zeroed bytes, so skipped positions are sent as 0.
            ReDim Dummy.command.Data(500)
            ReDim Dummy.flag(8)
            Dummy.command.Header = Form1.ComPortConfig.CMD_Header
            Dummy.command.Type = Form1.ComPortConfig.CMD_AviConfSysLog
            Dummy.command.Length = 42
            Dummy.command.RW = Form1.ComPortConfig.CMD_Write
            Dummy.n = 0
            Dummy.n += _form1.ComPortConfig.SetFingerPrint(Dummy.command)
            ' 5 is the only version AviShowAnswerHandler decodes, so a change here must be made
            ' there too.
            Dummy.n += _form1.ComPortConfig.SetVersion(Dummy.command, 5)

            Dummy.n += _form1.ComPortConfig.SetInt16(Dummy.command, 4097, Dummy.n)

            'Value (4)
            Dummy.command.Data(Dummy.n) = SysLogOnOff.Checked
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SystemLogtoFile.Checked
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SystemLogtoShell.Checked
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SystemLogtoBShell.Checked
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SystemLogtoNet.Checked
            Dummy.n += 1

            ' Skips four reserved bytes. With n at 13 after the flags, it reaches 17, where the
            ' reader expects SysLogCAN.
            Dummy.n += 1
            Dummy.n += 1
            Dummy.n += 1
            Dummy.n += 1

            ' Each track bar Value is narrowed to a Byte. A value outside 0 to 255 throws, the
            ' Catch swallows it, and nothing is sent.
            Dummy.command.Data(Dummy.n) = SysLogCAN.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogENC.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogEvLoop.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogGS2100.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogGS2100FWU.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogModemLL.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogsFlash.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogUSBH.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SyslogDiskIO.Value
            Dummy.n += 1

            ' After the nine levels at 17 to 25, n is 26. Forcing it to 27 leaves byte 26 at zero
            ' and matches the reader's fixed start.
            Dummy.n = 27
            Dummy.command.Data(Dummy.n) = SysLogMainLoop.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogSlog.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogLwIP.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogModem.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogSNTP.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogPG8581.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogMilRaw.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogDayTime.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogIPerf.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogColl.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogStore.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogBshell.Value
            Dummy.n += 1
            Dummy.command.Data(Dummy.n) = SysLogProc.Value
            Dummy.n += 1
            ' The last level lands at index 40, leaving n at 41.
            Dummy.command.Data(Dummy.n) = SysLogCloud.Value
            Dummy.n += 1
            Dummy.command.CRC = 0
            Dummy.command = Form1.ComPortConfig.SendCommand(Dummy.command)
            ' The button turns yellow only after SendCommand returns. The timer handler turns it
            ' transparent again.
            SysLog_Save.BackColor = Color.Yellow

        Catch ex As Exception

        End Try
        Return 0
    End Function
    Delegate Sub WriteTextDelegate(ByVal Target As Byte())

    ''' <summary>
    ''' Polled by TimerGUI. It returns -1 while no reply with data is stored. Otherwise it decodes
    ''' the reply if the fingerprint matches and returns Nothing.
    ''' </summary>
    Public Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)

        Dim rCMD As FormatCom_c.return_s
        ReDim rCMD.command.Data(500)
        ReDim rCMD.flag(8)

        ' The check uses localCMD rather than the parameter. From the timer tick they are the same
        ' value.
        If IsNothing(localCMD.Data) Then
            'sorry still not loaded
            Return -1
        End If

        'Check fingerprint
        If _form1.ComPortConfig.CheckFingerPrint(CMD) = True Then
            'Check version 
            Dim mhuver As Integer
            mhuver = _form1.ComPortConfig.CheckVersion(CMD)
            confversion.Text = "v" + mhuver.ToString()

            ' Any other version disables saving and shows a warning, so unknown layouts are never
            ' written back.
            If mhuver = 5 Then
                'Get Items
                SysLogOnOff.Checked = CMD.Data(8)
                SystemLogtoFile.Checked = CMD.Data(9)
                SystemLogtoShell.Checked = CMD.Data(10)
                SystemLogtoBShell.Checked = CMD.Data(11)
                SystemLogtoNet.Checked = CMD.Data(12)

                ' The offsets from 17 to 25 and from 27 onward match those written by Save1.
                SysLogCAN.Value = CMD.Data(17)
                SysLogENC.Value = CMD.Data(18)
                SysLogEvLoop.Value = CMD.Data(19)
                SysLogGS2100.Value = CMD.Data(20)
                SysLogGS2100FWU.Value = CMD.Data(21)
                SysLogModemLL.Value = CMD.Data(22)
                SysLogsFlash.Value = CMD.Data(23)
                SysLogUSBH.Value = CMD.Data(24)
                ' Labels are refreshed here because setting Value in code does not raise the track
                ' bar's Scroll event.
                TextUSBH.Text = "USB Host (" & SysLogUSBH.Value.ToString() & ")"
                SyslogDiskIO.Value = CMD.Data(25)
                TextDiskIO.Text = "Disk IO (" & SyslogDiskIO.Value.ToString() & ")"

                Dim n As Integer
                n = 27
                SysLogMainLoop.Value = CMD.Data(n)
                TextMain.Text = "Main (" & SysLogMainLoop.Value.ToString() & ")"
                n += 1
                SysLogSlog.Value = CMD.Data(n)
                TextSlog.Text = "Slog (" & SysLogSlog.Value.ToString() & ")"
                n += 1
                SysLogLwIP.Value = CMD.Data(n)
                TextLwIP.Text = "LwIP (" & SysLogLwIP.Value.ToString() & ")"
                n += 1
                SysLogModem.Value = CMD.Data(n)
                TextModem.Text = "Modem (" & SysLogModem.Value.ToString() & ")"
                n += 1
                SysLogSNTP.Value = CMD.Data(n)
                TextSNTP.Text = "SNTP (" & SysLogSNTP.Value.ToString() & ")"
                n += 1
                SysLogPG8581.Value = CMD.Data(n)
                TextPG8581.Text = "PG8581 (" & SysLogPG8581.Value.ToString() & ")"
                n += 1
                SysLogMilRaw.Value = CMD.Data(n)
                TextMilRaw.Text = "Mi Raw (" & SysLogMilRaw.Value.ToString() & ")"
                n += 1
                SysLogDayTime.Value = CMD.Data(n)
                TextDayTime.Text = "Daytime (" & SysLogDayTime.Value.ToString() & ")"
                n += 1
                SysLogIPerf.Value = CMD.Data(n)
                TextIPerf.Text = "iPerf (" & SysLogIPerf.Value.ToString() & ")"
                n += 1
                SysLogColl.Value = CMD.Data(n)
                TextColl.Text = "Data Collection (" & SysLogColl.Value.ToString() & ")"
                n += 1
                SysLogStore.Value = CMD.Data(n)
                TextStore.Text = "Data Storage (" & SysLogStore.Value.ToString() & ")"
                n += 1
                SysLogBshell.Value = CMD.Data(n)
                TextBShell.Text = "BShell (" & SysLogBshell.Value.ToString() & ")"
                n += 1
                ' The last two levels are guarded. A reply too short for index 39 or 40, or a
                ' value outside the track bar's range, leaves that control unchanged instead of
                ' aborting the tick.
                Try
                    SysLogProc.Value = CMD.Data(n)
                    TextProc.Text = "Process (" & SysLogProc.Value.ToString() & ")"
                    n += 1
                Catch ex As Exception

                End Try
                Try
                    SysLogCloud.Value = CMD.Data(n)
                    TextCloud.Text = "Cloud (" & SysLogCloud.Value.ToString() & ")"
                    n += 1
                Catch ex As Exception

                End Try


                ' Saving is enabled only after a version 5 reply has been shown.
                SysLog_Save.Enabled = True

            Else
                SysLog_Save.Enabled = False
                Form1.ShellOut.Text += "Config: unsupported version" + ControlChars.CrLf

                Warning.Text = "Please Update PC Software" & vbNewLine & "can not save config"
                Warning.ForeColor = Color.Red
                Warning.Visible = True
            End If



        Else

        End If
        'stop timer
        TimerGUI.Enabled = False
        ' Once any reply with data arrives, the timer is stopped and the colours reset, even when
        ' the fingerprint did not match. A mismatched reply therefore ends polling without a
        ' message.
        SysLog_Read.BackColor = Color.Transparent
        SysLog_Save.BackColor = Color.Transparent
        Return Nothing
    End Function
    ''' <summary>
    ''' Only stores the reply; decoding happens later on the next TimerGUI tick. No value is
    ''' assigned to the result, so the default structure is returned.
    ''' </summary>
    Public Function AviConfSysLog_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        localCMD = CMD
    End Function
    ''' <summary>
    ''' FormatCom is created when the control loads, not in the constructor.
    ''' </summary>
    Private Sub System_Log_c_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormatCom = New FormatCom_c
    End Sub
    Private Sub SysLog_Save_Click(sender As Object, e As EventArgs) Handles SysLog_Save.Click
        ' Sends the current control values as a version 5 write command.
        Save1(Form1.ComPortConfig.CMD_Write)
    End Sub

    Private Sub SysLogWiFi_Scroll(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' Without a Handles clause, this method runs only if it is wired up elsewhere. The decoder
    ''' sets the same label text itself.
    ''' </summary>
    Private Sub SysLogUSBhost_Scroll(sender As Object, e As EventArgs)
        TextUSBH.Text = "USB Host (" & SysLogUSBH.Value.ToString() & ")"

    End Sub

    ''' <summary>
    ''' Keeps the label in step while the user drags, because Scroll fires only on user input.
    ''' </summary>
    Private Sub SysLogMainLoop_Scroll(sender As Object, e As EventArgs) Handles SysLogMainLoop.Scroll

        TextMain.Text = "Main Loop (" & SysLogMainLoop.Value.ToString() & ")"

    End Sub

    Private Sub SysLogDataProc_Scroll(sender As Object, e As EventArgs)


    End Sub

    Private Sub SysLogDataStorage_Scroll(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Polling keeps the control updates in the timer handler rather than in the answer callback.
    ''' </summary>
    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick
        AviShowAnswerHandler(localCMD)
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Uses the same label format as the decoder, so both show identical text.
    ''' </summary>
    Private Sub SysLogSlog_Scroll(sender As Object, e As EventArgs) Handles SysLogSlog.Scroll
        TextSlog.Text = "Slog (" & SysLogSlog.Value.ToString() & ")"

    End Sub

    Private Sub SysLogLwIP_Scroll(sender As Object, e As EventArgs) Handles SysLogLwIP.Scroll

        TextLwIP.Text = "LwIP (" & SysLogLwIP.Value.ToString() & ")"

    End Sub

    Private Sub SysLogPG8581_Scroll(sender As Object, e As EventArgs) Handles SysLogPG8581.Scroll

        TextPG8581.Text = "PG8581 (" & SysLogPG8581.Value.ToString() & ")"

    End Sub

    Private Sub SysLogIPerf_Scroll(sender As Object, e As EventArgs) Handles SysLogIPerf.Scroll

    End Sub

    ''' <summary>
    ''' Keeps the Disk IO label in step with user changes to the track bar.
    ''' </summary>
    Private Sub SyslogDiskIO_Scroll(sender As Object, e As EventArgs) Handles SyslogDiskIO.Scroll
        TextDiskIO.Text = "Disk IO (" & SyslogDiskIO.Value.ToString() & ")"

    End Sub
End Class
