Imports System.IO.Ports
Imports System.IO
Imports System.Math
Imports System.Text
Imports System.Threading


Public Class USBstick
    Public localCMD As COMPortConfig_c.BinaryCMD_s

    ''' <summary>
    ''' Supplies the firmware version and the serial configuration this control reads and writes
    ''' through.
    ''' </summary>
    Dim _form1 As Form1

    Sub New(ByVal mainForm As Form1)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _form1 = mainForm


    End Sub

    Public Sub FormSelected()
        ' Expert controls are disabled here for older firmware and enabled again otherwise.
        If _form1.FW_connected_device <= 2.5 Then
            ' firmware handles messages for lower version
            Label13.Text = "To enable more settings, upgrade to " & vbCrLf & "device firmware 2.51 or higher"
            Label13.Visible = True
            Label14.Enabled = False
            Label10.Enabled = False
            FSsynctime.Enabled = False
            FSsynctime.Text = "5000"
            Label11.Enabled = False
            FastMount.Enabled = False
            FastMount.Checked = False
        Else
            Label13.Visible = False
            Label14.Enabled = True
            Label10.Enabled = True
            FSsynctime.Enabled = True
            Label11.Enabled = True
            FastMount.Enabled = True
        End If

        ' For firmware 2.01 or lower both checks pass, so this message replaces the 2.51 one set
        ' above.
        If _form1.FW_connected_device <= 2.01 Then
            ' firmware handles messages for lower version
            Label13.Text = "To enable settings, upgrade to " & vbCrLf & "device firmware 2.02 or higher"
            Label13.Visible = True
            FileOneType.Enabled = False
            FileTwoType.Enabled = False
            ReadConfig.Enabled = False
            WriteConfig.Enabled = False
        Else
            Read_Settings()
            FileOneType.Enabled = True
            FileTwoType.Enabled = True
            ReadConfig.Enabled = True
            WriteConfig.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Only sends the request and always returns 0. The answer is handled later by
    ''' AviShowAnswerHandler through the timer.
    ''' </summary>
    Function Read_Settings()
        'define datatype that can be used in both 'send' and 'receive' direction
        Dim ret As FormatCom_c.return_s
        'ASCII character encoding (Collection of symbol and their numeric codes used to represent text)
        Dim ascii As New ASCIIEncoding
        'receive byte array
        Dim result_bytes(100) As Byte
        ' Clearing the mailbox makes each tick return -1 until Settings_Answer stores a reply, so
        ' the timer keeps polling until then.
        localCMD = Nothing
        TimerGUI.Enabled = True
        Try
            'pre-define space for data bytes (see protocol specifier for data types)
            ReDim ret.command.Data(1)
            'create empty flag object
            ret.flag = Nothing
            'now create flag object with defined size
            ReDim ret.flag(8)
            ReadConfig.BackColor = Color.Yellow

            'create command data and send it
            ret.command.Header = Form1.ComPortConfig.CMD_Header
            ret.command.Type = Form1.ComPortConfig.CMD_DataStorage
            ret.command.Length = 0
            ret.n = 0
            ret.command.RW = Form1.ComPortConfig.CMD_Read
            ret.n = ret.n + 1 ' add number of data bytes
            ret.command.CRC = 0
            ret.command = Form1.ComPortConfig.SendCommand(ret.command)

        Catch ex As Exception

        End Try
        Return 0
    End Function

    Public Function Settings_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        Dim ret As COMPortConfig_c.BinaryCMD_s
        ' Only stores the frame; the timer tick passes it to AviShowAnswerHandler. The returned
        ' value carries nothing from CMD.
        localCMD = CMD
        Return ret
    End Function

    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click
        Read_Settings()
    End Sub

    ''' <summary>
    ''' No Interval is set in the designer, so this fires at the Windows Forms default of 100 ms.
    ''' </summary>
    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick
        ' only to check if GUI showing logger response after GUI starts requesting data from logger (e.g. after read config command)

        AviShowAnswerHandler(localCMD)

    End Sub

    ''' <summary>
    ''' Decodes a settings reply into the controls, and returns -1 while no reply has been stored.
    ''' </summary>
    Public Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As Object
        Dim subentry = 0
        Dim uint8val As Byte
        Dim dblval As Double
        Dim uint16val As UInt16
        Dim uint8val2 As Byte
        Dim subversion As Int32
        Dim ascii As New ASCIIEncoding

        If IsNothing(localCMD.Data) Then
            Return (-1)
        End If


        'get the sub entry
        Dim entry As Int32
        If _form1.ComPortConfig.get_sub_entry(CMD, subentry) = &H1 Then
            'sub-entry number (2 bytes)
            entry = CMD.Data(subentry)
            subentry = subentry + 1
        End If

        'check for sub entries (#4700)
        If (_form1.ComPortConfig.get_sub_entry(CMD, subentry) = &H1001) Then
            uint8val = CMD.Data(subentry)
            subentry = subentry + 1
            'skip the version (1 byte)
            'check data match but don't reject it  (to be sure to display everything we can if datatype is compatible)
            subentry = subentry + 1
            uint8val = CMD.Data(subentry)
            subentry = subentry + 1
            ' Codes are not consecutive, and 3 and 6 to 8 have no entry. Any unlisted code is
            ' shown as OFF.
            Select Case uint8val
                Case 0
                    FileOneType.Text = "OFF"
                Case 1
                    FileOneType.Text = "one file"
                Case 2
                    FileOneType.Text = "every new start"
                Case 4
                    FileOneType.Text = "every hour"
                Case 17
                    FileOneType.Text = "every hour with ringbuffer"
                Case 5
                    FileOneType.Text = "every day"
                Case 9
                    FileOneType.Text = "at new event (time)"
                Case 10
                    FileOneType.Text = "at new event (keyword)(PDF)"

                Case Else
                    FileOneType.Text = "OFF"
            End Select
        End If

        'check for sub entries (#4700)
        subentry = 109
        ' The reply is read 5 bytes past the slot starts 104 and 208 that WriteConfig uses, giving
        ' 109 and 213.
        If (_form1.ComPortConfig.get_sub_entry(CMD, subentry) = &H1001) Then
            uint8val = CMD.Data(subentry)
            subentry = subentry + 1
            'skip the version (1 byte)
            'check data match but don't reject it  (to be sure to display everything we can if datatype is compatible)
            subentry = subentry + 1
            uint8val = CMD.Data(subentry)
            subentry = subentry + 1
            Select Case uint8val
                Case 0
                    FileTwoType.Text = "OFF"
                Case 1
                    FileTwoType.Text = "one file"
                Case 2
                    FileTwoType.Text = "every new start"
                Case 4
                    FileTwoType.Text = "every hour"
                Case 17
                    FileTwoType.Text = "every hour with ringbuffer"
                Case 5
                    FileTwoType.Text = "every day"
                Case 9
                    FileTwoType.Text = "at new event (time)"
                Case 10
                    FileTwoType.Text = "at new event (keyword)(PDF)"

                Case Else
                    FileTwoType.Text = "OFF"
            End Select
        End If

        'check for sub entries (#4300)
        subentry = 213
        If (_form1.ComPortConfig.get_sub_entry(CMD, subentry) = &H1002) Then
            uint8val2 = CMD.Data(subentry)
            ' Any nonzero byte turns the box on, which matches the 255 that WriteConfig sends for
            ' a checked box.
            FastMount.Checked = uint8val2
            subentry = subentry + 1
            uint16val = BitConverter.ToUInt16(CMD.Data, subentry).ToString
            FSsynctime.Text = uint16val.ToString

        End If

        ' this check also extracts the user byte from the answer
        If _form1.ComPortConfig.CheckFingerPrint(CMD) Then
            subversion = _form1.ComPortConfig.CheckVersion(CMD)
            If subversion = 2 Then
            End If
        End If

        ' this should be the very last action in this function

        TimerGUI.Enabled = False
        ' Any reply that gets past the null check ends polling, even if no sub-entry matched. The
        ' yellow button colour is cleared only here.
        ReadConfig.BackColor = Color.Transparent
        WriteConfig.BackColor = Color.Transparent

        Return CMD
    End Function

    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click
        Dim ret As FormatCom_c.return_s
        Dim ascii As New ASCIIEncoding
        Dim result_bytes(100) As Byte
        Dim uint16val As UInt16
        Dim uint8val As Byte
        Dim uint32val As UInt32
        Dim k As Integer
        Dim ascii2 As New ASCIIEncoding

        localCMD = Nothing
        TimerGUI.Enabled = True
        Try

            ReDim ret.command.Data(500)
            'create empty flag object
            ret.flag = Nothing
            'now create flag object with defined size
            ReDim ret.flag(8)
            'send command
            ret.command.Header = Form1.ComPortConfig.CMD_Header
            ret.command.Type = Form1.ComPortConfig.CMD_DataStorage
            ret.command.RW = Form1.ComPortConfig.CMD_Write
            'write command data
            ret.n = 0
            'First file type
            uint16val = &H1001
            ' BitConverter is little-endian on Windows, so &H1001 goes out as bytes 01 10.
            Array.ConstrainedCopy(BitConverter.GetBytes(uint16val), 0, ret.command.Data, ret.n, 2)
            ret.n = ret.n + 2
            'length of entry
            uint16val = 100
            Array.ConstrainedCopy(BitConverter.GetBytes(uint16val), 0, ret.command.Data, ret.n, 2)
            ret.n = ret.n + 2
            'version
            ret.command.Data(ret.n) = 1
            ret.n = ret.n + 1
            'datatype
            ret.command.Data(ret.n) = 18
            ret.n = ret.n + 1
            'load the datavalue
            Select Case FileOneType.Text
                ' Matching is case-sensitive, and the list item "Off" differs from "OFF". It and
                ' any unknown text fall to Else and are sent as 0.
                Case "OFF"
                    uint8val = 0
                Case "one file"
                    uint8val = 1
                Case "every new start"
                    uint8val = 2
                Case "every hour"
                    uint8val = 4
                Case "every hour with ringbuffer"
                    uint8val = 17
                Case "every day"
                    uint8val = 5
                Case "at new event (time)"
                    uint8val = 9
                Case "at new event (keyword)(PDF)"
                    uint8val = 10

                Case Else
                    uint8val = 0
            End Select


            ret.command.Data(ret.n) = uint8val
            ret.n = ret.n + 1


            uint32val = 100000000
            Array.ConstrainedCopy(BitConverter.GetBytes(uint32val), 0, ret.command.Data, ret.n, 4)
            ret.n = ret.n + 4
            ' Each block owns a fixed slot of the frame, whatever the one before it used. The
            ' first starts at 0, the second at 104 and the fast-mount block at 208.
            ret.n = 104
            'Second file type
            uint16val = &H1001
            Array.ConstrainedCopy(BitConverter.GetBytes(uint16val), 0, ret.command.Data, ret.n, 2)
            ret.n = ret.n + 2
            'length of entry
            uint16val = 100
            Array.ConstrainedCopy(BitConverter.GetBytes(uint16val), 0, ret.command.Data, ret.n, 2)
            ret.n = ret.n + 2
            'version
            ret.command.Data(ret.n) = 2
            ret.n = ret.n + 1
            'datatype
            ret.command.Data(ret.n) = 0
            ret.n = ret.n + 1
            'load the datavalue

            Select Case FileTwoType.Text
                Case "OFF"
                    uint8val = 0
                Case "one file"
                    uint8val = 1
                Case "every new start"
                    uint8val = 2
                Case "every hour"
                    uint8val = 4
                Case "every hour with ringbuffer"
                    uint8val = 17
                Case "every day"
                    uint8val = 5
                Case "at new event (time)"
                    uint8val = 9
                Case "at new event (keyword)(PDF)"
                    uint8val = 10

                Case Else
                    uint8val = 0
            End Select

            ret.command.Data(ret.n) = uint8val
            ret.n = ret.n + 1
            uint32val = 100000000
            Array.ConstrainedCopy(BitConverter.GetBytes(uint32val), 0, ret.command.Data, ret.n, 4)
            ret.n = ret.n + 4

            'Store FAST mode
            ret.n = 208
            'First file type
            uint16val = &H1002
            Array.ConstrainedCopy(BitConverter.GetBytes(uint16val), 0, ret.command.Data, ret.n, 2)
            ret.n = ret.n + 2
            'length of entry
            uint16val = 100
            Array.ConstrainedCopy(BitConverter.GetBytes(uint16val), 0, ret.command.Data, ret.n, 2)
            ret.n = ret.n + 2
            'store value
            ret.command.Data(ret.n) = FastMount.Checked
            ret.n = ret.n + 1
            ' Filesystem sync time
            uint16val = 100
            Try
                'convert user input to milli seconds value
                Dim str As String = Me.FSsynctime.Text
                ' replace dots and commas
                str = str.Replace(".", "")
                ' Dots and commas are dropped, not read as decimal marks. "5.000" becomes 5000,
                ' while "1,5" becomes 15 and is then raised to 100.
                str = str.Replace(",", "")
                ' The bounds below hold the value between 100 and 60000 ms, inside UInt16, so the
                ' conversion to syncms cannot overflow.
                Dim f64val As Double = Convert.ToDouble(str)

                'check boundaries
                If (f64val > 60000) Then
                    f64val = 60000
                ElseIf (f64val < 100) Then
                    f64val = 100
                End If

                'convert into integer
                Dim syncms As UInt16 = CType(f64val, UInt16)
                'copy into command
                Array.ConstrainedCopy(BitConverter.GetBytes(syncms), 0, ret.command.Data, ret.n, 2)
                'increment array counter
            Catch ex As Exception
                TimerGUI.Enabled = False
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
            ' This advance sits outside the inner Try. Length is 215 (208 + 2 + 2 + 1 + 2).
            ret.n = ret.n + 2
            'store length to sent and then send command (completing other fields first if necessary)
            ' add the check varible
            ret.command.Length = ret.n
            ret.command.CRC = 0
            ret.command = Form1.ComPortConfig.SendCommand(ret.command)
            ' The button turns yellow after sending and returns to transparent once
            ' AviShowAnswerHandler processes the reply.
            WriteConfig.BackColor = Color.Yellow
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This fires on every keystroke. Only the exact, case-sensitive whole text triggers a command,
    ''' and MaxLength 10 leaves room for both words.
    ''' </summary>
    Private Sub formatstick_TextChanged(sender As Object, e As EventArgs) Handles formatstick.TextChanged
        ' USB Stick change format
        If formatstick.Text = "KILLALL" Then
            Select Case MsgBox("Are you sure you want to delete all data and format the USB drive ?", MsgBoxStyle.YesNo, "?")
                Case MsgBoxResult.Yes
                    ' This box is modal, so the format command goes out only after it is
                    ' dismissed.
                    MessageBox.Show("Logger reboots when done")
                    send_format_cmd()
                    ' Clearing the box raises TextChanged again with empty text, which matches
                    ' neither command.
                    formatstick.Text = ""
                    Try
                        ' The port is closed while the logger reboots and reopened after about 5.5
                        ' s. The UI thread is blocked during the sleeps.
                        Form1.ComPortConfig.CloseCOMPorts()
                        Application.DoEvents()
                        Application.DoEvents()
                        Thread.Sleep(5000)
                        Application.DoEvents()
                        Thread.Sleep(500)
                        Form1.ComPortConfig.OpenCOMPorts()
                    Catch ex As Exception

                    End Try

                Case MsgBoxResult.Cancel
                    MessageBox.Show("Cancel button")
                Case MsgBoxResult.No
                    formatstick.Text = ""
            End Select
        End If

        If formatstick.Text = "USBSTRESS" Then
            Select Case MsgBox("Are you sure you want to start endless USB stress test. Can be interrupted by power on/off only ?", MsgBoxStyle.YesNo, "?")
                Case MsgBoxResult.Yes
                    MessageBox.Show("Remember to format stick after interrupting test")
                    send_test_start_cmd()
                    formatstick.Text = ""
                Case MsgBoxResult.Cancel
                    MessageBox.Show("Cancel button")
                Case MsgBoxResult.No
                    formatstick.Text = ""
            End Select

        End If
    End Sub

    Sub send_format_cmd()
        Dim ret As FormatCom_c.return_s
        Dim ascii As New ASCIIEncoding
        Dim result_bytes(100) As Byte
        Dim uint32val As UInt32
        Dim uint16val As UInt16
        Dim ascii2 As New ASCIIEncoding
        TimerGUI.Enabled = True
        Try

            ReDim ret.command.Data(500)
            'create empty flag object
            ret.flag = Nothing
            'now create flag object with defined size
            ReDim ret.flag(8)
            'send command
            ret.command.Header = Form1.ComPortConfig.CMD_Header
            ret.command.Type = Form1.ComPortConfig.CMD_USBformat
            ' Length is fixed at 20 here, not taken from ret.n.
            ret.command.Length = 20 'host response
            ret.command.RW = Form1.ComPortConfig.CMD_Write
            ret.n = 0

            ret.n = ret.n + _form1.ComPortConfig.SetFingerPrint(ret.command)
            ret.n = ret.n + _form1.ComPortConfig.SetVersion(ret.command, 1)

            'load the datavalue
            'add sub entry
            ret.n = ret.n + _form1.ComPortConfig.SetInt16(ret.command, 4118, ret.n)

            ret.command.CRC = 0
            ret.command = Form1.ComPortConfig.SendCommand(ret.command)

        Catch ex As Exception

        End Try
    End Sub

    Sub send_test_start_cmd()
        Dim ret As FormatCom_c.return_s
        Dim ascii As New ASCIIEncoding
        Dim result_bytes(100) As Byte
        Dim uint32val As UInt32
        Dim uint16val As UInt16
        Dim ascii2 As New ASCIIEncoding
        TimerGUI.Enabled = True
        Try

            ReDim ret.command.Data(500)
            'create empty flag object
            ret.flag = Nothing
            'now create flag object with defined size
            ReDim ret.flag(8)
            'send command
            ret.command.Header = Form1.ComPortConfig.CMD_Header
            ret.command.Type = Form1.ComPortConfig.CMD_USBtest
            ret.command.Length = 20 'host response
            ret.command.RW = Form1.ComPortConfig.CMD_Write
            ret.n = 0

            ret.n = ret.n + _form1.ComPortConfig.SetFingerPrint(ret.command)
            ret.n = ret.n + _form1.ComPortConfig.SetVersion(ret.command, 1)

            'load the datavalue
            'add sub entry
            ret.n = ret.n + _form1.ComPortConfig.SetInt16(ret.command, 0, ret.n)
            'add data value
            ret.command.Data(ret.n) = &H42 'start test

            ret.command.CRC = 0
            ret.command = Form1.ComPortConfig.SendCommand(ret.command)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        ' USB Stick enable expert
        Dim show As Boolean
        ' Label8's visibility decides the toggle for every expert control. Hiding them leaves any
        ' typed text in formatstick.
        If Not Label8.Visible Then
            show = True
        Else
            show = False
        End If
        Label8.Visible = show
        Label3.Visible = show
        Label5.Visible = show
        Label4.Visible = show
        formatstick.Visible = show
    End Sub

End Class
