''' <summary>
''' Reads and writes a device's IP endpoint settings (protocol, target port, local port and target
''' IPv4 address) as binary commands sent through the main form's COM port configuration. A read or
''' write first clears localCMD and starts TimerGUI. The answer must then be stored in localCMD
''' through Settings_Answer, and each timer tick passes it to AviShowAnswerHandler, which fills the
''' controls and stops the timer once data is present. The protocol text maps to the same numeric
''' codes in both directions, and the protocol choice and the address check decide which fields and
''' the write button are enabled. ReadConfig and WriteConfig turn yellow while a request is
''' outstanding and go back to transparent when the answer is handled.
''' </summary>
Public Class IP_Endpoint

    ''' <summary>
    ''' Latest device answer; the handler treats a Nothing Data array as no answer yet, so each
    ''' request clears it first.
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s
    Dim _form1 As Form1

    Public Sub New(form1 As Form1)
        InitializeComponent()
        _form1 = form1
    End Sub

    ''' <summary>
    ''' Starts the same read request as the ReadConfig button.
    ''' </summary>
    Public Sub FormSelected()
        Call Read_Settings()
    End Sub

    ''' <summary>
    '''     read out the configuration from device
    ''' </summary>
    Public Function Read_Settings()
        Dim ret As FormatCom_c.return_s
        Dim GET_COMMAND As New System.Text.ASCIIEncoding
        Dim NewCommmand(100) As Byte
        Dim i As Integer
        ' Clearing the stored answer before enabling the timer keeps an earlier answer from being
        ' shown as the reply to this request.
        localCMD = Nothing
        TimerGUI.Enabled = True

        Try
            ret.command.Data = New Byte(1) {}
            ret.flag = New Byte(8) {}

            ReadConfig.BackColor = Color.Yellow

            ret.command.Header = Form1.ComPortConfig.CMD_Header
            ret.command.Type = Form1.ComPortConfig.CMD_IPendpoint
            ' A read request carries no payload, so Length is 0 and Data is only a two-byte
            ' placeholder; n is not part of the command handed to SendCommand.
            ret.command.Length = 0
            ret.n = 0
            ret.command.RW = Form1.ComPortConfig.CMD_Read
            ret.n += 1
            ret.command.CRC = 0
            ' The reply from SendCommand replaces ret.command but is not used further, since the
            ' display comes via localCMD. Exceptions are swallowed and 0 is returned in every
            ' case, so a caller cannot tell whether the send failed.
            ret.command = Form1.ComPortConfig.SendCommand(ret.command)


        Catch ex As Exception
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Stores the received answer where TimerGUI_Tick will find it; the value returned is an empty
    ''' default command, not the answer.
    ''' </summary>
    Public Function Settings_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s

        localCMD = CMD

        Dim cc As COMPortConfig_c.BinaryCMD_s
        Return cc

    End Function

    ''' <summary>
    '''     TIMER to check if answer is filled with data
    ''' </summary>
    Private Sub TimerGUI_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerGUI.Tick
        ' Runs on every tick while the timer is enabled; the handler turns the timer off once an
        ' answer with data has arrived.
        Call AviShowAnswerHandler(localCMD)
    End Sub


    ''' <summary>
    '''     Check if data is available and if so - show it in GUI
    ''' </summary>
    Public Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim GET_COMMAND As New System.Text.ASCIIEncoding
        Dim i As Byte
        Dim counter As UInt16
        Dim VarCounter As Double
        Dim stemp As String

        ' No data means no answer yet: returns -1 and leaves the timer running, so the next tick
        ' tries again.
        If IsNothing(localCMD.Data) = True Then
            Return -1
        Else
            ' Protocol

            If _form1.ComPortConfig.CheckFingerPrint(CMD) = True Then
                Dim version As Integer = _form1.ComPortConfig.CheckVersion(CMD)
                ' Both branches are empty, so the version does not change how the answer is
                ' decoded.
                Select Case version
                    Case Is = 2

                    Case Else

                End Select

                ' Fields are 16-bit values from offset 8: the protocol code at 8, the target port
                ' at 10, the local port at 12 and another value at 14, followed by the four
                ' address bytes 16 to 19. On a little-endian machine, bytes 02 00 at offset 8 give
                ' code 2, which shows "UDP/IP".
                VarCounter = BitConverter.ToUInt16(CMD.Data, 8)
                Select Case VarCounter
                    Case Is = 1
                        Protocol1.Text = "<off>"
                    Case Is = 2
                        Protocol1.Text = "UDP/IP"
                    Case Is = 3
                        Protocol1.Text = "TCP/IP (client)"
                    Case Is = 4
                        Protocol1.Text = "TCP/IP (server)"
                    Case Is = 6
                        Protocol1.Text = "TCP/IP (client, ID)"
                    Case Else
                        Protocol1.Text = "undefined"
                End Select

                'read data (port and IP)
                VarCounter = BitConverter.ToUInt16(CMD.Data, 10)
                ' Str puts a leading space before non-negative numbers, so port 502 shows as "
                ' 502"; CInt in WriteConfig_Click still parses it.
                TargetPort1.Text = Str(VarCounter)

                VarCounter = BitConverter.ToUInt16(CMD.Data, 12)
                LocalPort1.Text = Str(VarCounter)

                ' This value is read but never shown; the write path fills that slot with the
                ' target port again.
                VarCounter = BitConverter.ToUInt16(CMD.Data, 14)
                stemp = CMD.Data(16).ToString()
                stemp += "." + CMD.Data(17).ToString()
                stemp += "." + CMD.Data(18).ToString()
                stemp += "." + CMD.Data(19).ToString()
                TargetIP1.Text = stemp

            End If

            TimerGUI.Enabled = False
            ReadConfig.BackColor = Color.Transparent
            WriteConfig.BackColor = Color.Transparent
            ' Writing is enabled here even if the loaded address would fail IsValidAddress.
            WriteConfig.Enabled = True

            Return CMD
        End If

    End Function

    ''' <summary>
    '''     write down the configuration to device
    ''' </summary>
    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click

        Dim ret As FormatCom_c.return_s
        Dim GET_COMMAND As New System.Text.ASCIIEncoding
        Dim NewCommmand(100) As Byte
        Dim i As Integer
        Dim VarByte As UInt32
        Dim VarShort As UInt16
        Dim ipArr As String()
        Dim objAsciiEncoding As New System.Text.ASCIIEncoding

        ' Clearing localCMD and starting the timer sends the device's reply to the write through
        ' AviShowAnswerHandler, which reloads the controls and resets the button colours.
        localCMD = Nothing
        TimerGUI.Enabled = True

        Try
            ret.command.Data = New Byte(500) {}
            ret.flag = New Byte(8) {}


            ret.command.Header = Form1.ComPortConfig.CMD_Header
            ret.command.Type = Form1.ComPortConfig.CMD_IPendpoint
            ret.command.Length = 44
            ret.command.RW = Form1.ComPortConfig.CMD_Write

            ' n becomes the next free offset in Data: it adds what SetFingerPrint, SetVersion
            ' (version 1) and SetInt16 return, and each later field is copied at n, with n then
            ' advanced by that field's size. Length stays 44 however many bytes are placed.
            ret.n = 0

            ret.n += _form1.ComPortConfig.SetFingerPrint(ret.command)
            ret.n += _form1.ComPortConfig.SetVersion(ret.command, 1)
            ret.n += _form1.ComPortConfig.SetInt16(ret.command, 4117, ret.n)

            Select Case Protocol1.Text
                Case Is = "<off>"
                    VarShort = 1
                Case Is = "UDP/IP"
                    VarShort = 2
                Case Is = "TCP/IP (client)"
                    VarShort = 3
                Case Is = "TCP/IP (server)"
                    VarShort = 4
                Case Is = "TCP/IP (client, ID)"
                    VarShort = 6
                Case Else
                    ' Unrecognised protocol text is sent as code 5, which the reader shows as
                    ' "undefined".
                    VarShort = 5
            End Select
            ' GetBytes gives the bytes in the machine's byte order, the same order ToUInt16 uses
            ' when AviShowAnswerHandler reads them back.
            Array.ConstrainedCopy(BitConverter.GetBytes(VarShort), 0, ret.command.Data, ret.n, 2)
            ret.n += 2

            Try
                ' Text that is not numeric, or above 65535 such as "70000", throws. The box then
                ' shows "23", and 23 is sent.
                VarShort = CInt(TargetPort1.Text)
            Catch ex As Exception
                VarShort = 23
                TargetPort1.Text = "23"
            End Try
            Array.ConstrainedCopy(BitConverter.GetBytes(VarShort), 0, ret.command.Data, ret.n, 2)
            ret.n += 2

            Try
                VarShort = CInt(LocalPort1.Text)
            Catch ex As Exception
                VarShort = 23
                LocalPort1.Text = "23"
            End Try
            Array.ConstrainedCopy(BitConverter.GetBytes(VarShort), 0, ret.command.Data, ret.n, 2)
            ret.n += 2

            Try
                ' This fills the slot the reader takes from offset 14. If the first parse failed,
                ' the box already holds "23", so this parse then gives 23.
                VarShort = CInt(TargetPort1.Text)
            Catch ex As Exception
                VarShort = 0
                TargetPort1.Text = "23"
            End Try
            Array.ConstrainedCopy(BitConverter.GetBytes(VarShort), 0, ret.command.Data, ret.n, 2)
            ret.n += 2

            Try
                ' Only the first four parts are used, and any extra parts are ignored. Fewer than
                ' four parts, or a part outside 0 to 255, throws, and the catch then replaces the
                ' box text and all four bytes with the default address.
                ipArr = TargetIP1.Text.Split(".")

                ret.command.Data(ret.n) = CInt(ipArr(0))
                ret.command.Data(ret.n + 1) = CInt(ipArr(1))
                ret.command.Data(ret.n + 2) = CInt(ipArr(2))
                ret.command.Data(ret.n + 3) = CInt(ipArr(3))
            Catch ex As Exception
                TargetIP1.Text = "192.168.0.75"
                ipArr = TargetIP1.Text.Split(".")

                ret.command.Data(ret.n) = CInt(ipArr(0))
                ret.command.Data(ret.n + 1) = CInt(ipArr(1))
                ret.command.Data(ret.n + 2) = CInt(ipArr(2))
                ret.command.Data(ret.n + 3) = CInt(ipArr(3))
            End Try
            ret.n += 4

            ret.command.CRC = 0
            ' If building or sending throws, the exception is swallowed, WriteConfig is not turned
            ' yellow and the timer keeps polling.
            ret.command = Form1.ComPortConfig.SendCommand(ret.command)

            WriteConfig.BackColor = Color.Yellow

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Protocol1_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles Protocol1.SelectedIndexChanged

        ' Writing is re-enabled first, then withdrawn again at the end if the target address box
        ' is in use and holds an invalid address.
        WriteConfig.Enabled = True

        Select Case Protocol1.Text
            Case Is = "<off>"
                TargetIP1.Enabled = False
                TargetPort1.Enabled = False
                LocalPort1.Enabled = False
            Case Is = "UDP/IP"
                TargetIP1.Enabled = True
                TargetPort1.Enabled = True
                LocalPort1.Enabled = True
            Case Is = "TCP/IP (client)"
                TargetIP1.Enabled = True
                TargetPort1.Enabled = True
                LocalPort1.Enabled = False
            Case Is = "TCP/IP (server)"
                TargetIP1.Enabled = False
                TargetPort1.Enabled = False
                LocalPort1.Enabled = True
            Case Is = "TCP/IP (client, ID)"
                TargetIP1.Enabled = True
                TargetPort1.Enabled = True
                LocalPort1.Enabled = False
            ' Unknown protocol text leaves each field's enabled state as it was.
            Case Else

        End Select
        If TargetIP1.Enabled AndAlso Not IsValidAddress(TargetIP1.Text) Then WriteConfig.Enabled = False
    End Sub

    Private Sub TargetIP1_Leave(sender As Object, e As EventArgs) Handles TargetIP1.Leave

        ' Selecting a protocol enables writing again only if the address is valid or unused.
        If IsValidAddress(TargetIP1.Text) Then
            WriteConfig.Enabled = True
            TargetIP1.BackColor = Color.White
        Else
            ' The check runs only when focus leaves the box, so typing alone never changes the
            ' pink colour or the button.
            TargetIP1.BackColor = Color.LightPink
            WriteConfig.Enabled = False
        End If

    End Sub


    Function IsValidAddress(ByVal Address As String) As Boolean
        If Address.Length - Address.Replace(".", "").Length <> 3 Then Return False
        Dim Groups As String() = Address.Split(".")
        For Each g As String In Groups
            Dim n As Byte = 0
            If Not Byte.TryParse(g, n) Then Return False
        Next
        Return True
    End Function

    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click
        ' The answer comes later through the timer, not as this call's result.
        Call Read_Settings()
    End Sub


End Class
