''' <summary>
''' Reads and writes a device's cloud upload settings through Form1's ComPortConfig command channel
''' and shows them in this form's controls. Each request builds a command with the CMD_CLOUDsettings
''' or CMD_ForceFTP type and sends it with SendCommand. The replies are not read back directly: an
''' answer passed to AviCloudConf_Answer or AviCloudConf_AnswerFTP is parked in localCMD or
''' localCMDFTP, and TimerGUI or TimerGUIFTP polls those fields until Data is set, then decodes the
''' payload into the controls. Callers must clear the parked answer before enabling a timer;
''' otherwise the first tick redisplays the previous reply. The FTP test works in two steps: one
''' write command starts the test, and TimerFTPTest then sends repeated read commands until the
''' status byte reports completion.
''' </summary>
Public Class Cloud_Settings_c
    Dim _form1 As Form1
    Public FormatCom As FormatCom_c
    ''' <summary>
    ''' Last settings answer handed in through AviCloudConf_Answer. It stays Nothing between a new
    ''' request and its reply, which keeps AviShowAnswerHandler waiting.
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s
    ''' <summary>
    ''' Last FTP-test answer. AviShowAnswerHandlerFTPTest sets its Data back to Nothing after each
    ''' decode, so every poll waits for a fresh reply.
    ''' </summary>
    Dim localCMDFTP As COMPortConfig_c.BinaryCMD_s

    Sub New(ByVal form1 As Form1)
        InitializeComponent()
        _form1 = form1
    End Sub

    Public Sub FormSelected()
        Read_CloudSettings()
    End Sub


    ''' <summary>
    ''' Leaving the box with the mouse restores the mask chosen by ShowText: Chr(0) shows plain text
    ''' and Chr(42) masks each character with '*'.
    ''' </summary>
    Private Sub FTPPass_deselected(sender As Object, e As EventArgs) Handles FTPPass.MouseLeave
        If ShowText.Checked = True Then
            FTPPass.PasswordChar = Chr(0)
        Else
            FTPPass.PasswordChar = Chr(42)
        End If
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub

    Private Sub ShowText_CheckedChanged(sender As Object, e As EventArgs) Handles ShowText.CheckedChanged
        If ShowText.Checked = True Then
            FTPPass.PasswordChar = Chr(0)
        Else
            FTPPass.PasswordChar = Chr(42)
        End If

    End Sub

    Private Sub FTPPass_selected(sender As Object, e As EventArgs) Handles FTPPass.MouseHover
        FTPPass.PasswordChar = ""
    End Sub

    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click
        Label7.Visible = False
        Read_CloudSettings()
    End Sub


    ''' <summary>
    ''' Sends an empty read request for the cloud settings and always returns 0, because any
    ''' exception is swallowed. The reply is shown later by TimerGUI through AviShowAnswerHandler.
    ''' </summary>
    Function Read_CloudSettings()
        Dim i As Integer
        Dim CMD As FormatCom_c.return_s
        Dim enc As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim Data(100) As Byte

        ' The old answer is dropped before the timer starts, so the polling handler sees Nothing
        ' until the new reply arrives.
        localCMD = Nothing
        TimerGUI.Enabled = True
        FWrUpdate.Checked = False
        Try
            CMD.command.Data = New Byte(1) {}
            CMD.flag = New Byte(8) {}
            ' The yellow colour marks the request as pending until AviShowAnswerHandler resets it
            ' to Transparent.
            ReadConfig.BackColor = Color.Yellow
            CMD.command.Header = Form1.ComPortConfig.CMD_Header
            CMD.command.Type = Form1.ComPortConfig.CMD_CLOUDsettings
            CMD.command.Length = 0
            CMD.n = 0

            CMD.command.RW = Form1.ComPortConfig.CMD_Read
            CMD.n += 1
            CMD.command.CRC = 0
            CMD.command = Form1.ComPortConfig.SendCommand(CMD.command)

        Catch ex As Exception
        End Try
        Return (0)
    End Function

    ''' <summary>
    ''' Sends a write of CMD_ForceFTP with no payload. The reply to this write is not decoded here,
    ''' and progress is tracked through CheckFTPtest.
    ''' </summary>
    Function ForceFTPtest()
        Dim i As Integer
        Dim CMD As FormatCom_c.return_s
        Dim enc As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim Data(100) As Byte

        Try
            CMD.command.Data = New Byte(1) {}
            CMD.flag = New Byte(8) {}
            CMD.command.Header = Form1.ComPortConfig.CMD_Header
            CMD.command.Type = Form1.ComPortConfig.CMD_ForceFTP
            CMD.command.Length = 0
            CMD.n = 0
            CMD.command.RW = Form1.ComPortConfig.CMD_Write
            CMD.n += 1
            CMD.command.CRC = 0
            CMD.command = Form1.ComPortConfig.SendCommand(CMD.command)
        Catch ex As Exception
        End Try
        Return (0)
    End Function
    ''' <summary>
    ''' Sends a read of CMD_ForceFTP to poll the test status. It also re-enables TimerGUIFTP on
    ''' every call, because the FTP answer handler switches that timer off after each decode.
    ''' </summary>
    Function CheckFTPtest()
        Dim i As Integer
        Dim CMD As FormatCom_c.return_s
        Dim enc As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim Data(100) As Byte
        TimerGUIFTP.Enabled = True
        Try
            CMD.command.Data = New Byte(1) {}
            CMD.flag = New Byte(8) {}
            CMD.command.Header = Form1.ComPortConfig.CMD_Header
            CMD.command.Type = Form1.ComPortConfig.CMD_ForceFTP
            CMD.command.Length = 0
            CMD.n = 0
            CMD.command.RW = Form1.ComPortConfig.CMD_Read
            CMD.n += 1
            CMD.command.CRC = 0
            CMD.command = Form1.ComPortConfig.SendCommand(CMD.command)
        Catch ex As Exception
        End Try
        Return (0)
    End Function


    ''' <summary>
    ''' Hand over the Answer Flag to the GUI handler
    ''' </summary>
    ''' <param name="CMD">command reference flag</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AviCloudConf_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        ' Only stores the answer; decoding happens on the UI timer tick. The return value is
        ' always Nothing.
        localCMD = CMD
        Return (Nothing)
    End Function
    Public Function AviCloudConf_AnswerFTP(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        localCMDFTP = CMD
        Return (Nothing)
    End Function


    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick
        AviShowAnswerHandler(localCMD)
    End Sub

    Private Sub TimerGUIFTP_Tick(sender As Object, e As EventArgs) Handles TimerGUIFTP.Tick
        AviShowAnswerHandlerFTPTest(localCMDFTP)
    End Sub

    ''' <summary>
    ''' Decodes the settings payload. Byte 8 is the firmware-update flag and byte 9 is the mode.
    ''' Bytes 10-41, 42-73 and 74-105 hold the server, user and password as 32-byte ASCII fields,
    ''' and bytes 112-119 hold the UInt64 timestamp. It returns -1 while no answer has arrived,
    ''' which leaves TimerGUI running so the next tick tries again.
    ''' </summary>
    Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim Answeri As Integer
        Dim CMDPack As FormatCom_c.return_s
        ReDim CMDPack.command.Data(500)
        ReDim CMDPack.flag(8)
        Dim ReadCMDstatus As Integer
        Dim Readi As Integer
        Dim bytepos As UInt64
        Dim strUnixtime As String
        Dim enc As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()

        If IsNothing(localCMD.Data) Then
            Return (-1)
        End If

        'Check FingerPrint
        If (_form1.ComPortConfig.CheckFingerPrint(CMD)) Then
            ReadCMDstatus = _form1.ComPortConfig.CheckVersion(CMD)

            ' Any nonzero byte converts to Checked = True.
            FWrUpdate.Checked = CMD.Data(8)

            ' Both 2 and 255 display as "FTP Upload". Write_CLOUD_Settings sends that text back as
            ' 255, so a device value of 2 that is read and then written back becomes 255. Any
            ' other value leaves the previous text in place.
            Select Case CMD.Data(9)
                Case 0
                    CloudMode.Text = "OFF"
                Case 1
                    CloudMode.Text = "MQTT Client"
                Case 2
                    CloudMode.Text = "FTP Upload"
                Case 3
                    CloudMode.Text = "Store & Collect"
                Case 255
                    CloudMode.Text = "FTP Upload"
            End Select


            ' The full 32-byte field is decoded, so any padding bytes after the text stay in the
            ' control's string.
            FTPServer.Text = enc.GetString(CMD.Data, 10, 32)
            FTPUser.Text = enc.GetString(CMD.Data, 10 + (32 * 1), 32)
            FTPPass.Text = enc.GetString(CMD.Data, 10 + (32 * 2), 32)

            Try
                ' The stored value is divided by 1000 and then reduced by 62135596800, which
                ' inverts the encoding in Write_CLOUD_Settings. For example, 62135597800000 / 1000
                ' = 62135597800, minus 62135596800 = 1000 seconds. If the result would fall below
                ' zero, the conversion back to UInt64 throws and the catch leaves bytepos holding
                ' the raw undivided value.
                bytepos = BitConverter.ToUInt64(CMD.Data, 112)
                bytepos = (bytepos / 1000) - 62135596800
            Catch ex As Exception
            End Try
            LastUpload.Text = bytepos.ToString
            Label6.Text = UnixToTime(LastUpload.Text)



        Else
            Form1.ShellOut.Text += "Config: unsupported version" & Chr(13) & Chr(10)
        End If

        ' The poll stops only after an answer has been decoded, whether or not its fingerprint
        ' matched.
        TimerGUI.Enabled = False


        ReadConfig.BackColor = Color.Transparent
        WriteConfig.BackColor = Color.Transparent

    End Function
    ''' <summary>
    ''' Status byte 120 drives the test display. Only value 0 stops TimerFTPTest and shows a
    ''' one-second green flash; value 2 shows a postponed message and lets polling continue.
    ''' </summary>
    Function AviShowAnswerHandlerFTPTest(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim Answeri As Integer
        Dim CMDPack As FormatCom_c.return_s
        ReDim CMDPack.command.Data(500)
        ReDim CMDPack.flag(8)
        Dim ReadCMDstatus As Integer
        Dim bytepos As UInt64
        Dim enc As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()

        If IsNothing(localCMDFTP.Data) Then
            Return (-1)
        End If

        'Check FingerPrint
        If (_form1.ComPortConfig.CheckFingerPrint(CMD)) Then
            ReadCMDstatus = _form1.ComPortConfig.CheckVersion(CMD)

            If CMD.Data(120) = 0 Then
                TimerFTPTest.Enabled = False
                FTPtest.Text = "Upload testfile"
                FTPtest.BackColor = Color.Green
                ' DoEvents repaints the green button before Sleep blocks the UI thread for one
                ' second.
                System.Windows.Forms.Application.DoEvents()
                System.Threading.Thread.Sleep(1000)
                FTPtest.BackColor = Color.Transparent
                TestText.Text = ""
            End If
            If CMD.Data(120) = 2 Then
                TestText.Text = "Regular file upload in progress ..." & Chr(13) + Chr(10) & "Test-Upload postponed"
            End If

        Else
            Form1.ShellOut.Text += "Config: unsupported version" & Chr(13) & Chr(10)
        End If

        TimerGUIFTP.Enabled = False

        localCMDFTP.Data = Nothing

    End Function
    ''' <summary>
    ''' Adds the given seconds to 1 Jan 1970, then adds one hour when the result falls in local
    ''' daylight saving time. Val turns non-numeric text into 0, so such text gives 1 Jan 1970.
    ''' </summary>
    Function UnixToTime(ByVal strUnixTime As String) As DateTime
        Try
            UnixToTime = DateAdd(DateInterval.Second, Val(strUnixTime), #1/1/1970#)
            If UnixToTime.IsDaylightSavingTime = True Then UnixToTime = DateAdd(DateInterval.Hour, 1, UnixToTime)
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Inverse of UnixToTime: it removes the daylight-saving hour before counting seconds from 1
    ''' Jan 1970.
    ''' </summary>
    Function TimeToUnix(ByVal dteDate As DateTime) As String
        'convert that to unix
        If dteDate.IsDaylightSavingTime Then dteDate = DateAdd(DateInterval.Hour, -1, dteDate)
        TimeToUnix = DateDiff(DateInterval.Second, #1/1/1970#, dteDate)
    End Function



    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click
        Label7.Visible = False
        Write_CLOUD_Settings()
    End Sub

    ''' <summary>
    ''' Builds a 250-byte write payload with the same layout that AviShowAnswerHandler decodes, then
    ''' sends it. As with a read, the confirmation is picked up by TimerGUI after localCMD is
    ''' cleared.
    ''' </summary>
    Function Write_CLOUD_Settings()
        Dim CMD As FormatCom_c.return_s
        Dim i As Integer
        Dim words As String()
        Dim enc As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim Data(100) As Byte

        Dim TimeStamp As UInt64
        Dim utime32 As UInt32
        Dim utime16 As UInt16
        Dim utime8 As Byte


        Dim enc2 As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()

        localCMD = Nothing
        TimerGUI.Enabled = True

        Try
            CMD.command.Data = New Byte(500) {}
            CMD.flag = New Byte(8) {}
            CMD.command.Header = Form1.ComPortConfig.CMD_Header
            CMD.command.Type = Form1.ComPortConfig.CMD_CLOUDsettings
            CMD.command.Length = 250
            CMD.command.RW = Form1.ComPortConfig.CMD_Write
            CMD.n = 0

            ' The running offset CMD.n collects the byte counts returned by the header helpers.
            ' The fields below are then written at fixed offsets, each one resetting n first.
            CMD.n += _form1.ComPortConfig.SetFingerPrint(CMD.command)
            CMD.n += _form1.ComPortConfig.SetVersion(CMD.command, 1)

            CMD.n += _form1.ComPortConfig.SetInt16(CMD.command, &H1010, CMD.n)
            ' VB's Boolean-to-Byte conversion stores True as 255 and False as 0.
            CMD.command.Data(8) = FWrUpdate.Checked
            ' The mode text is mapped back to a byte. Text matching none of these cases leaves
            ' byte 9 at 0.
            Select Case CloudMode.Text
                Case "OFF"
                    CMD.command.Data(9) = 0
                Case "FTP Upload"
                    CMD.command.Data(9) = 255
                Case "MQTT Client"
                    CMD.command.Data(9) = 1
                Case "Store & Collect"
                    CMD.command.Data(9) = 3
            End Select

            CMD.n = 10
            CMD.n += _form1.ComPortConfig.SetString(CMD.command, FTPServer.Text, 32, 10)
            CMD.n += _form1.ComPortConfig.SetString(CMD.command, FTPUser.Text, 32, 10 + (32 * 1))
            CMD.n += _form1.ComPortConfig.SetString(CMD.command, FTPPass.Text, 32, 10 + (32 * 2))

            Try
                ' Encodes seconds as (seconds + 62135596800) * 1000; for example, "1000" becomes
                ' 62135597800000. If the text cannot convert to UInt32, the catch writes fixed
                ' values to both the payload and the box.
                TimeStamp = CUInt(LastUpload.Text)
                TimeStamp = ((TimeStamp + 62135596800) * 1000)
            Catch ex As Exception
                TimeStamp = 63618825635264
                LastUpload.Text = (1489680035).ToString
            End Try

            ' The eight timestamp bytes fill offsets 112-119, so the offset after them, 120, is
            ' the lock byte set to 0 below.
            CMD.n = 112
            System.Array.ConstrainedCopy(BitConverter.GetBytes(TimeStamp), 0, CMD.command.Data, CMD.n, 8)

            'Cloud write Lock
            CMD.n += 8
            CMD.command.Data(CMD.n) = 0

            CMD.n = 177
            CMD.n += 1
            CMD.command.CRC = 0
            CMD.command = Form1.ComPortConfig.SendCommand(CMD.command)

            WriteConfig.BackColor = Color.Yellow
            ' Both this button and the logger form's WriteConfig button turn yellow, but only this
            ' form's button is reset when the answer arrives.
            _form1.DRARERIALogger.WriteConfig.BackColor = Color.Yellow

        Catch ex As Exception
        End Try
    End Function

    Private Sub LastUpload_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles LastUpload.MaskInputRejected

    End Sub

    Private Sub LastUpload_Leave(sender As Object, e As EventArgs) Handles LastUpload.Leave

        Try
            Label6.Text = UnixToTime(LastUpload.Text)
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Enables the controls that belong to each mode. "FTP Upload" enables all of the listed
    ''' controls, "MQTT Client" enables only the server field and its label, and the other two modes
    ''' disable them all. The user and password boxes are not touched here.
    ''' </summary>
    Private Sub CloudMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CloudMode.SelectedIndexChanged

        Select Case CloudMode.Text
            Case "OFF"
                FTPServer.Enabled = False
                FTPServerlabel.Enabled = False
                Label3.Enabled = False
                LastUpload.Enabled = False
                Label4.Enabled = False
                Label2.Enabled = False
                Label8.Enabled = False
                FWrUpdate.Enabled = False

            Case "MQTT Client"
                FTPServer.Enabled = True
                FTPServerlabel.Enabled = True
                Label3.Enabled = False
                LastUpload.Enabled = False
                Label4.Enabled = False
                Label2.Enabled = False
                Label8.Enabled = False
                FWrUpdate.Enabled = False

            Case "FTP Upload"
                FTPServer.Enabled = True
                FTPServerlabel.Enabled = True
                Label3.Enabled = True
                LastUpload.Enabled = True
                Label4.Enabled = True
                Label2.Enabled = True
                Label8.Enabled = True
                FWrUpdate.Enabled = True

            Case "Store & Collect"
                FTPServer.Enabled = False
                FTPServerlabel.Enabled = False
                Label3.Enabled = False
                LastUpload.Enabled = False
                Label4.Enabled = False
                Label2.Enabled = False
                Label8.Enabled = False
                FWrUpdate.Enabled = False

        End Select

    End Sub

    ''' <summary>
    ''' Shows the wait state, then starts both timers: TimerFTPTest re-sends status polls and
    ''' TimerGUIFTP decodes each reply. The Sleep then blocks the UI for half a second.
    ''' </summary>
    Private Sub FTPtest_Click(sender As Object, e As EventArgs) Handles FTPtest.Click
        FTPtest.BackColor = Color.Yellow
        FTPtest.Text = "Upload ..wait"

        TimerGUIFTP.Enabled = True
        TimerFTPTest.Enabled = True
        ForceFTPtest()
        System.Threading.Thread.Sleep(500)

    End Sub

    Private Sub TimerFTPTest_Tick(sender As Object, e As EventArgs) Handles TimerFTPTest.Tick
        CheckFTPtest()
    End Sub

    ''' <summary>
    ''' Fills LastUpload with the current UTC time minus two days, as whole Unix seconds.
    ''' TotalSeconds is rounded when it is converted to Long. Label7 is made visible here and hidden
    ''' again by the next read or write.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim utcNowMinusTwoDays As DateTime = DateTime.UtcNow.AddDays(-2)
        Dim unixEpochStart As DateTime = New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)
        Dim timeElapsedSinceUnixEpoch As TimeSpan = utcNowMinusTwoDays - unixEpochStart
        Dim secondsElapsedSinceUnixEpoch As Long = timeElapsedSinceUnixEpoch.TotalSeconds

        Dim lastUploadString As String = secondsElapsedSinceUnixEpoch.ToString()
        Console.WriteLine(lastUploadString)
        LastUpload.Text = lastUploadString
        Label6.Text = UnixToTime(lastUploadString)
        Label7.Visible = True

    End Sub
End Class
