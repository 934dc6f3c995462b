Imports System.Threading

''' <summary>
''' Settings and live view of the IMU. As on the ADC page, TimerGUI waits for a settings reply and
''' TimerReadIMU polls readings; a settings read or write turns live polling off until the reply
''' has been shown.
''' </summary>
Public Class IMUControl_c
    Public localCMD As COMPortConfig_c.BinaryCMD_s
    Dim _form1 As Form1

    ' Stream codes of the IMU and the names shown for them.
    Dim Streams As New Dictionary(Of UInt16, String) From {
        {Form1.STREAM_DAPR_IMU_File, "IMU File"},
        {Form1.STREAM_DAPR_Cust_IMU_IXDETIX_Logger, "Custom IXDETIX Logger"},
        {Form1.STREAM_DAPR_Cust_IMU_MAR3, "Custom MAR3"},
        {Form1.STREAM_DAPR_Cust_IMU_DRARERIA_Logger, "Custom DRARERIA Logger"},
        {Form1.STREAM_DAPR_generic_eIMU, "Generic eIMU"},
        {Form1.STREAM_DAPR_IMU_Network, "IMU Network"}}

    Public Sub New(ByVal form1 As Form1)
        ' This call is required by the designer.
        InitializeComponent()
        _form1 = form1
        ComboStream.Items.AddRange(Streams.Values.ToArray())
    End Sub

    Public Sub FormSelected()
        Read_IMU_Settings()
    End Sub

    Dim ticks_waited As Integer
    Private Sub TimerReadIMU_Tick(sender As Object, e As EventArgs) Handles TimerReadIMU.Tick
        Dim CMD As COMPortConfig_c.BinaryCMD_s

        ' A request is outstanding for up to ten ticks, as on the ADC page.
        If (ticks_waited > 0 And ticks_waited < 10) Then
            ticks_waited += 1
            Exit Sub
        End If

        ReDim CMD.Data(1)
        CMD.Header = Form1.ComPortConfig.CMD_Header
        CMD.Type = Form1.ComPortConfig.CMD_IMUvalues
        CMD.RW = Form1.ComPortConfig.CMD_Read
        CMD.Length = 1
        CMD.Data(0) = Form1.ComPortConfig.CMD_Read
        CMD.CRC = 0
        Form1.ComPortConfig.SendCommand(CMD)
        ticks_waited = 1
    End Sub

    ''' <summary>
    ''' Shows the four Int32 readings at 0, 4, 8 and 12.
    ''' </summary>
    Public Function IMUval_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        ticks_waited = 0
        If Not (CMD.Status = COMPortConfig_c.bCMDStatus_e.Valid) Then
            Application.DoEvents()
            Thread.Sleep(500)
        Else
            Try
                IMU1.Text = BitConverter.ToInt32(CMD.Data, 0).ToString()
                IMU2.Text = BitConverter.ToInt32(CMD.Data, 4).ToString()
                IMU3.Text = BitConverter.ToInt32(CMD.Data, 8).ToString()
                IMU4.Text = BitConverter.ToInt32(CMD.Data, 12).ToString()
            Catch ex As Exception

            End Try
        End If
        Return CMD
    End Function

    Public Sub Read_IMU_Settings()
        ' A new localCMD drops any older reply, so TimerGUI waits for this one.
        localCMD = New COMPortConfig_c.BinaryCMD_s
        TimerGUI.Enabled = True
        TimerReadIMU.Enabled = False
        ReadConfig.BackColor = Color.Yellow

        Try
            Dim ret As New FormatCom_c.return_s
            ReDim ret.command.Data(1)
            ret.command.Header = Form1.ComPortConfig.CMD_Header
            ret.command.Type = Form1.ComPortConfig.CMD_IMUsettings
            ret.command.Length = 0
            ret.command.RW = Form1.ComPortConfig.CMD_Read
            ret.command.CRC = 0
            ret.command = Form1.ComPortConfig.SendCommand(ret.command)
        Catch ex As Exception

        End Try
    End Sub

    Public Function AviIMUSettings_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        ' Holds the reply for TimerGUI_Tick to pick up.
        localCMD = CMD
        Return (New COMPortConfig_c.BinaryCMD_s)
    End Function

    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click
        Read_IMU_Settings()
    End Sub

    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick
        AviShowAnswerHandler(localCMD)
    End Sub

    ''' <summary>
    ''' Shows the stream code at 8-9; an unknown code shows "undefined".
    ''' </summary>
    Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        If IsNothing(localCMD.Data) Then
            Return (-1)
        End If

        If _form1.ComPortConfig.CheckFingerPrint(CMD) Then
            Dim stream As UInt16 = BitConverter.ToUInt16(CMD.Data, 8)
            If Streams.ContainsKey(stream) Then
                ComboStream.Text = Streams(stream)
            Else
                ComboStream.Text = "undefined"
            End If
        End If
        ' Once any reply is present, settings polling stops and live polling starts.
        TimerGUI.Enabled = False
        TimerReadIMU.Enabled = True

        ReadConfig.BackColor = Color.Transparent
        WriteConfig.BackColor = Color.Transparent
        Return (CMD)
    End Function

    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click
        ' Text that names no stream writes the IMU file stream, as the ADC page writes its first.
        Dim stream As UInt16 = Form1.STREAM_DAPR_IMU_File
        For Each s In Streams
            If s.Value = ComboStream.Text Then stream = s.Key
        Next
        localCMD = New COMPortConfig_c.BinaryCMD_s
        TimerReadIMU.Enabled = False
        TimerGUI.Enabled = True
        _form1.Note.Text = "Reboot device to activate changes"

        Try
            Dim ret As New FormatCom_c.return_s
            ReDim ret.command.Data(500)
            ret.command.Header = Form1.ComPortConfig.CMD_Header
            ret.command.Type = Form1.ComPortConfig.CMD_IMUsettings
            ret.command.Length = 10
            ret.command.RW = Form1.ComPortConfig.CMD_Write
            ret.n = 0
            ret.n += _form1.ComPortConfig.SetFingerPrint(ret.command)
            ret.n += _form1.ComPortConfig.SetVersion(ret.command, 1)
            ret.n += _form1.ComPortConfig.SetInt16(ret.command, Form1.CONFBLOCK_IMU, ret.n)
            ret.n += _form1.ComPortConfig.SetInt16(ret.command, stream, ret.n)
            ret.command.CRC = 0
            ret.command = Form1.ComPortConfig.SendCommand(ret.command)
            WriteConfig.BackColor = Color.Yellow
        Catch ex As Exception

        End Try
    End Sub
End Class
