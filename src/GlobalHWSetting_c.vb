''' <summary>
''' Shows and edits the device's global block settings, the flags that switch interfaces and modules
''' on or off, as checkboxes and radio buttons. A read sends a request and starts TimerGUI.
''' AviGlobalBlocks_Answer stores the reply in localCMD, and each tick runs AviShowAnswerHandler,
''' which waits until localCMD holds data. It then decodes the bytes into the controls, stops the
''' timer and adds or removes matching pages in the main form's tree. A write packs the controls
''' back in the same byte order, and the connected firmware version decides which trailing fields
''' are enabled, read or sent.
''' </summary>
Public Class GlobalHWSetting_c

    ''' <summary>
    ''' Owning main form; supplies the firmware version, logger selection, COM configuration,
    ''' navigation tree and note text.
    ''' </summary>
    Dim _form1 As Form1
    Public Sub New(form1 As Form1)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _form1 = form1


    End Sub

    ''' <summary>
    ''' Called when the page is shown. It requests the current settings, then enables or disables
    ''' controls by logger type and connected firmware version. Controls gated by firmware are also
    ''' unchecked when disabled; controls gated by logger type keep their checked state.
    ''' </summary>
    Public Sub FormSelected()

        Call Read_GlobalBlocksSettings()

        LAN_ENC.Enabled = True ' must reset - otherwise not selectable by form change when disabled
        MobileData.Enabled = True
        Me.RS232_2.Enabled = True
        ADConverter2.Enabled = True
        ' For the one logger selection compared here, the LAN, mobile data, second RS232 and
        ' second ADC options cannot be changed.
        If _form1.GeneralSetting.SelectedLogger.Text = "4.0 IXDETIX Logger" Then
            LAN_ENC.Enabled = False
            MobileData.Enabled = False
            Me.RS232_2.Enabled = False
            ADConverter2.Enabled = False
        End If

        ' Thresholds 2.22, 2.45 and 2.52 are the same ones the read and write paths use to decide
        ' which trailing bytes exist. For example, firmware 2.40 enables MotionSenseExt but
        ' disables RS232_3, RS232_4, MotionHighG and ADS131MO4.
        If _form1.FW_connected_device < 2.22 Then
            MotionSenseExt.Enabled = False
            MotionSenseExt.Checked = False

        Else
            MotionSenseExt.Enabled = True

        End If

        If _form1.FW_connected_device < 2.45 Then
            RS232_3.Enabled = False
            RS232_3.Checked = False
            RS232_4.Enabled = False
            RS232_4.Checked = False
        Else
            RS232_3.Enabled = True
            RS232_4.Enabled = True
        End If

        If _form1.FW_connected_device < 2.52 Then
            MotionHighG.Enabled = False
            MotionHighG.Checked = False
            ADS131MO4.Enabled = False
            ADS131MO4.Checked = False
        Else
            MotionHighG.Enabled = True
            ADS131MO4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Sends a read request for the global blocks and returns at once; TimerGUI polling picks up
    ''' the answer later. Always returns 0, and any exception from building or sending is swallowed.
    ''' </summary>
    Public Function Read_GlobalBlocksSettings()
        Dim instance As FormatCom_c.return_s
        Dim encoding As New System.Text.ASCIIEncoding
        Dim byteReturnOrdered(100) As Byte
        ' The timer starts before the request goes out; only AviShowAnswerHandler stops it, after
        ' its null check passes.
        TimerGUI.Enabled = True

        Try
            instance.command.Data = New Byte(1) {}
            instance.flag = New Byte(8) {}

            ' A new struct leaves Data as Nothing, so AviShowAnswerHandler returns early on every
            ' tick until a reply is stored.
            localCMD = New COMPortConfig_c.BinaryCMD_s

            ' Yellow marks a pending read; AviShowAnswerHandler resets it to transparent.
            ReadConfig.BackColor = Color.Yellow

            instance.command.Header = Form1.ComPortConfig.CMD_Header
            instance.command.Type = Form1.ComPortConfig.CMD_GlobalBlocks
            ' A read carries no payload, so Length is 0 and only a 2-byte Data buffer is
            ' allocated.
            instance.command.Length = 0
            instance.n = 0

            instance.command.RW = Form1.ComPortConfig.CMD_Read
            instance.n += 1

            instance.command.CRC = 0
            instance.command = Form1.ComPortConfig.SendCommand(instance.command) ' send command


        Catch ex As Exception
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Polls the most recently stored reply on each tick.
    ''' </summary>
    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick
        Call AviShowAnswerHandler(localCMD)
    End Sub
    ''' <summary>
    ''' Hand-off between the reply callback and the timer: cleared before each read or write, filled
    ''' by AviGlobalBlocks_Answer.
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s
    ''' <summary>
    ''' Raw value of Data(19) from the last decoded reply, the same byte that sets MotionSense.
    ''' </summary>
    Public IMUtype As Integer
    ''' <summary>
    ''' Only stores the reply; decoding is deferred to the next TimerGUI tick.
    ''' </summary>
    Public Function AviGlobalBlocks_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        ' this is called by comportconfig_c when a reply to this CMD is received. Therfore, here we have to process
        localCMD = CMD
    End Function

    ''' <summary>
    ''' Decodes a global blocks reply into the controls. The reply must pass the fingerprint check
    ''' and report layout version 2. Fields are read at fixed offsets from Data(8) on, and later
    ''' fields only when the firmware is new enough. Returns -1 while no reply is present, otherwise
    ''' Nothing.
    ''' </summary>
    Public Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim instance As FormatCom_c.return_s
        instance.command.Data = New Byte(500) {}
        instance.flag = New Byte(8) {}

        Dim encoding As New System.Text.ASCIIEncoding

        ' Tests the shared localCMD rather than the parameter; the timer passes localCMD, so both
        ' are the same object here.
        If IsNothing(localCMD.Data) Then
            ' no ID string available
            Return -1
        End If

        ' sample block structure - a few bytes might be different but generally you should switch
        ' between different versions inside a SELECT CASE. Every case should call an own function
        ' where all settings are extracted and displayed.

        If _form1.ComPortConfig.CheckFingerPrint(CMD) Then

            ' check version number in data(4)
            Dim versionnumber As Integer
            versionnumber = _form1.ComPortConfig.CheckVersion(CMD)
            If versionnumber = 2 Then

                ' with current release (2.31.4), all signals are either current or false - so
                ' here we need to recalculate and generate new feedback screens

                Select Case CMD.Data(8)
                    ' Data(8) selects one of three radio buttons; any other value leaves the
                    ' current selection unchanged.
                    Case 1
                        RadioButton1.Checked = True
                    Case 2
                        RadioButton2.Checked = True
                    Case 3
                        RadioButton3.Checked = True
                End Select

                ' Any nonzero byte reads as checked. WriteConfig_Click writes these fields with
                ' CByte, giving 255 for checked and 0 for unchecked. Data(11) and Data(12) are
                ' skipped because the write always sends 1 for them.
                TCPStack.Checked = CMD.Data(9)
                FileSystem.Checked = CMD.Data(10)
                WiFiModule.Checked = CMD.Data(13)
                LAN_ENC.Checked = CMD.Data(14)
                RS232_1.Checked = CMD.Data(15)
                RS232_2.Checked = CMD.Data(16)
                CAN_1.Checked = CMD.Data(17)

                CAN_2.Checked = CMD.Data(18)

                MotionSense.Checked = CMD.Data(19)
                IMUtype = CMD.Data(19)

                ' Mobile data uses the marker &H12 rather than a boolean; any other byte,
                ' including 1, reads as unchecked.
                If CMD.Data(20) = &H12 Then
                    MobileData.Checked = True
                Else
                    MobileData.Checked = False
                End If

                ' Two ADC flags share one byte: 0 means none, 255 first only, 253 second only, 254
                ' both, and unknown values clear both. For example, a reply of 254 ticks
                ' ADConverter1 and ADConverter2.
                If CMD.Data(21) = 0 Then
                    ADConverter1.Checked = False
                    ADConverter2.Checked = False
                ElseIf CMD.Data(21) = 255 Then
                    ADConverter1.Checked = True
                    ADConverter2.Checked = False
                ElseIf CMD.Data(21) = 253 Then
                    ADConverter1.Checked = False
                    ADConverter2.Checked = True
                ElseIf CMD.Data(21) = 254 Then
                    ADConverter1.Checked = True
                    ADConverter2.Checked = True
                Else
                    ADConverter1.Checked = False
                    ADConverter2.Checked = False
                End If

                ' Data(23) holds the analog input type and count label. &HEE, &HFF and &HFE give
                ' 4..20 mA labelled 8x, 4x and 2x; &H10 and &H11 give 0..10 V labelled 4x and 2x.
                ' A value outside both groups leaves MA4_20, V010 and their labels untouched.
                If CMD.Data(23) = &HFF Or CMD.Data(23) = &HFE Or CMD.Data(23) = &HEE Then
                    MA4_20.Checked = True
                    If CMD.Data(23) = &HEE Then
                        MA4_20.Text = "4..20 mA (8x)"
                    ElseIf CMD.Data(23) = &HFF Then
                        MA4_20.Text = "4..20 mA (4x)"
                    Else
                        MA4_20.Text = "4..20 mA (2x)"
                    End If
                    V010.Checked = False
                    V010.Text = "0..10 V"
                End If

                If CMD.Data(23) = &H10 Or CMD.Data(23) = &H11 Then
                    MA4_20.Checked = False
                    MA4_20.Text = "4..20 mA"
                    V010.Checked = True
                    If CMD.Data(23) = &H10 Then
                        V010.Text = "0..10 V (4x)"
                    Else
                        V010.Text = "0..10 V (2x)"
                    End If
                End If

                ' Nested version checks mirror the write order: Data(24) exists from 2.22,
                ' Data(25) to Data(27) from 2.45, and Data(28) and Data(29) from 2.52. Below 2.45,
                ' RS232_3 and RS232_4 are left as FormSelected set them, unchecked.
                If _form1.FW_connected_device < 2.22 Then
                    MotionSenseExt.Checked = False
                    PT1BB.Checked = False

                Else

                    MotionSenseExt.Checked = CMD.Data(24)
                    If _form1.FW_connected_device < 2.45 Then
                        PT1BB.Checked = False
                    Else
                        RS232_3.Checked = CMD.Data(25)
                        RS232_4.Checked = CMD.Data(26)
                        ' PT1BB reads as checked for either 1 or 2; the write side only ever sends
                        ' 0 or 1.
                        If CMD.Data(27) = &H1 Or CMD.Data(27) = 2 Then
                            PT1BB.Checked = True
                        Else
                            PT1BB.Checked = False
                        End If
                        If _form1.FW_connected_device < 2.52 Then
                            MotionHighG.Checked = False
                            ADS131MO4.Checked = False
                        Else
                            MotionHighG.Checked = CMD.Data(28)
                            ADS131MO4.Checked = CMD.Data(29)
                        End If
                    End If
                End If

                ' Writing becomes possible only after a version 2 reply is decoded;
                ' ReadConfig_Click disables it before each read.
                WriteConfig.Enabled = True

            Else
                ' no supported version 
                Form1.ShellOut.Text += "Config: unsupported version" + vbNewLine
                Feedback.Text = "unsupported device version - please update PC Companion (this software)"
                WriteConfig.Enabled = False

            End If

        Else
            ' fingerprint fail. CMD.type holds then ASCII code for first two bytes. This might happen due to
            ' missmatching CMD type and CMD length. Do not trust the sent CMD type but trust what you receive.
            ' something strange is going on. Prevent running into this wrong answers in future possibly
            ' by filtering wrong lengths in the com processing procedure.

        End If

        ' Reached after any stored reply, including fingerprint or version failures, so polling
        ' stops and both yellow pending markers are cleared.
        TimerGUI.Enabled = False
        ReadConfig.BackColor = Color.Transparent
        WriteConfig.BackColor = Color.Transparent

        ' Tree pages follow whatever checked state the controls now show, whether decoded from
        ' this reply or left over from before.
        modify_tree("WiFi Settings", "Device Configuration", WiFiModule.Checked)
        modify_tree("Ethernet Settings", "Device Configuration", LAN_ENC.Checked)
        modify_tree("(1st) RS232 / RS485", "Interfaces", RS232_1.Checked)
        modify_tree("(2nd) RS232 / RS485", "Interfaces", RS232_2.Checked)
        ' A generic data page stays while any of its interfaces is checked; for example, the
        ' serial page remains if either RS232_1 or RS232_2 is on.
        modify_tree("Serial data (generic)", "Data Processing", RS232_1.Checked Or RS232_2.Checked)

        modify_tree("(1st) CAN", "Interfaces", CAN_1.Checked)
        modify_tree("(2nd) CAN", "Interfaces", CAN_2.Checked)
        modify_tree("CAN data (generic)", "Data Processing", CAN_1.Checked Or CAN_2.Checked)

        modify_tree("ADC Settings", "Interfaces", ADConverter1.Checked Or ADConverter2.Checked Or ADS131MO4.Checked)
        ' Digital I/O is removed on every reply, whatever the controls show.
        modify_tree("Digital I/O", "Data Processing", False)
        modify_tree("4..20mA / 0..10V", "Interfaces", MA4_20.Checked Or V010.Checked)
        modify_tree("Analog data (generic)", "Data Processing", ADConverter1.Checked Or ADConverter2.Checked Or ADS131MO4.Checked Or MA4_20.Checked Or V010.Checked Or PT1BB.Checked)

        ' The IMU page is shown for either IMU option, and also when ADS131MO4 is checked.
        If MotionSense.Checked Or MotionSenseExt.Checked Or ADS131MO4.Checked Then
            modify_tree("IMU Settings", "Interfaces", True)
        Else
            modify_tree("IMU Settings", "Interfaces", False)
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Adds entry under the node found by the parent key, or removes it. Find searches node keys
    ''' across the whole tree, and new nodes use entry as both key and text so later lookups find
    ''' them. Adding requires the parent to exist and skips entries already present. Removal happens
    ''' only on exactly one match, so zero or duplicate matches leave the tree unchanged.
    ''' </summary>
    Private Sub modify_tree(entry As String, parent As String, add As Boolean)
        Dim result() As TreeNode
        If add Then
            result = _form1.TreeView.Nodes.Find(entry, True)
            If result.Length = 0 Then
                result = _form1.TreeView.Nodes.Find(parent, True)
                result(0).Nodes.Add(entry, entry)
            End If
        Else
            result = _form1.TreeView.Nodes.Find(entry, True)
            If result.Length = 1 Then
                result(0).Remove()
            End If
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
    End Sub

    ''' <summary>
    ''' Packs the controls into a version 2 write command and sends it. After the fingerprint,
    ''' version and 16-bit value &amp;H1005, bytes follow in the order AviShowAnswerHandler reads
    ''' from Data(8), so both methods must change together. TimerGUI is restarted, so the next
    ''' stored reply is decoded like a read.
    ''' </summary>
    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click
        Dim instance As FormatCom_c.return_s
        Dim encoding As New System.Text.ASCIIEncoding
        Dim byteReturnOrdered(100) As Byte
        Dim decoding As New System.Text.ASCIIEncoding

        localCMD = New COMPortConfig_c.BinaryCMD_s

        TimerGUI.Enabled = True

        Try
            instance.command.Data = New Byte(500) {}
            instance.flag = New Byte(8) {}

            instance.command.Header = Form1.ComPortConfig.CMD_Header
            instance.command.Type = Form1.ComPortConfig.CMD_GlobalBlocks
            ' Length is fixed at 40 whatever the firmware; n counts the bytes actually filled,
            ' which shrinks for older firmware.
            instance.command.Length = 40
            instance.command.RW = Form1.ComPortConfig.CMD_Write
            instance.n = 0

            ' generate ID string and let comportconfig generate version and CRC
            instance.n += _form1.ComPortConfig.SetFingerPrint(instance.command)
            instance.n += _form1.ComPortConfig.SetVersion(instance.command, 2)
            instance.n += _form1.ComPortConfig.SetInt16(instance.command, &H1005, instance.n)
            If RadioButton1.Checked Then
                instance.command.Data(instance.n) = 1
            ElseIf RadioButton2.Checked Then
                instance.command.Data(instance.n) = 2
            Else
                instance.command.Data(instance.n) = 3
            End If

            instance.n += 1

            instance.command.Data(instance.n) = CByte(TCPStack.Checked)
            instance.n += 1

            instance.command.Data(instance.n) = CByte(FileSystem.Checked)
            instance.n += 1

            ' Data(11) and Data(12) are always sent as 1 and have no control on the form.
            instance.command.Data(instance.n) = 1 ' system timer
            instance.n += 1

            instance.command.Data(instance.n) = 1 ' watch dog
            instance.n += 1

            instance.command.Data(instance.n) = CByte(WiFiModule.Checked)
            instance.n += 1

            instance.command.Data(instance.n) = CByte(LAN_ENC.Checked)
            instance.n += 1
            instance.command.Data(instance.n) = CByte(RS232_1.Checked)
            instance.n += 1            ' RS232 
            instance.command.Data(instance.n) = CByte(RS232_2.Checked)
            instance.n += 1            ' RS232
            instance.command.Data(instance.n) = CByte(CAN_1.Checked)
            instance.n += 1            ' CAN
            instance.command.Data(instance.n) = CByte(CAN_2.Checked)
            instance.n += 1            ' CAN

            instance.command.Data(instance.n) = CByte(MotionSense.Checked)
            instance.n += 1            ' MotionSense
            ' Mobile data goes out as the &H12 marker the read side checks for.
            If MobileData.Checked Then instance.command.Data(instance.n) = &H12 Else instance.command.Data(instance.n) = 0
            instance.n += 1

            If (ADConverter1.Checked = False) And (ADConverter2.Checked = False) Then
                instance.command.Data(instance.n) = 0 ' ADconverter
            ElseIf (ADConverter1.Checked = True) And (ADConverter2.Checked = False) Then
                instance.command.Data(instance.n) = &HFF ' ADconverter
            ElseIf (ADConverter1.Checked = False) And (ADConverter2.Checked = True) Then
                instance.command.Data(instance.n) = &HFD ' ADconverter
            ElseIf (ADConverter1.Checked = True) And (ADConverter2.Checked = True) Then
                ' Firmware below 2.3 and the IXDETIX logger get &HFF, which enables only the first
                ' ADC, even when both are ticked.
                If _form1.FW_connected_device < 2.3 Or _form1.GeneralSetting.SelectedLogger.Text = "4.0 IXDETIX Logger" Then
                    instance.command.Data(instance.n) = &HFF ' ADconverter1 only
                Else
                    instance.command.Data(instance.n) = &HFE ' both ADconverters
                End If
            Else
                instance.command.Data(instance.n) = 0

            End If

            instance.n += 1

            instance.command.Data(instance.n) = 0
            instance.n += 1            ' not used(previously: AD conv type)
            instance.command.Data(instance.n) = 0
            ' Only &HFF or &H10 is sent, so a 2x or 8x setting read from the device is written
            ' back with the 4x code. If both boxes were checked, V010 would win, but the change
            ' handlers keep them exclusive.
            If MA4_20.Checked Then instance.command.Data(instance.n) = &HFF
            If V010.Checked Then instance.command.Data(instance.n) = &H10
            instance.n += 1

            ' Empty Then branches cut the payload short: below 2.22 it ends after the analog byte,
            ' below 2.45 after the extra IMU byte, and below 2.52 after PT1BB. For example,
            ' firmware 2.47 sends the IMU, RS232_3, RS232_4 and PT1BB bytes but not MotionHighG or
            ' ADS131MO4.
            If _form1.FW_connected_device < 2.22 Then
            Else

                instance.command.Data(instance.n) = CByte(MotionSenseExt.Checked) ' additional IMU
                instance.n += 1

                If _form1.FW_connected_device < 2.45 Then
                Else

                    If RS232_3.Checked Then instance.command.Data(instance.n) = 1 Else instance.command.Data(instance.n) = 0
                    instance.n += 1

                    If RS232_4.Checked Then instance.command.Data(instance.n) = 1 Else instance.command.Data(instance.n) = 0
                    instance.n += 1

                    If PT1BB.Checked Then instance.command.Data(instance.n) = 1 Else instance.command.Data(instance.n) = 0
                    instance.n += 1

                    If _form1.FW_connected_device < 2.52 Then
                    Else

                        If MotionHighG.Checked Then instance.command.Data(instance.n) = 1 Else instance.command.Data(instance.n) = 0
                        instance.n += 1
                        If ADS131MO4.Checked Then instance.command.Data(instance.n) = 1 Else instance.command.Data(instance.n) = 0
                        instance.n += 1

                    End If
                End If
            End If

            instance.command.CRC = 0
            instance.command = Form1.ComPortConfig.SendCommand(instance.command) ' send command
            ' Yellow marks a pending write until a reply is decoded.
            WriteConfig.BackColor = Color.Yellow


        Catch ex As Exception

        End Try
        ' The note is set even when building or sending threw, because the Catch block is empty.
        _form1.Note.Text = "Reboot device to activate changes"

    End Sub

    ''' <summary>
    ''' Writing stays disabled until a decoded version 2 reply enables it again.
    ''' </summary>
    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click
        WriteConfig.Enabled = False
        Call Read_GlobalBlocksSettings()
    End Sub


    ''' <summary>
    ''' MA4_20 and V010 share one analog byte, so checking one clears the other.
    ''' </summary>
    Private Sub MA4_20_CheckedChanged(sender As Object, e As EventArgs) Handles MA4_20.CheckedChanged
        If MA4_20.Checked Then
            V010.Checked = False
        End If
    End Sub

    Private Sub MobileData_CheckedChanged(sender As Object, e As EventArgs) Handles MobileData.CheckedChanged

    End Sub

    ''' <summary>
    ''' The internal and external IMU options exclude each other the same way.
    ''' </summary>
    Private Sub MotionSenseExt_CheckedChanged(sender As Object, e As EventArgs) Handles MotionSenseExt.CheckedChanged
        If MotionSenseExt.Checked Then
            MotionSense.Checked = False
        End If
    End Sub

    Private Sub MotionSense_CheckedChanged(sender As Object, e As EventArgs) Handles MotionSense.CheckedChanged
        If MotionSense.Checked Then
            MotionSenseExt.Checked = False
        End If
    End Sub

    Private Sub V010_CheckedChanged(sender As Object, e As EventArgs) Handles V010.CheckedChanged
        If V010.Checked Then
            MA4_20.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Checking either standard ADC clears ADS131MO4, since both kinds cannot be selected together.
    ''' </summary>
    Private Sub ADConverter1_CheckedChanged(sender As Object, e As EventArgs) Handles ADConverter1.CheckedChanged
        If ADConverter1.Checked Or ADConverter2.Checked Then ADS131MO4.Checked = False
    End Sub

    Private Sub ADConverter2_CheckedChanged(sender As Object, e As EventArgs) Handles ADConverter2.CheckedChanged
        If ADConverter1.Checked Or ADConverter2.Checked Then ADS131MO4.Checked = False

    End Sub

    ''' <summary>
    ''' The reverse rule: checking ADS131MO4 clears both standard ADCs.
    ''' </summary>
    Private Sub ADS131MO4_CheckedChanged(sender As Object, e As EventArgs) Handles ADS131MO4.CheckedChanged
        If ADS131MO4.Checked Then
            ADConverter1.Checked = False
            ADConverter2.Checked = False
        End If
    End Sub
End Class
