''' <summary>
''' A form that sends simple binary commands over the serial link owned by ComPortConfig and shows
''' their results. Each send path fills a BinaryCMD_s with header, type, length, data and a CRC of
''' 0, then hands it to SendCommand. The public *_Answer functions take a reply struct, flash
''' buttons green or red and fill text fields, then return the struct unchanged. TimerNOP polls the
''' device with NOP commands while auto-connect is on. TimerGUI resets the NOP and Check colours
''' that NOP_Answer leaves set after a success.
''' </summary>
Public Class Simple_Commands_c
    Private ComPortConfig As COMPortConfig_c
    ''' <summary>
    ''' The instance passed to the constructor; several methods instead go through the Form1 default
    ''' instance, so both must refer to the same open form.
    ''' </summary>
    Private _form1 As Form1

    Public Sub New(form1 As Form1)
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _form1 = form1  ' from this class i can access to all form control
    End Sub

    Private Sub Simple_Commands_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Echo_Click(sender As Object, e As EventArgs) Handles Echo.Click
        ' Length is the text's character count, which equals the byte count only because
        ' StrToByteArray encodes ASCII with one byte per character.
        Dim CMD, retCMD As COMPortConfig_c.BinaryCMD_s
        CMD.Data = New Byte(EchoSend.Text.Length + 1 - 1) {}
        CMD.Header = Form1.ComPortConfig.CMD_Header
        CMD.Type = Form1.ComPortConfig.CMD_Echo
        CMD.Length = EchoSend.Text.Length
        CMD.Data = StrToByteArray(EchoSend.Text)
        CMD.CRC = 0
        retCMD = Form1.ComPortConfig.SendCommand(CMD)
    End Sub

    ''' <summary>
    ''' Reply data is decoded as ASCII into EchoRec. DoEvents repaints the colour before Sleep
    ''' blocks the UI thread for 500 ms, so the flash is visible.
    ''' </summary>
    Public Function ECHO_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        Dim enc As New System.Text.ASCIIEncoding()
        If CMD.Status <> COMPortConfig_c.bCMDStatus_e.Valid Then
            EchoRec.Text = ""
            Echo.BackColor = Color.Red
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            Echo.BackColor = Color.White
        Else
            EchoRec.Text = enc.GetString(CMD.Data)
            Echo.BackColor = Color.Green
            Application.DoEvents()
            Threading.Thread.Sleep(500)
            Echo.BackColor = Color.White
        End If

        Return CMD
    End Function

    ''' <summary>
    ''' Characters outside ASCII become '?' bytes, so the byte count always matches the string
    ''' length.
    ''' </summary>
    Public Shared Function StrToByteArray(ByVal str As String) As Byte()
        Dim enc As New System.Text.ASCIIEncoding()
        Return enc.GetBytes(str)
    End Function

    Private Sub CRLF_Click(sender As Object, e As EventArgs) Handles CRLF.Click
        ' Sends CR then LF as two separate bytes and adds their return values; only a negative sum
        ' is shown as failure.
        Dim retVal As Integer = Form1.ComPortConfig.SendByte(CByte(13)) + Form1.ComPortConfig.SendByte(CByte(10))
        If retVal < 0 Then
            CRLF.BackColor = Color.Red
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            CRLF.BackColor = Color.White
        Else
            CRLF.BackColor = Color.Green
            Application.DoEvents()
            Threading.Thread.Sleep(500)
            CRLF.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The Static flag keeps its value across clicks, so a click that arrives before a previous
    ''' NOP_Send has returned is ignored rather than sending a second NOP.
    ''' </summary>
    Private Sub NOP_Click(sender As Object, e As EventArgs) Handles NOP.Click
        Static Lock As Boolean = False
        If Lock = False Then
            Lock = True
            NOP_Send()
            Lock = False
        End If
    End Sub

    ''' <summary>
    ''' Yellow marks a NOP as pending until NOP_Answer recolours it. OrangeRed means SendCommand
    ''' reported a command still running. Always returns 0.
    ''' </summary>
    Function NOP_Send()
        Dim CMD, retCMD As COMPortConfig_c.BinaryCMD_s
        Dim enc As New System.Text.ASCIIEncoding()
        ' A one-byte buffer with Length 0, so no payload is meant to be sent.
        CMD.Data = New Byte(1 - 1) {}
        CMD.Header = Form1.ComPortConfig.CMD_Header
        CMD.Type = Form1.ComPortConfig.CMD_NO_OP
        CMD.Length = 0
        CMD.CRC = 0
        NOP.BackColor = Color.Yellow
        Form1.ComPortConfig.Check.BackColor = Color.Yellow
        retCMD = Form1.ComPortConfig.SendCommand(CMD)
        If retCMD.Status = COMPortConfig_c.bCMDStatus_e.SendCMDruning Then
            NOP.BackColor = Color.OrangeRed
        End If
        Return 0
    End Function



    ''' <summary>
    ''' The failure path flashes red and then clears to Transparent. The success path leaves green
    ''' in place, which TimerGUI_Tick later clears.
    ''' </summary>
    Public Function NOP_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        If CMD.Status <> COMPortConfig_c.bCMDStatus_e.Valid Then
            NOP.BackColor = Color.Red
            Form1.ComPortConfig.Check.BackColor = Color.Red
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            NOP.BackColor = Color.Transparent
            Form1.ComPortConfig.Check.BackColor = Color.Transparent
        Else
            NOP.BackColor = Color.Green
            Form1.ComPortConfig.Check.BackColor = Color.Green
            Application.DoEvents()
        End If
        Return CMD
    End Function

    Private Sub TimerNOP_Tick(sender As Object, e As EventArgs) Handles TimerNOP.Tick
        Try
            ' And evaluates both operands. Any exception, such as a closed or missing port, skips
            ' this tick silently.
            If _form1.ComPortConfig.SerialCOMPort.IsOpen And _form1.ComPortConfig.COMAutoCon.Checked Then
                NOP_Send()
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Copies at most 32 bytes of the config passcode into a zeroed 33-byte buffer and always
    ''' declares Length 32. For example, a 5-character passcode fills bytes 0 to 4, and bytes 5 to
    ''' 32 stay 0. Returns Nothing.
    ''' </summary>
    Public Function FW_VERSION_Send()
        Dim bCMD, retBCMD As COMPortConfig_c.BinaryCMD_s
        Dim enc As New System.Text.ASCIIEncoding()
        Dim passcodeASCII(100) As Byte
        Dim enc1 As New System.Text.ASCIIEncoding()

        bCMD.Data = New Byte(33 - 1) {}
        bCMD.Header = Form1.ComPortConfig.CMD_Header
        bCMD.Type = Form1.ComPortConfig.CMD_FW_VERSION

        passcodeASCII = enc1.GetBytes(_form1.ComPortConfig.ConfigPasscode.Text)
        Dim FWVersion As Int32
        If passcodeASCII.Length > 32 Then
            FWVersion = 32
        Else
            FWVersion = passcodeASCII.Length
        End If

        For ii As Integer = 0 To FWVersion - 1
            bCMD.Data(ii) = passcodeASCII(ii)
        Next
        ' Length starts at 0 in this fresh local struct, so after this it is exactly 32.
        bCMD.Length += 32
        bCMD.CRC = 0

        retBCMD = Form1.ComPortConfig.SendCommand(bCMD)

        Return Nothing
    End Function

    Public Function FW_VERSION_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        Dim series As Int16
        Dim enc As New System.Text.ASCIIEncoding()

        If CMD.Status <> COMPortConfig_c.bCMDStatus_e.Valid Then
            NOP.BackColor = Color.Red
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            NOP.BackColor = Color.Transparent
        Else
            Try
                NOP.BackColor = Color.Green
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
                NOP.BackColor = Color.Transparent

                ' The major version is little-endian in bytes 6 and 7. For example, 5 and 1 give 5
                ' + 256 = 261. Values above 32767 overflow Int16 and throw; the empty Catch then
                ' leaves the remaining fields unchanged.
                series = CMD.Data(6) + CMD.Data(7) * 256
                _form1.GeneralSetting.FWVersionRead.Text = series.ToString()
                FWVersionRead.Text = series.ToString()
                Form1.FW_connected_device = series

                ' The minor version is printed with two digits and added as series / 100. For
                ' example, 7 gives ".07" and adds 0.07 to FW_connected_device.
                series = CMD.Data(8) + CMD.Data(9) * 256
                _form1.GeneralSetting.FWVersionRead.Text += "." + series.ToString("D2")
                FWVersionRead.Text += "." + series.ToString("D2")
                Form1.FW_connected_device += series / 100
                ' Bytes 14 to 29 are read as the wireless version text and bytes 30 to 35 as the
                ' MAC. Data too short for these indices shows both as "tbd" instead.
                If CMD.Data.Length > 35 Then
                    _form1.GeneralSetting.WiFiVersionRead.Text = enc.GetString(CMD.Data, 14, 16)
                    _form1.WiFiSettings.WifiMac.Text = "Mac: " + CMD.Data(30).ToString("x2")
                    _form1.WiFiSettings.WifiMac.Text += ":" + CMD.Data(31).ToString("x2")
                    _form1.WiFiSettings.WifiMac.Text += ":" + CMD.Data(32).ToString("x2")
                    _form1.WiFiSettings.WifiMac.Text += ":" + CMD.Data(33).ToString("x2")
                    _form1.WiFiSettings.WifiMac.Text += ":" + CMD.Data(34).ToString("x2")
                    _form1.WiFiSettings.WifiMac.Text += ":" + CMD.Data(35).ToString("x2")
                Else
                    _form1.GeneralSetting.WiFiVersionRead.Text = "tbd"
                    _form1.WiFiSettings.WifiMac.Text = "Mac: tbd"
                End If

                ' Replies shorter than 40 bytes carry no status text, so the passcode controls are
                ' hidden. Otherwise bytes 36 to 39 are read as a four-character code.
                If CMD.Data.Length < 40 Then
                    _form1.ComPortConfig.ConfigPasscode.Visible = False
                    _form1.ComPortConfig.CheckBox1.Checked = False
                    _form1.ComPortConfig.CheckBox1.Visible = False
                    _form1.ComPortConfig.Label10.Visible = False
                    _form1.ComPortConfig.Label1.Visible = False
                Else
                    Dim retStr As String  ' c0NFig open, c0nFigok, c0nFign0o
                    retStr = Chr(CMD.Data(36)) + Chr(CMD.Data(37)) + Chr(CMD.Data(38)) + Chr(CMD.Data(39))
                    ' CFOF clears and hides the passcode UI.
                    If retStr = "CFOF" Then
                        _form1.ComPortConfig.ConfigPasscode.BackColor = Color.White
                        _form1.ComPortConfig.ConfigPasscode.Visible = False
                        _form1.ComPortConfig.Label1.Text = "Config password protection disabled"
                        _form1.ComPortConfig.ConfigPasscode.Text = ""
                        _form1.ComPortConfig.ConfigPasscode.PasswordChar = "*"
                        _form1.ComPortConfig.CheckBox1.Checked = False
                        _form1.ComPortConfig.CheckBox1.Visible = False
                        _form1.ComPortConfig.Label10.Visible = False
                        _form1.ComPortConfig.Label1.Visible = False
                    End If

                    ' CFOK only marks the passcode field green and unticks the checkbox, leaving
                    ' visibility unchanged.
                    If retStr = "CFOK" Then
                        _form1.ComPortConfig.ConfigPasscode.BackColor = Color.LightGreen
                        _form1.ComPortConfig.ConfigPasscode.PasswordChar = "*"
                        _form1.ComPortConfig.CheckBox1.Checked = False
                    End If
                    ' CFNO shows the passcode UI with an unmasked error text, then closes the COM
                    ' ports.
                    If retStr = "CFNO" Then
                        _form1.ComPortConfig.ConfigPasscode.BackColor = Color.MistyRose
                        _form1.ComPortConfig.ConfigPasscode.Text = "passcode error"
                        _form1.ComPortConfig.ConfigPasscode.PasswordChar = Nothing
                        _form1.COMLabel.BackColor = Color.MistyRose
                        _form1.ComPortConfig.ConfigPasscode.PasswordChar = Nothing
                        _form1.ComPortConfig.CheckBox1.Checked = True
                        _form1.ComPortConfig.ConfigPasscode.Visible = True
                        _form1.ComPortConfig.CheckBox1.Visible = True
                        _form1.ComPortConfig.Label10.Visible = True
                        _form1.ComPortConfig.Label1.Visible = True
                        _form1.ComPortConfig.CloseCOMPorts()
                    End If
                    ' CFLK shows a reboot message but keeps the port open and the visibility
                    ' unchanged.
                    If retStr = "CFLK" Then
                        _form1.ComPortConfig.ConfigPasscode.BackColor = Color.MistyRose
                        _form1.ComPortConfig.ConfigPasscode.Text = "Device locked - please reboot"
                        _form1.ComPortConfig.ConfigPasscode.PasswordChar = Nothing
                        _form1.COMLabel.BackColor = Color.MistyRose
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
        Return CMD
    End Function
    Private Sub ReadFW_Click(sender As Object, e As EventArgs) Handles ReadFW.Click
        FW_VERSION_Send()
    End Sub

    ''' <summary>
    ''' Runs independently of any reply, so a green or red state lasts at most until the next tick.
    ''' </summary>
    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick
        NOP.BackColor = Color.Transparent
        Form1.ComPortConfig.Check.BackColor = Color.Transparent
    End Sub
End Class
