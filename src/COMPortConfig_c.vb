Imports System.Threading


Public Class COMPortConfig_c

    ''' <summary>
    ''' Command codes are public fields rather than constants, so their values can be changed at run
    ''' time; HandlePaketReceived matches received Type values against them.
    ''' </summary>
    Public CMD_NOPAs As UInt16 = &H0
    Public CMD_OKAs As UInt16 = &H1

    Public CMD_NOK As UInt16 = &H2

    Public CMD_Write As UInt16 = &H57
    Public CMD_Read As UInt16 = &H52
    Public CMD_Header As UInt16 = &HAA55

    'Sub
    Public CMD_Echo As UInt16 = &H10
    Public CMD_NO_OP As UInt16 = &H11
    Public CMD_FW_VERSION As UInt16 = &H12
    Public CMD_Reboot As UInt16 = &H20
    Public CMD_DefaultConfig As UInt16 = &H24
    Public CMD_ForceFTP As UInt16 = &H30
    Public CMD_GeneralSettings = &H1000
    Public CMD_GlobalBlocks = &H1001

    Public CMD_FW_Data As UInt16 = &H1010
    Public CMD_FW_Update As UInt16 = &H1011

    Public CMD_AviConfSysLog As UInt16 = &H2000
    Public CMD_AviConfWifi As UInt16 = &H2010
    Public CMD_AviWifiSurvey As UInt16 = &H2011
    Public CMD_AviConfEth As UInt16 = &H2012

    Public CMD_SystemTime As UInt16 = &H2100
    Public CMD_SystemTimeOpt As UInt16 = &H2101
    Public CMD_IMUvalues As UInt16 = &H2102
    Public CMD_ADCvalues As UInt16 = &H2103
    Public CMD_SD2settings As UInt16 = &H2104
    Public CMD_CANsettings As UInt16 = &H2105
    Public CMD_IMUsettings As UInt16 = &H2106
    Public CMD_DWOsettings As UInt16 = &H2107
    Public CMD_ADCsettings As UInt16 = &H2108
    Public CMD_IOCNTRLsettings As UInt16 = &H2109
    Public CMD_CAN2settings As UInt16 = &H2110
    Public CMD_CLOUDsettings As UInt16 = &H2111
    Public CMD_SU3settings As UInt16 = &H2112
    Public CMD_MA20settings As UInt16 = &H2113
    Public CMD_MA20values As UInt16 = &H2114
    Public CMD_AnalogGeneric As UInt16 = &H2115
    Public CMD_IPendpoint As UInt16 = &H2116
    Public CMD_SerialGeneric As UInt16 = &H2117
    Public CMD_USBformat As UInt16 = &H2118
    Public CMD_USBtest As UInt16 = &H2119
    Public CMD_IXDETIXTiltStart As UInt16 = &H2120
    Public CMD_IXDETIXDriveInStart As UInt16 = &H2121
    Public CMD_CANGeneric As UInt16 = &H2122
    Public CMD_statistics As UInt16 = &H2123
    Public CMD_AviStatusWifi As UInt16 = &H2124
    Public CMD_IMU_CalStart As UInt16 = &H2125


    Public CMD_DataStorage As UInt16 = &H3100


    Public CMD_SysLogInfo As UInt16 = &H3001
    ''' <summary>
    ''' Marks "no command"; New stores it in sendCMD.Type.
    ''' </summary>
    Public CMD_NULL As UInt16 = &HFFFF

    ''' <summary>
    ''' Holds complete packets that are parsed but not yet dispatched. Handle_check_rs232_in fills
    ''' it and HandlePaketReceived empties it; both run from the ProcessPakets tick.
    ''' </summary>
    Public rCMDList As List(Of BinaryCMD_s)

    ''' <summary>
    ''' Holds raw received chunks in arrival order. Every access is taken under SyncObj.
    ''' </summary>
    Public inbuffer As List(Of Byte())

    ''' <summary>
    ''' States of the receive parser. HeaderL means 0xAA has been seen and the parser is waiting for
    ''' 0x55. The parser expects the frame AA 55, type (high byte first), length (high byte first),
    ''' Length data bytes, then CRC (high byte first).
    ''' </summary>
    Public Enum state_e
        Idle = 0
        HeaderL
        HeaderH
        TypeH
        TypeL
        LengthL
        LengthH
        Data
        CRCH
        CRCL
        WaitCLR
        Fail
    End Enum

    Private retCMD As BinaryCMD_s

    Private CMD As BinaryCMD_s
    Private sendCMD As BinaryCMD_s
    Dim ByteIn() As Byte = New Byte(255) {}
    ''' <summary>
    ''' The parser sets InProgress, Failure and Valid. SendCommand returns Failure when the port is
    ''' closed and SendCMDruning when a send is already in progress.
    ''' </summary>
    Public Enum bCMDStatus_e
        Empty = 0
        Failure = 1
        InProgress = 2
        Valid = 3
        ReadyToSend = 4
        SendOK = 5
        SendCMDruning = 6
    End Enum

    ''' <summary>
    ''' A value type. Adding it to a list copies the fields, but the copy shares the same Data array
    ''' reference.
    ''' </summary>
    Public Structure BinaryCMD_s
        Public Status As bCMDStatus_e
        Public Header As UInt16
        Public Type As UInt16
        Public Length As UInt16
        Public RW As Byte
        Public Data() As Byte
        Public CRC As UInt16
    End Structure
    Dim BytesReceived As Integer = 0

    Dim _form1 As Form1

    Dim SyncObj As Object

    ''' <summary>
    ''' Loads the saved COM port number into the text box, attaches the parse and dispatch handlers,
    ''' and creates the packet list, the chunk queue and the lock object.
    ''' </summary>
    Public Sub New(ByVal form1 As Form1)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _form1 = form1

        SerialPort.Text = form1.Config.COMPort

        AddHandler Me.PaketReceived, AddressOf Me.HandlePaketReceived
        AddHandler Me.SerialDataIn, AddressOf Me.Handle_check_rs232_in

        sendCMD.Type = CMD_NULL

        rCMDList = New List(Of BinaryCMD_s)
        inbuffer = New List(Of Byte())
        SyncObj = New Object()
    End Sub

#Region "Events"
    Public Event PaketReceived()

    Public Event SerialDataIn()

    Public Delegate Sub WriteTextDelegate(ByVal Target As Byte())

#End Region


    Private Sub OpenBT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBT1.Click

        'open ports
        OpenCOMPorts()

    End Sub
    Dim openThread As System.Threading.Thread
    Public openFinished As Boolean = False

    ''' <summary>
    ''' Set by SendCommand while it writes a frame, so that a second call made meanwhile returns at
    ''' once instead of interleaving bytes on the wire.
    ''' </summary>
    Public SendCMDRunning As Boolean

    ''' <summary>
    ''' Current parser state. It is kept in a field so that a frame split across several received
    ''' chunks or ticks continues where it stopped.
    ''' </summary>
    Public state As state_e = state_e.Idle

    ''' <summary>
    ''' When the port is already open, only the indicator colors are flashed. Otherwise the port is
    ''' configured, opened, and the first reads are started with fixed pauses between them.
    ''' </summary>
    Sub OpenCOMPorts()

        Dim OldTime As Date = Now

        ' Yellow for one second, then green, shows that the port is already open.
        If (SerialCOMPort.IsOpen) Then
            SerialPort.BackColor = Color.Yellow
            _form1.COMLabel.BackColor = Color.Yellow

            Application.DoEvents()
            System.Threading.Thread.Sleep(1000)

            SerialPort.BackColor = Color.LightGreen
            _form1.COMLabel.BackColor = Color.LightGreen
        Else


            SerialPort.BackColor = Color.Yellow
            _form1.COMLabel.BackColor = Color.Yellow
            Application.DoEvents()

            Try

                SerialCOMPort.Close()
                _form1.GeneralSetting.FWVersionRead.Text = "."
                _form1.Simple_Commands.FWVersionRead.Text = "."
                _form1.FW_connected_device = 0

                ' The separators are stripped so that "115.200" and "115,200" both parse as
                ' 115200. Text that is not numeric throws, and its message appears in Label2.
                Dim Baudstring As String = ComboBaud.Text
                Baudstring = Baudstring.Replace(".", "")
                Baudstring = Baudstring.Replace(",", "")
                SerialCOMPort.BaudRate = Convert.ToUInt32(Baudstring)
                SerialCOMPort.PortName = "COM" + SerialPort.Text
                SerialCOMPort.ReadTimeout = 2000
                SerialCOMPort.WriteTimeout = 2000
                SerialCOMPort.WriteBufferSize = 1024
                ' A threshold of 1 raises DataReceived as soon as any byte arrives, so chunks can
                ' be as small as one byte.
                SerialCOMPort.ReceivedBytesThreshold = 1

                SerialCOMPort.Open()
                ' Failures while writing the log are ignored so that logging cannot undo a
                ' successful open.
                Try
                    Form1.syslogwriter.WriteLine("")
                    Form1.syslogwriter.WriteLine("")
                    Form1.syslogwriter.WriteLine("Open connection to device: " + Date.Now.ToString("yyyy/MM/dd HH:mm:ss"))
                    Form1.syslogwriter.WriteLine("")
                Catch ex As Exception

                End Try
            Catch ex As Exception

                Label2.Text = ex.Message

            End Try

            If (SerialCOMPort.IsOpen) Then
                openFinished = True
                Label2.Text = "."
                _form1.Note.Text = ""
                ' The sleeps block the UI thread. Replies that arrive meanwhile are queued by
                ' BeginInvoke and parsed once the UI thread pumps messages again.
                System.Threading.Thread.Sleep(1000)
                _form1.Simple_Commands.FW_VERSION_Send()
                System.Threading.Thread.Sleep(1000)
                _form1.GeneralSetting.Read_GeneralSettings()

                System.Threading.Thread.Sleep(2000)
                _form1.GlobalHWSetting.Read_GlobalBlocksSettings()

            Else
                openFinished = False
                _form1.Note.Text = ""
            End If
            If (Not (SerialCOMPort.IsOpen)) Then
                Try

                Catch ex As Exception

                End Try
            End If
            SerialPort.BackColor = Color.LightGreen
            _form1.COMLabel.BackColor = Color.LightGreen
        End If
    End Sub

    Private Sub CloseBT12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseBT12.Click

        Try
            CloseCOMPorts()

            Form1.syslogwriter.WriteLine("")
            Form1.syslogwriter.WriteLine("Close connection to device: " + Date.Now.ToString("yyyy/MM/dd HH:mm:ss"))
            Form1.syslogwriter.WriteLine("")
            Form1.syslogwriter.WriteLine("")
            ConfigPasscode.BackColor = Color.White
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Resets the device state and UI fields, discards unread input and closes the port. Each step
    ''' is wrapped so that one failing step does not stop the rest.
    ''' </summary>
    Sub CloseCOMPorts()

        _form1.GeneralSetting.GlobalFctDevice = 0
        Try
            ' Detaches the two handlers that New attached.
            RemoveHandler Me.PaketReceived, AddressOf Me.HandlePaketReceived
            RemoveHandler Me.SerialDataIn, AddressOf Me.Handle_check_rs232_in

        Catch ex As Exception

        End Try

        Try
            SerialCOMPort.DiscardInBuffer()
        Catch ex As Exception

        End Try

        Try
            _form1.COMLabel.BackColor = Color.Red
            _form1.GeneralSetting.FWVersionRead.Text = "."
            _form1.GeneralSetting.DeviceName.Text = "."
            _form1.GeneralSetting.TreeView1.Visible = True
            Application.DoEvents()

            _form1.GeneralSetting.FWVersionRead.Text = "."
            _form1.Simple_Commands.FWVersionRead.Text = "."
            _form1.FW_connected_device = 0
            ' Moves the tree view back to the COM-Port page before the port is closed.
            Dim tempNode() As TreeNode = _form1.TreeView.Nodes.Find("COM-Port", True)
            _form1.TreeView.SelectedNode = tempNode(0)

            Application.DoEvents()
            SerialCOMPort.Close()

        Catch ex As Exception

            System.Console.WriteLine("RS232 close didn't work")
        End Try

        Try

        Catch ex As Exception

        End Try


        SerialPort.BackColor = Color.White
        _form1.COMLabel.BackColor = Color.White
        _form1.GeneralSetting.FWVersionRead.Text = "."
        _form1.GeneralSetting.DeviceName.Text = "."
        _form1.GeneralSetting.TreeView1.Visible = True

        _form1.FW_connected_device = 0
        openFinished = False
        _form1.Note.Text = ""

    End Sub

    Private Sub SerialPort_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles SerialPort.MaskInputRejected

        Form1.Config.COMPort = SerialPort.Text

    End Sub

    ''' <summary>
    ''' Writes one frame in this order: four zero bytes, Header, Type, Length (each high byte
    ''' first), the RW byte, Length bytes of Data, then CRC (high byte first). For example, Type
    ''' &amp;H2100 goes out as 21 00. The CRC is sent as supplied and none is computed here. The
    ''' reply arrives separately through the receive path. The returned status is Failure when the
    ''' port is closed, SendCMDruning when busy, and otherwise left at its default Empty. Write
    ''' exceptions are swallowed.
    ''' </summary>
    Function SendCommand(ByRef sendCMD As BinaryCMD_s) As BinaryCMD_s
        Dim TxBuffer(2) As Byte
        Dim BasT As Integer = 0
        Dim retCMD As BinaryCMD_s


        Dim RetDelay As Integer = 0

        ' This guard is a plain Boolean with no lock, so it protects only against re-entry on the
        ' same thread.
        If SendCMDRunning = True Then
            retCMD.Status = bCMDStatus_e.SendCMDruning
            Return retCMD
        End If
        SendCMDRunning = True

        If (SerialCOMPort.IsOpen) Then
            Try

                'clear any CR;LF or ; lying around
                TxBuffer(0) = 0
                TxBuffer(1) = 0

                SerialCOMPort.Write(TxBuffer, 0, 2)
                SerialCOMPort.Write(TxBuffer, 0, 2)

                'write header
                TxBuffer(0) = (sendCMD.Header >> 8) And &HFF
                TxBuffer(1) = sendCMD.Header And &HFF
                SerialCOMPort.Write(TxBuffer, 0, 2)
                'write type
                TxBuffer(0) = (sendCMD.Type >> 8) And &HFF
                TxBuffer(1) = sendCMD.Type And &HFF
                SerialCOMPort.Write(TxBuffer, 0, 2)

                'write length
                TxBuffer(0) = (sendCMD.Length >> 8) And &HFF
                TxBuffer(1) = sendCMD.Length And &HFF
                SerialCOMPort.Write(TxBuffer, 0, 2)

                'write read or write
                TxBuffer(0) = sendCMD.RW
                SerialCOMPort.Write(TxBuffer, 0, 1)
                'Write Data
                If (sendCMD.Length > 0) Then
                    ' Data must hold at least Length bytes, or Write throws and the rest of the
                    ' frame, including the CRC, is not sent.
                    SerialCOMPort.Write(sendCMD.Data, 0, sendCMD.Length)
                End If

                'write CRC
                TxBuffer(0) = (sendCMD.CRC >> 8) And &HFF
                TxBuffer(1) = sendCMD.CRC And &HFF
                SerialCOMPort.Write(TxBuffer, 0, 2)

            Catch ex As Exception

            End Try
        Else
            retCMD.Status = bCMDStatus_e.Failure
            SendCMDRunning = False
            Return (retCMD)
        End If

        SendCMDRunning = False


        Return (retCMD)

    End Function


    ''' <summary>
    ''' Runs on the serial port's worker thread. It reads everything available into a new array and
    ''' hands it to the UI thread with BeginInvoke, so inbuffer is filled on the same thread that
    ''' parses it.
    ''' </summary>
    Private Sub SerialCOMPort_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialCOMPort.DataReceived
        Dim ReadBytes As Integer
        Dim Readbuff() As Byte
        Try
            ReadBytes = SerialCOMPort.BytesToRead
            ' With zero bytes available this makes an empty array, which the parser loops over
            ' zero times.
            ReDim Readbuff(ReadBytes - 1)
            SerialCOMPort.Read(Readbuff, 0, ReadBytes)

            If Me.InvokeRequired Then
                Me.BeginInvoke(Sub() StoreSerialData(Readbuff))
            Else
                StoreSerialData(Readbuff)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends one chunk under SyncObj. The return value carries no information.
    ''' </summary>
    Function StoreSerialData(receivebuff As Byte()) As Object
        SyncLock SyncObj
            inbuffer.Add(receivebuff)
        End SyncLock
        Return (0)

    End Function

    ''' <summary>
    ''' Feeds queued chunks through the frame state machine. The locals are Static, so their values,
    ''' including the packet being built in CMD, survive between ticks. The local BytesReceived
    ''' hides the field of the same name.
    ''' </summary>
    Private Function Handle_check_rs232_in() As Object
        Static CMD As BinaryCMD_s
        Static Lstate As state_e
        Static byteval As Byte
        Static BytesReceived As Integer
        Static Bufflength As Integer
        Static READI As Integer
        Dim i As Integer

        Dim tbuffer As Byte()
        Dim cnt = inbuffer.Count
        ' Returns early when nothing is queued, without taking the lock.
        If (cnt = 0) Then
            Return 0
        End If

        SyncLock SyncObj
            Try

                ' Every waiting chunk is parsed, oldest first, so a reply is dispatched in the tick
                ' after it arrives even when a DoEvents loop gives only one tick per wait.
                Do While inbuffer.Count > 0
                    tbuffer = inbuffer(0)
                    Bufflength = tbuffer.Length

                    For READI = 0 To Bufflength - 1
                        byteval = tbuffer(READI)

                        Select Case state
                            Case state_e.Idle

                                ' In Idle, any byte other than 0xAA is dropped. This skips the
                                ' zero padding and any noise between frames.
                                If (byteval = &HAA) Then
                                    state = state_e.HeaderL
                                    CMD.Status = bCMDStatus_e.InProgress
                                    CMD.Header = byteval * 256
                                Else
                                    state = state_e.Idle
                                    CMD.Status = bCMDStatus_e.Failure
                                End If

                            Case state_e.HeaderL

                                If (byteval = &H55) Then
                                    state = state_e.TypeH
                                    CMD.Header = CMD.Header + byteval
                                Else
                                    state = state_e.Idle
                                    CMD.Status = bCMDStatus_e.Failure
                                End If

                            Case state_e.TypeH

                                Lstate = state_e.TypeH
                                state = state_e.TypeL
                                CMD.Type = byteval * 256


                            Case state_e.TypeL

                                state = state_e.LengthH
                                CMD.Type = CMD.Type + byteval


                            Case state_e.LengthH

                                state = state_e.LengthL
                                CMD.Length = byteval * 256


                            Case state_e.LengthL

                                CMD.Length = CMD.Length + byteval
                                BytesReceived = 0
                                ' A length over 1600 abandons the frame. The Fail state then
                                ' consumes the next byte and returns to Idle, and
                                ' resynchronisation needs a later AA 55.
                                If (CMD.Length > 1600) Then
                                    state = state_e.Fail
                                Else


                                    ' ReDim without Preserve gives each packet a new array, so
                                    ' packets already copied into rCMDList keep their own data.
                                    ' For example, Length 6 allocates indexes 0 to 6.
                                    ReDim CMD.Data(CMD.Length)
                                    If (CMD.Length > 0) Then
                                        state = state_e.Data
                                    Else
                                        ' With zero data bytes, the next byte is read as the high
                                        ' CRC byte.
                                        state = state_e.CRCH
                                    End If

                                End If
                            Case state_e.Data

                                If (CMD.Type = &H3001) Then
                                    If (byteval = &HAA) Or (byteval = &H55) Then
                                        byteval = byteval
                                    End If
                                End If
                                ' Data
                                CMD.Data(BytesReceived) = byteval
                                BytesReceived = BytesReceived + 1
                                ' Example: with Length 3, the bytes at offsets 0, 1 and 2 are
                                ' stored, BytesReceived reaches 3, and the next byte goes to CRCH.
                                If BytesReceived = CMD.Length Then
                                    state = state_e.CRCH
                                    BytesReceived = 0
                                End If

                            Case state_e.CRCH
                                state = state_e.CRCL
                                CMD.CRC = byteval * 256

                            ' The packet is marked Valid and queued as soon as the second CRC byte
                            ' arrives. The copy in rCMDList keeps this packet's Data array.
                            Case state_e.CRCL
                                Lstate = state_e.CRCL
                                state = state_e.Idle
                                CMD.CRC = CMD.CRC + byteval
                                CMD.Status = bCMDStatus_e.Valid
                                rCMDList.Add(CMD)
                                If (CMD.Type = CMD_AviConfSysLog) Then

                                    state = state
                                End If

                            Case state_e.Fail
                                state = state_e.Idle

                                Try

                                Catch ex As Exception

                                End Try
                        End Select

                    Next
                    i = i + 1
                    ' Remove finds the first element with the same array reference, which is the
                    ' chunk just read at index 0.
                    inbuffer.Remove(tbuffer)
                Loop
            Catch ex As Exception

            End Try



        End SyncLock


    End Function

    Dim numberOPPCmdoldStatemismatch As Integer = 0
    ''' <summary>
    ''' Passes each parsed packet, in arrival order, to the Form1 page that owns its Type. Types
    ''' with no Case are dropped. If a handler throws, the rest of that batch is also discarded by
    ''' the clearing below.
    ''' </summary>
    Function HandlePaketReceived() As Object
        Dim b As BinaryCMD_s
        Try


            For Each b In rCMDList

                Select Case b.Type
                    Case CMD_NO_OP
                        ' A NO_OP answer gives COMTimer three more ticks before it treats the link
                        ' as dead.
                        _form1.ComPortConfig.keep_alive_ok = 3
                        _form1.Simple_Commands.NOP_Answer(b)

                    Case CMD_FW_VERSION
                        _form1.Simple_Commands.FW_VERSION_Answer(b)

                    Case CMD_GeneralSettings
                        _form1.GeneralSetting.AviGeneralSettings_Answer(b)

                    Case CMD_GlobalBlocks
                        _form1.GlobalHWSetting.AviGlobalBlocks_Answer(b)

                    Case CMD_AviWifiSurvey
                        _form1.WiFiSettings.WriteSCanOut(b.Data)

                    Case CMD_AviConfWifi
                        _form1.WiFiSettings.AviWiFiConf_Answer(b)

                    Case CMD_AviStatusWifi
                        _form1.WiFiSettings.AviShowAnswerHandlerStatus(b)

                    Case CMD_AviConfEth
                        _form1.EthSettings.AviEthConf_Answer(b)

                    Case CMD_CLOUDsettings
                        _form1.CloudSettings.AviCloudConf_Answer(b)

                    Case CMD_ForceFTP
                        _form1.CloudSettings.AviCloudConf_AnswerFTP(b)

                    Case CMD_Echo
                        _form1.Simple_Commands.ECHO_Answer(b)

                    Case CMD_SystemTime
                        _form1.TimeAndDate.SystemTime_Answer(b)

                    Case CMD_SystemTimeOpt
                        _form1.TimeAndDate.CONFIG_Answer(b)

                    Case CMD_AviConfSysLog
                        _form1.System_Log.AviConfSysLog_Answer(b)

                    Case CMD_FW_Data
                        ' Firmware update replies are only stored, for the update page to pick up.
                        ' They are not passed to a handler here.
                        _form1.FWUpdate.returnCMD = b
                    Case CMD_FW_Update
                        _form1.FWUpdate.returnCMD = b

                    Case CMD_DWOsettings
                        _form1.IXDETIXLogger.AviIXDETIX_Answer(b)

                    Case CMD_IXDETIXTiltStart
                        _form1.IXDETIXLogger.AviIXDETIXTilt_Answer(b)

                    Case CMD_IOCNTRLsettings
                        _form1.Digital_IO.AviIOCntrl_Answer(b)

                    Case CMD_SysLogInfo
                        _form1.WriteShellOut(b.Data)

                    Case CMD_AviWifiSurvey
                        _form1.WiFiSettings.WriteSCanOut(b.Data)

                    Case CMD_IMUvalues
                        _form1.IMUSettings.IMUval_Answer(b)

                    Case CMD_ADCvalues
                        _form1.ADCSettings.ADCval_Answer(b)

                    Case CMD_MA20values
                        _form1.MA20_4.MA20val_Answer(b)

                    Case CMD_SD2settings
                        _form1.RS232_1.AviRS232_1_Answer(b)

                    Case CMD_SU3settings
                        _form1.RS232_2.AviRS232_2_Answer(b)

                    Case CMD_CANsettings
                        _form1.CAN_1.AviCAN_1_Answer(b)

                    Case CMD_CAN2settings
                        _form1.CAN_2.AviCAN_Answer(b)

                    Case CMD_IMUsettings
                        _form1.IMUSettings.AviIMUSettings_Answer(b)

                    Case CMD_ADCsettings
                        _form1.ADCSettings.AviADCSettings_Answer(b)

                    Case CMD_MA20settings
                        _form1.MA20_4.AviMA20Settings_Answer(b)

                    Case CMD_AnalogGeneric
                        _form1.AnalogGeneric.Read_Answer(b)

                    Case CMD_IPendpoint
                        _form1.IPendpoint.Settings_Answer(b)

                    Case CMD_SerialGeneric
                        _form1.SerialGeneric.Settings_Answer(b)

                    Case CMD_CANGeneric
                        _form1.CANGeneric.Settings_Answer(b)

                    Case CMD_statistics
                        _form1.DeviceControl.AviStats_Answer(b)

                    Case CMD_DataStorage
                        _form1.USBstick.Settings_Answer(b)
                End Select

            Next
        Catch ex As Exception
            Console.Write("Exeption ")

        Finally
            ' Cleared also when a handler throws, so no command is dispatched a second time.
            rCMDList.Clear()
        End Try

        Return (0)
    End Function




    ''' <summary>
    ''' Reads a 16-bit little-endian value from Data(4) and Data(5). For example, 02 01 gives 258.
    ''' Data must have at least six elements.
    ''' </summary>
    Function CheckVersion(ByRef CMD As BinaryCMD_s) As Integer
        Dim value As Object
        value = CMD.Data(4)
        value = value + (CMD.Data(5) * 256)
        Return (value)
    End Function
    ''' <summary>
    ''' True only when the first four data bytes are ASCII "AVCW". A Data array that is too short or
    ''' missing makes the indexing throw, and the result is False.
    ''' </summary>
    Function CheckFingerPrint(ByRef CMD As BinaryCMD_s) As Boolean
        Try

            If ((CMD.Data(0) = Asc("A")) And (CMD.Data(1) = Asc("V")) And (CMD.Data(2) = Asc("C")) And (CMD.Data(3) = Asc("W"))) Then

                Return True

            End If

            Return False
        Catch ex As Exception

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads a 16-bit little-endian value at position and then moves position forward by 4, so each
    ''' entry takes a 4-byte slot of which only the low two bytes are read. For example, position 6
    ''' with bytes 34 12 returns &amp;H1234 and leaves position at 10. An index out of range returns
    ''' 0 and leaves position unchanged.
    ''' </summary>
    Function get_sub_entry(ByRef CMD As BinaryCMD_s, ByRef position As Integer) As UInt16
        Dim testvalue As UInt16


        Try
            testvalue = (CMD.Data(position))
            testvalue = testvalue + CMD.Data(position + 1) * 256
            position = position + 4

        Catch ex As Exception

            Return 0
        End Try
        Return testvalue

    End Function


    ''' <summary>
    ''' Writes the "AVCW" marker that CheckFingerPrint tests for into bytes 0 to 3, and returns the
    ''' 4 bytes used so the caller can advance its offset.
    ''' </summary>
    Function SetFingerPrint(ByRef CMD As BinaryCMD_s) As Integer
        CMD.Data(0) = Asc("A")
        CMD.Data(1) = Asc("V")
        CMD.Data(2) = Asc("C")
        CMD.Data(3) = Asc("W")
        Return (4)

    End Function
    ''' <summary>
    ''' Stores the version little-endian in bytes 4 and 5, the slots CheckVersion reads. For
    ''' example, 258 is stored as 02 01.
    ''' </summary>
    Function SetVersion(ByRef CMD As BinaryCMD_s, ByVal version As Integer) As Integer

        CMD.Data(4) = version And &HFF
        version = version >> 8
        CMD.Data(5) = version And &HFF

        Return (2)
    End Function

    ''' <summary>
    ''' Writes the value little-endian at n and n+1. Because n is ByVal, the caller's index does not
    ''' move, and the caller adds the returned 2 itself. A negative value is written as two's
    ''' complement, so -2 becomes FE FF.
    ''' </summary>
    Function SetInt16(ByRef CMD As BinaryCMD_s, ByVal int16val As Integer, ByVal n As Integer) As Integer

        CMD.Data(n) = int16val And &HFF
        n = n + 1
        int16val = int16val >> 8
        CMD.Data(n) = int16val And &HFF
        n = n + 1

        Return (2)
    End Function

    ''' <summary>
    ''' Copies each character as one byte, using Asc, starting at startptr. A zero byte follows only
    ''' when the text is shorter than maxlen. The return value is always maxlen, so the caller
    ''' advances by the fixed field width. For example, "ab" with maxlen 8 at 10 writes 61 62 00 to
    ''' indexes 10 to 12 and returns 8. Text longer than 101 characters overruns the local buffer
    ''' and throws.
    ''' </summary>
    Function SetString(ByRef cmd As BinaryCMD_s, ByVal text As String, ByVal maxlen As Integer, ByVal startptr As Integer) As Integer

        Dim byteText As New System.Text.ASCIIEncoding()
        Dim data(100) As Byte

        Dim ptr As Integer
        Dim tlen As Integer
        Dim byteText1 As New System.Text.ASCIIEncoding()

        tlen = text.Length
        For ptr = 1 To tlen
            data(ptr - 1) = Asc(Mid(text, ptr, 1))
        Next
        Dim sendlen As Integer
        sendlen = text.Length

        For ptr = startptr To startptr + sendlen - 1
            cmd.Data(ptr) = data(ptr - startptr)
        Next

        If (sendlen < maxlen) Then
            cmd.Data(startptr + sendlen) = 0
        End If

        Return maxlen

    End Function
    ''' <summary>
    ''' Returns 1 whenever the port is open, even if the write throws (the failure is only logged),
    ''' and -1 when the port is closed.
    ''' </summary>
    Function SendByte(ByRef CMD As Byte) As Integer
        Dim TxBuffer(1) As Byte
        Dim BasT As Integer = 0


        TxBuffer(0) = CMD
        If (SerialCOMPort.IsOpen) Then
            Try
                SerialCOMPort.Write(TxBuffer, 0, 1)

            Catch ex As Exception
                Console.WriteLine("failed sendbyte")
            End Try

            Return (1)
        Else
            Return (-1)
        End If

    End Function

    ''' <summary>
    ''' Link watchdog counter. A NO_OP answer sets it to 3, COMTimer counts it down, and it is also
    ''' set to 3 after each reconnect attempt.
    ''' </summary>
    Public keep_alive_ok As Integer


    ''' <summary>
    ''' Acts only while auto-connect is checked. An open port whose counter has reached 0 is closed.
    ''' Otherwise the counter drops by one per tick, so after the last answer the ticks go 3, 2, 1,
    ''' 0 and the port closes on the following tick. A closed port triggers a reconnect attempt.
    ''' </summary>
    Private Sub COMTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMTimer.Tick
        Static StartupTime As Boolean = True
        Dim RemovedPort As Boolean = False

        Try
            If COMAutoCon.Checked Then
                If (SerialCOMPort.IsOpen) Then

                    If (keep_alive_ok = 0) Then
                        'serial port not giving answers close (com-error...)
                        SerialCOMPort.Close()
                        RemovedPort = True

                    Else
                        ' On the first healthy tick after an open, the tree view jumps to the
                        ' General Settings page. StartupTime is set back to True when the port is
                        ' removed, so this happens again after the next reconnect.
                        If StartupTime = True Then
                            StartupTime = False
                            Dim tempNode() As TreeNode = Form1.TreeView.Nodes.Find("GeneralSettings", True)
                            Form1.TreeView.SelectedNode = tempNode(0)

                        End If

                        'Serial port was started and working normal
                        If (keep_alive_ok > 0) Then
                            keep_alive_ok -= 1
                        End If


                    End If

                Else
                    'serial port not open try to open it....
                    OpenCOMPorts()

                    keep_alive_ok = 3


                End If
            End If

        Catch ex As Exception
            SerialCOMPort.Close()
            RemovedPort = True
        End Try
        Try

            ' After the watchdog or an exception has closed the port, the tree view is returned to
            ' the COM-Port page.
            If (RemovedPort = True) Then
                Dim tempNode() As TreeNode = Form1.TreeView.Nodes.Find("COM-Port", True)
                Form1.TreeView.SelectedNode = tempNode(0)
                StartupTime = True
                openThread.Abort()
            End If

        Catch ex As Exception

        End Try

        ' While the port is closed, every tick resets the indicators and device fields.
        If (SerialCOMPort.IsOpen) Then
        Else
            SerialPort.BackColor = Color.White
            _form1.COMLabel.BackColor = Color.Transparent
            _form1.GeneralSetting.FWVersionRead.Text = "."
            _form1.GeneralSetting.DeviceName.Text = "."
            _form1.GeneralSetting.TreeView1.Visible = True

            _form1.FW_connected_device = 0

        End If
    End Sub


    ''' <summary>
    ''' Parsing runs before dispatch, so packets completed in this tick are handled in the same
    ''' tick. The static Busy flag skips a tick that re-enters while the previous one is still
    ''' running, which can happen when code it calls pumps messages with Application.DoEvents.
    ''' </summary>
    Private Sub ProcessPakets_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessPakets.Tick
        Static Busy As Boolean = False
        If Busy = True Then
            Exit Sub
        Else
            Busy = True
        End If
        Handle_check_rs232_in()
        HandlePaketReceived()
        Busy = False
    End Sub

    ''' <summary>
    ''' Sends a NO_OP by hand. A reply refills keep_alive_ok through HandlePaketReceived. Busy
    ''' blocks re-entry during the send.
    ''' </summary>
    Private Sub Check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check.Click
        Static Busy As Boolean = False
        If Busy = True Then
            Exit Sub
        Else
            Busy = True
        End If

        Form1.Simple_Commands.NOP_Send()
        Busy = False
    End Sub

    ''' <summary>
    ''' Shows the passcode when the box is checked and masks it with '*' otherwise.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            ConfigPasscode.PasswordChar = ""
        Else
            ConfigPasscode.PasswordChar = "*"
        End If
    End Sub

    ''' <summary>
    ''' Saves the typed port number to the configuration whenever the mouse leaves the box.
    ''' </summary>
    Private Sub SerialPort_MouseLeave(sender As Object, e As EventArgs) Handles SerialPort.MouseLeave
        Form1.Config.COMPort = SerialPort.Text
    End Sub
End Class
