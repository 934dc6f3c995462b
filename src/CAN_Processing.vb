' Reads and writes a connected device's generic CAN processing settings for two buses (CAN0 shown
' in the "A" controls, CAN1 in the "B" controls) as 16-bit codes over Form1's ComPortConfig
' command link. Read_Settings sends an empty read request and starts TimerGUI. Settings_Answer
' stores a reply in localCMD, and each timer tick hands localCMD to AviShowAnswerHandler, which
' decodes the codes into the eight combo boxes and stops the timer. WriteConfig_Click does the
' reverse: it makes each endpoint agree with its format, encodes the selections into a 44-byte
' write payload, sends it and restarts the timer. localCMD is the shared state and is cleared
' before every request, so the tick handler does nothing until a new reply is stored.
Imports System.Windows
Imports System.Text
Imports System.Threading

Public Class CAN_Processing
    ''' <summary>
    ''' AviShowAnswerHandler declares its own local version, so its version check does not set this
    ''' field.
    ''' </summary>
    Public version As Integer
    ''' <summary>
    ''' Latest reply. While its Data is Nothing, the tick handler returns -1 at once and the timer
    ''' keeps polling.
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s
    Dim _form1 As Form1

    Public Sub New(form1 As Form1)
        InitializeComponent()
        _form1 = form1
    End Sub

    ''' <summary>
    ''' Called when this form is shown. It resets the headline, which may still hold a red warning,
    ''' and always starts a fresh read.
    ''' </summary>
    Public Sub FormSelected()
        headline.Text = "Generic CAN data processing"
        headline.ForeColor = System.Drawing.Color.FromName("ButtonShadow")
        Read_Settings()
    End Sub

    ''' <summary>
    ''' Always returns 0. Any exception while building or sending is swallowed, so the timer started
    ''' below keeps ticking with an empty localCMD.
    ''' </summary>
    Public Function Read_Settings() As Object
        Dim ASCII As Encoding = New ASCIIEncoding()
        Dim flags(100) As Byte

        Dim CMD As New FormatCom_c.return_s
        ' Cleared before sending, so a stale reply from an earlier request cannot be decoded as
        ' the answer to this one.
        localCMD = Nothing

        ' Polling starts before the send, and AviShowAnswerHandler is what switches it off again.
        TimerGUI.Enabled = True


        Try
            With CMD
                .command.Data = New Byte(1) {}
                .flag = New Byte(8) {}
                ' Yellow marks a read in progress. AviShowAnswerHandler sets it back to
                ' transparent.
                ReadConfig.BackColor = Color.Yellow
                .command.Header = My.Forms.Form1.ComPortConfig.CMD_Header
                .command.Type = My.Forms.Form1.ComPortConfig.CMD_CANGeneric

                .command.Length = 0
                .n = 0
                .command.RW = AscW("R")
                .n += 1
                .command.CRC = 0
            End With

            ' The controls are filled from localCMD, not from the value returned here.
            CMD.command = My.Forms.Form1.ComPortConfig.SendCommand(CMD.command)

        Catch ex As Exception

        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Keeps the reply for the next TimerGUI tick. No result is set, so the function returns its
    ''' type's default value.
    ''' </summary>
    Public Function Settings_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        localCMD = CMD
    End Function

    ''' <summary>
    ''' On every tick the stored reply goes to the decoder until one arrives and the decoder stops
    ''' the timer.
    ''' </summary>
    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick
        AviShowAnswerHandler(localCMD)
    End Sub

    ''' <summary>
    ''' The guard tests localCMD while decoding uses CMD, and the two are the same value when called
    ''' from the tick. Each field is a UInt16 read with BitConverter in the machine's byte order.
    ''' CAN0 uses offsets 8, 10, 16 and 18, and CAN1 uses 24, 26, 32 and 34. Any code not listed
    ''' shows "undefined".
    ''' </summary>
    Public Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As Object
        Dim ASCII As Encoding = New ASCIIEncoding()
        Dim b As Byte
        Dim u16 As UInt16
        Dim [double] As Double
        Dim knownLayout As Boolean = True

        If IsNothing(localCMD.Data) Then
            Return -1
        End If

        ' If the fingerprint fails, no control is changed, but the timer is still stopped below
        ' and WriteConfig is re-enabled, because knownLayout stays True.
        If _form1.ComPortConfig.CheckFingerPrint(CMD) = True Then
            Dim version As Integer
            version = _form1.ComPortConfig.CheckVersion(CMD)
            ' Only layout version 1 is known. For any other version the fields are still decoded,
            ' but knownLayout = False keeps WriteConfig disabled when the handler finishes.
            If version = 1 Then
            Else
                headline.Text = "Please update this PC Software." & vbCrLf & "Can not read/write this configuration"
                headline.ForeColor = Color.Red
                WriteConfig.Enabled = False
                knownLayout = False
            End If

            ' The UInt16 is widened into a Double, and the cases compare numerically. Example:
            ' bytes 06 10 at offset 8 read as &H1006 = 4102, which shows "Generic file (A)".
            [double] = BitConverter.ToUInt16(CMD.Data, 8) 'Storage endpoint of CAN0
            Select Case [double]
                Case 1
                    FileEndpointA.Text = "Off"
                Case 4102
                    FileEndpointA.Text = "Generic file (A)"
                Case 4104
                    FileEndpointA.Text = "Generic file (B)"
                Case Else
                    FileEndpointA.Text = "undefined"
            End Select

            [double] = BitConverter.ToUInt16(CMD.Data, 10) 'Format of logging of CAN0
            Select Case [double]
                Case 1
                    StorageFormatA.Text = "Off"
                Case 2
                    StorageFormatA.Text = "Text (CSV) data"
                Case 3
                    StorageFormatA.Text = "Vector (ASC) format"
                Case Else
                    StorageFormatA.Text = "undefined"
            End Select

            [double] = BitConverter.ToUInt16(CMD.Data, 16) 'Network endpoint of CAN0
            Select Case [double]
                Case 1
                    NetEndpointA.Text = "Off"
                Case 4105
                    NetEndpointA.Text = "Network (IP)"
                Case Else
                    NetEndpointA.Text = "undefined"
            End Select

            [double] = BitConverter.ToUInt16(CMD.Data, 18) 'Format of networking of CAN0
            Select Case [double]
                Case 1
                    NetworkStrA.Text = "Off"
                Case 2
                    NetworkStrA.Text = "Binary data (2.0)"
                Case Else
                    NetworkStrA.Text = "undefined"
            End Select

            ' The CAN1 block repeats the CAN0 block exactly 16 bytes later, with the same codes
            ' and meanings.
            [double] = BitConverter.ToUInt16(CMD.Data, 24) 'Storage endpoint of CAN1
            Select Case [double]
                Case 1
                    FileEndpointB.Text = "Off"
                Case 4102
                    FileEndpointB.Text = "Generic file (A)"
                Case 4104
                    FileEndpointB.Text = "Generic file (B)"
                Case Else
                    FileEndpointB.Text = "undefined"
            End Select

            [double] = BitConverter.ToUInt16(CMD.Data, 26) 'Format of logging of CAN1
            Select Case [double]
                Case 1
                    StorageFormatB.Text = "Off"
                Case 2
                    StorageFormatB.Text = "Text (CSV) data"
                Case 3
                    StorageFormatB.Text = "Vector (ASC) format"
                Case Else
                    StorageFormatB.Text = "undefined"
            End Select

            [double] = BitConverter.ToUInt16(CMD.Data, 32) 'Network endpoint of CAN1
            Select Case [double]
                Case 1
                    NetEndpointB.Text = "Off"
                Case 4105
                    NetEndpointB.Text = "Network (IP)"
                Case Else
                    NetEndpointB.Text = "undefined"
            End Select

            [double] = BitConverter.ToUInt16(CMD.Data, 34) 'Format of networking of CAN1
            Select Case [double]
                Case 1
                    NetworkStrB.Text = "Off"
                Case 2
                    NetworkStrB.Text = "Binary data (2.0)"
                Case Else
                    NetworkStrB.Text = "undefined"
            End Select

        End If


        ' Polling ends here whether or not the reply passed the fingerprint check.
        TimerGUI.Enabled = False
        ReadConfig.BackColor = Color.Transparent
        WriteConfig.BackColor = Color.Transparent
        WriteConfig.Enabled = knownLayout
        Return CMD


    End Function

    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click
        Dim flags(100) As Byte
        Dim ASCII As Encoding = New ASCIIEncoding()
        Dim _IDtoAccept As UInteger
        Dim CMD As New FormatCom_c.return_s
        Dim _SendValue As UInt16
        Dim ASCII_local As Encoding = New ASCIIEncoding()

        ' Clearing the reply and restarting the timer lets the device's answer to this write be
        ' decoded and shown just like a read.
        localCMD = Nothing
        TimerGUI.Enabled = True


        Try
            With CMD
                ' The 501-byte buffer is larger than the declared Length of 44 and leaves room for
                ' the fields written at offset .n.
                .command.Data = New Byte(500) {}
                .flag = New Byte(8) {}

                ' A storage format without a file endpoint gets the default endpoint for its bus,
                ' and format "Off" forces the endpoint off. Bus A gets both rules for file and
                ' network, but bus B only gets the file-endpoint default.
                If FileEndpointA.Text = "Off" And StorageFormatA.Text <> "Off" Then
                    FileEndpointA.Text = "Generic file (A)"
                End If
                If StorageFormatA.Text = "Off" Then
                    FileEndpointA.Text = "Off"
                End If

                If FileEndpointB.Text = "Off" And StorageFormatB.Text <> "Off" Then
                    FileEndpointB.Text = "Generic file (B)"
                End If
                If NetEndpointA.Text = "Off" And NetworkStrA.Text <> "Off" Then
                    NetEndpointA.Text = "Network (IP)"
                End If
                If NetworkStrA.Text = "Off" Then
                    NetEndpointA.Text = "Off"
                End If

                .command.Header = My.Forms.Form1.ComPortConfig.CMD_Header
                .command.Type = My.Forms.Form1.ComPortConfig.CMD_CANGeneric
                .command.Length = 44
                .command.RW = AscW("W")
                .n = 0

                ' The results of these helpers are added to .n, which is the write offset for
                ' every field that follows.
                .n += _form1.ComPortConfig.SetFingerPrint(.command)
                .n += _form1.ComPortConfig.SetVersion(.command, 1)

                ' This &H1017 value is placed in front of the per-bus fields.
                .n += _form1.ComPortConfig.SetInt16(.command, &H1017, .n) ' Configure both BC CAN buses

                ' These mappings are the reverse of the decoding in AviShowAnswerHandler. Text
                ' matching no case is sent as 0, which the decoder would show as "undefined".
                Select Case FileEndpointA.Text
                    Case "Off"
                        _SendValue = 1
                    Case "Generic file (A)"
                        _SendValue = &H1006
                    Case "Generic file (B)"
                        _SendValue = &H1008
                    Case Else
                        _SendValue = 0
                End Select
                ' Each code takes two bytes in BitConverter's byte order, copied at .n, and .n
                ' then advances by 2.
                Array.ConstrainedCopy(BitConverter.GetBytes(_SendValue), 0, CMD.command.Data, .n, 2)
                .n += 2

                Select Case StorageFormatA.Text
                    Case "Off"
                        _SendValue = 1
                    Case "Text (CSV) data"
                        _SendValue = 2
                    Case "Vector (ASC) format"
                        _SendValue = 3
                    Case Else
                        _SendValue = 0
                End Select
                Array.ConstrainedCopy(BitConverter.GetBytes(_SendValue), 0, CMD.command.Data, .n, 2)
                .n += 2
                ' Skips 4 bytes, matching the gap between offsets 12 and 16 in the layout
                ' AviShowAnswerHandler reads. The skips further down match the gaps before offsets
                ' 24 and 32.
                .n += 4

                Select Case NetEndpointA.Text
                    Case "Off"
                        _SendValue = 1
                    Case "Network (IP)"
                        _SendValue = &H1009
                    Case Else
                        _SendValue = 0
                End Select
                Array.ConstrainedCopy(BitConverter.GetBytes(_SendValue), 0, CMD.command.Data, .n, 2)
                .n += 2

                Select Case NetworkStrA.Text
                    Case "Off"
                        _SendValue = 1
                    Case "Binary data (2.0)"
                        _SendValue = 2
                    Case Else
                        _SendValue = 0
                End Select
                Array.ConstrainedCopy(BitConverter.GetBytes(_SendValue), 0, CMD.command.Data, .n, 2)
                .n += 2

                .n += 4

                Select Case FileEndpointB.Text
                    Case "Off"
                        _SendValue = 1
                    Case "Generic file (A)"
                        _SendValue = &H1006
                    Case "Generic file (B)"
                        _SendValue = &H1008
                    Case Else
                        _SendValue = 0
                End Select
                Array.ConstrainedCopy(BitConverter.GetBytes(_SendValue), 0, CMD.command.Data, .n, 2)
                .n += 2

                Select Case StorageFormatB.Text
                    Case "Off"
                        _SendValue = 1
                    Case "Text (CSV) data"
                        _SendValue = 2
                    Case "Vector (ASC) format"
                        _SendValue = 3
                    Case Else
                        _SendValue = 0
                End Select
                Array.ConstrainedCopy(BitConverter.GetBytes(_SendValue), 0, CMD.command.Data, .n, 2)
                .n += 2
                .n += 4

                Select Case NetEndpointB.Text
                    Case "Off"
                        _SendValue = 1
                    Case "Network (IP)"
                        _SendValue = &H1009
                    Case Else
                        _SendValue = 0
                End Select
                Array.ConstrainedCopy(BitConverter.GetBytes(_SendValue), 0, CMD.command.Data, .n, 2)
                .n += 2

                Select Case NetworkStrB.Text
                    Case "Off"
                        _SendValue = 1
                    Case "Binary data (2.0)"
                        _SendValue = 2
                    Case Else
                        _SendValue = 0
                End Select
                Array.ConstrainedCopy(BitConverter.GetBytes(_SendValue), 0, CMD.command.Data, .n, 2)
                .n += 2

                .command.CRC = 0
            End With

            CMD.command = My.Forms.Form1.ComPortConfig.SendCommand(CMD.command)

            ' Yellow marks a pending write. AviShowAnswerHandler sets it back to transparent when
            ' it handles the reply.
            WriteConfig.BackColor = Color.Yellow

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click
        Read_Settings()
    End Sub

    ''' <summary>
    ''' Every change resets the headline. Choosing the ASC format on a device reporting firmware 2.2
    ''' or lower switches the choice back to "Off" and disables writing. Thread.Sleep blocks the UI
    ''' thread for 100 ms first.
    ''' </summary>
    Private Sub StorageFormatA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StorageFormatA.SelectedIndexChanged
        Label11.Text = " "
        headline.Text = "Generic CAN data processing"
        headline.ForeColor = System.Drawing.Color.FromName("ButtonShadow")
        If StorageFormatA.Text = "Vector (ASC) format" Then
            ' The trademark note is only shown while the ASC format is selected.
            Label11.Text = "(R) Vector Trademark"
            If _form1.FW_connected_device <= 2.2 Then
                Thread.Sleep(100)
                StorageFormatA.Text = "Off"
                headline.Text = "Please upgrade device firmware for this option"
                headline.ForeColor = Color.Red
                WriteConfig.Enabled = False
            Else

            End If
        Else
            Label11.Text = ""
        End If
    End Sub

    Private Sub FileEndpointA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FileEndpointA.SelectedIndexChanged

    End Sub


End Class
