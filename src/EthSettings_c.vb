''' <summary>
''' Reads and writes a device's Ethernet settings through Form1.ComPortConfig and shows them in this
''' form's controls. Read_EthSettings and Write_ETH_Settings each clear localCMD, start TimerGUI and
''' send a request of type CMD_AviConfEth. AviEthConf_Answer stores the device's reply in localCMD.
''' On every TimerGUI tick, AviShowAnswerHandler checks localCMD: it waits while Data is Nothing,
''' and once a reply is there it fills the fields, stops the timer and resets the button colors.
''' Both directions use one payload layout: the mode byte at index 9, the beacon byte at 10, then
''' IP, gateway, mask and DNS as four bytes each from index 12 to 27.
''' </summary>
Public Class EthSettings_c
    Private _form1 As Form1

    Public version As Integer

    Public FormatCom As FormatCom_c

    ''' <summary>
    ''' Reset to an empty value before each request, so the timer handler ignores it until
    ''' AviEthConf_Answer stores the next reply.
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s      ' The array where the incamming answers are stored.... "Start here"
    Public localStatusCMD As COMPortConfig_c.BinaryCMD_s

    Sub New(ByVal form1 As Form1)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _form1 = form1
    End Sub

    ''' <summary>
    ''' Starts a read of the device's settings, the same as pressing the ReadConfig button.
    ''' </summary>
    Public Sub FormSelected()
        Read_EthSettings()
    End Sub

    Public Sub FormDeSelect()

    End Sub

    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click
        Read_EthSettings()
    End Sub

    ''' <summary>
    ''' Sends a read request with no payload (Length 0, RW 'R') and returns 0 without waiting;
    ''' TimerGUI_Tick picks up the reply later through localCMD. Any exception is swallowed, and the
    ''' button stays yellow with the timer running.
    ''' </summary>
    Function Read_EthSettings()
        Dim ret As New FormatCom_c.return_s
        Dim word As String
        Dim s As New System.Text.ASCIIEncoding
        Dim databuff(100) As Byte

        ' Clearing localCMD makes its Data Nothing, so the timer handler returns -1 until the
        ' reply to this request arrives instead of showing an older one.
        localCMD = New COMPortConfig_c.BinaryCMD_s

        TimerGUI.Enabled = True
        Try
            ret.command.Data = New Byte(1) {}
            ret.flag = New Byte(8) {}
            ' Yellow marks a request in progress; AviShowAnswerHandler sets it back to
            ' Transparent.
            ReadConfig.BackColor = Color.Yellow

            ret.command.Header = Form1.ComPortConfig.CMD_Header
            ret.command.Type = Form1.ComPortConfig.CMD_AviConfEth
            ret.command.Length = 0
            ret.n = 0
            ret.command.RW = AscW("R")
            ret.n += 1
            ret.command.CRC = 0
            ret.command = Form1.ComPortConfig.SendCommand(ret.command)


        Catch ex As Exception

        End Try

        Return 0
    End Function

    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick
        AviShowAnswerHandler(localCMD)

    End Sub

    ''' <summary>
    ''' Decodes a reply into the controls. It returns -1 while no reply is stored, which leaves
    ''' TimerGUI running so the next tick tries again. A reply that fails the fingerprint check is
    ''' not shown, but it still stops the timer and clears the button colors. A reply that passes
    ''' with a version other than 1 writes a message to Form1.ShellOut instead of filling the
    ''' fields.
    ''' </summary>
    Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim ret As New FormatCom_c.return_s
        Dim Word As String
        Dim s As New System.Text.ASCIIEncoding
        Dim datavalue32 As String
        ret.command.Data = New Byte(500) {}
        ret.flag = New Byte(8) {}

        If IsNothing(localCMD.Data) Then Return -1

        If _form1.ComPortConfig.CheckFingerPrint(CMD) Then
            Dim ver As Integer
            ver = _form1.ComPortConfig.CheckVersion(CMD)
            If (ver = 1) Then
                ' Byte 9 is the addressing mode: 0 is Fixed IP, 2 is DHCP Client and 4 is DHCP
                ' Server. The address fields stay editable except in client mode. Any other value
                ' leaves the combo text and the fields as they were.
                Select Case CMD.Data(9)
                    Case 0
                        Eth_DHCP.Text = "Fixed IP"
                        ETH_IP.Enabled = True
                        ETH_Mask.Enabled = True
                        ETH_gateway.Enabled = True
                        ETH_dns.Enabled = True

                    Case 2
                        Eth_DHCP.Text = "DHCP Client"
                        ETH_IP.Enabled = False
                        ETH_Mask.Enabled = False
                        ETH_gateway.Enabled = False
                        ETH_dns.Enabled = False

                    Case 4
                        Eth_DHCP.Text = "DHCP Server"
                        ETH_IP.Enabled = True
                        ETH_Mask.Enabled = True
                        ETH_gateway.Enabled = True
                        ETH_dns.Enabled = True

                End Select

                ' Byte 10 is the beacon mode; for the unknown case Write_ETH_Settings sends 0xFF
                ' back.
                Select Case CMD.Data(10)
                    Case 0
                        BeaconType.Text = "off"

                    Case 2
                        BeaconType.Text = "2.0 alike"

                    Case Else
                        BeaconType.Text = "unknown"

                End Select

                Word = CMD.Data(12).ToString
                Word &= "." & CMD.Data(13).ToString
                Word &= "." & CMD.Data(14).ToString
                Word &= "." & CMD.Data(15).ToString
                ETH_IP.Text = Word

                Word = CMD.Data(16).ToString
                Word &= "." & CMD.Data(17).ToString
                Word &= "." & CMD.Data(18).ToString
                Word &= "." & CMD.Data(19).ToString
                ETH_gateway.Text = Word

                Word = CMD.Data(20).ToString
                Word &= "." & CMD.Data(21).ToString
                Word &= "." & CMD.Data(22).ToString
                Word &= "." & CMD.Data(23).ToString
                ETH_Mask.Text = Word

                Word = CMD.Data(24).ToString
                Word &= "." & CMD.Data(25).ToString
                Word &= "." & CMD.Data(26).ToString
                Word &= "." & CMD.Data(27).ToString
                ETH_dns.Text = Word

            Else
                Form1.ShellOut.Text &= ("Config: unsupported version" & vbNewLine)

            End If
        End If
        TimerGUI.Enabled = False
        ReadConfig.BackColor = Color.Transparent
        WriteConfig.BackColor = Color.Transparent

    End Function

    ''' <summary>
    ''' Stores the incoming reply for the next TimerGUI tick to decode and returns a default-valued
    ''' BinaryCMD_s.
    ''' </summary>
    Public Function AviEthConf_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        localCMD = CMD

        Dim ret As COMPortConfig_c.BinaryCMD_s
        Return ret
    End Function


    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click
        Write_ETH_Settings()
        ' The note is set as soon as Write_ETH_Settings returns, without waiting for the device's
        ' reply.
        _form1.Note.Text = "Reboot device to activate changes"
    End Sub


    ''' <summary>
    ''' Builds a write request from the controls, using the same byte positions AviShowAnswerHandler
    ''' reads, and sends it. TimerGUI keeps running, so the reply is handled the same way as a read
    ''' reply.
    ''' </summary>
    Function Write_ETH_Settings()
        Dim ret As New FormatCom_c.return_s

        Dim s As New System.Text.ASCIIEncoding
        Dim databuff(100) As Byte
        Dim word, Bytes() As String
        Dim addrsize, addroffset As UInt32
        Dim datasize As UInt16
        Dim datatype As Byte

        Dim c As New System.Text.ASCIIEncoding

        localCMD = New COMPortConfig_c.BinaryCMD_s

        TimerGUI.Enabled = True
        Try
            ret.command.Data = New Byte(600) {}
            ret.flag = New Byte(8) {}
            ret.command.Header = Form1.ComPortConfig.CMD_Header
            ret.command.Type = Form1.ComPortConfig.CMD_AviConfEth
            ret.command.RW = AscW("W")
            ret.n = 0
            ret.n += _form1.ComPortConfig.SetFingerPrint(ret.command)
            ret.n += _form1.ComPortConfig.SetVersion(ret.command, 1)    'Actual config version = 0, but the applets only accepted in r422 a version '1'.
            ret.n += _form1.ComPortConfig.SetInt16(ret.command, &H1006, ret.n)
            ret.command.Data(8) = 0

            ' Forces the write position to 9 whatever the helper calls above added, so the mode
            ' byte lands where the read side expects it; index 11 stays 0.
            ret.n = 9

            ' If the combo text matches no case, nothing is written and byte 9 stays 0, which is
            ' Fixed IP.
            Select Case Eth_DHCP.Text
                Case "Fixed IP"
                    ret.command.Data(ret.n) = &H0

                Case "DHCP Client"
                    ret.command.Data(ret.n) = &H2

                Case "DHCP Server"
                    ret.command.Data(ret.n) = &H4

            End Select

            ret.n += 1
            Select BeaconType.Text
                Case "off"
                    ret.command.Data(ret.n) = &H0

                Case "2.0 alike"
                    ret.command.Data(ret.n) = &H2

                Case Else
                    ret.command.Data(ret.n) = &HFF

            End Select

            ' Each address field is split on dots and each part converted to a Byte. The
            ' conversion throws if there are too few parts, a part is not numeric, or a value is
            ' outside 0 to 255. The catch then replaces the field text with a default and encodes
            ' that, overwriting bytes already written; for example, "10.0.0" fails at Bytes(3) and
            ' becomes 192.168.0.76. Extra parts are ignored, so "1.2.3.4.5" encodes 1,2,3,4.
            Try
                Bytes = ETH_IP.Text.Split(".")
                ret.command.Data(12) = CInt(Bytes(0))
                ret.command.Data(13) = CInt(Bytes(1))
                ret.command.Data(14) = CInt(Bytes(2))
                ret.command.Data(15) = CInt(Bytes(3))
            Catch ex As Exception

                ETH_IP.Text = "192.168.0.76"
                Bytes = ETH_IP.Text.Split(".")
                ret.command.Data(12) = CInt(Bytes(0))
                ret.command.Data(13) = CInt(Bytes(1))
                ret.command.Data(14) = CInt(Bytes(2))
                ret.command.Data(15) = CInt(Bytes(3))
            End Try

            Try
                Bytes = ETH_gateway.Text.Split(".")
                ret.command.Data(16) = CInt(Bytes(0))
                ret.command.Data(17) = CInt(Bytes(1))
                ret.command.Data(18) = CInt(Bytes(2))
                ret.command.Data(19) = CInt(Bytes(3))
            Catch ex As Exception

                ETH_gateway.Text = "192.168.0.1"
                Bytes = ETH_gateway.Text.Split(".")
                ret.command.Data(16) = CInt(Bytes(0))
                ret.command.Data(17) = CInt(Bytes(1))
                ret.command.Data(18) = CInt(Bytes(2))
                ret.command.Data(19) = CInt(Bytes(3))
            End Try

            Try
                Bytes = ETH_Mask.Text.Split(".")
                ret.command.Data(20) = CInt(Bytes(0))
                ret.command.Data(21) = CInt(Bytes(1))
                ret.command.Data(22) = CInt(Bytes(2))
                ret.command.Data(23) = CInt(Bytes(3))
            Catch ex As Exception

                ETH_Mask.Text = "255.255.255.255"
                Bytes = ETH_Mask.Text.Split(".")
                ret.command.Data(20) = CInt(Bytes(0))
                ret.command.Data(21) = CInt(Bytes(1))
                ret.command.Data(22) = CInt(Bytes(2))
                ret.command.Data(23) = CInt(Bytes(3))
            End Try

            Try
                Bytes = ETH_dns.Text.Split(".")
                ret.command.Data(24) = CInt(Bytes(0))
                ret.command.Data(25) = CInt(Bytes(1))
                ret.command.Data(26) = CInt(Bytes(2))
                ret.command.Data(27) = CInt(Bytes(3))
            Catch ex As Exception

                ETH_dns.Text = "192.168.0.1"
                Bytes = ETH_dns.Text.Split(".")
                ret.command.Data(24) = CInt(Bytes(0))
                ret.command.Data(25) = CInt(Bytes(1))
                ret.command.Data(26) = CInt(Bytes(2))
                ret.command.Data(27) = CInt(Bytes(3))
            End Try

            ' Calculate length and checksum
            ret.n = 198
            ' The length is fixed at 198 whatever was filled in; bytes after index 27 stay 0.
            ret.command.Length = ret.n
            ret.command.CRC = 0

            ' And finally, send command !!!!
            ret.command = Form1.ComPortConfig.SendCommand(ret.command)

            WriteConfig.BackColor = Color.Yellow
            ' Also marks the write button on the DRARERIALogger form; AviShowAnswerHandler resets
            ' only this form's buttons.
            _form1.DRARERIALogger.WriteConfig.BackColor = Color.Yellow


        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Only Fixed IP enables the address fields here. Picking DHCP Server by hand disables them,
    ''' while a DHCP Server reply read from the device enables them.
    ''' </summary>
    Private Sub Eth_DHCP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Eth_DHCP.SelectedIndexChanged
        If Eth_DHCP.Text = "Fixed IP" Then
            ETH_IP.Enabled = True
            ETH_Mask.Enabled = True
            ETH_gateway.Enabled = True
            ETH_dns.Enabled = True

        Else
            ETH_IP.Enabled = False
            ETH_Mask.Enabled = False
            ETH_gateway.Enabled = False
            ETH_dns.Enabled = False

        End If
    End Sub
End Class
