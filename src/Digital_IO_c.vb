' Drives a four-channel digital I/O settings panel over a binary command link. A read sends an
' empty CMD_IOCNTRLsettings request, and a write packs the panel's mode, value and sum fields into
' a payload of declared length 150. Replies are not processed when they arrive: AviIOCntrl_Answer
' only stores them in localCMD. TimerGUI, enabled by both read and write, calls
' AviShowAnswerHandler on each tick until a reply with data is present; that handler then fills
' the panel, stops the timer and resets the button colours. The sums last read are kept so that a
' later write can flag whether the user changed any of them, and the owning form's DRARERIALogger
' buttons mirror this panel's yellow busy colour.
Imports System.Data.OleDb
Imports System.Text

Imports System.IO.Ports
Imports Tallavo._0___Companion.FormatCom_c
Imports Tallavo._0___Companion.COMPortConfig_c

Public Class Digital_IO_c

    ''' <summary>
    ''' Latest reply handed over by AviIOCntrl_Answer. It is cleared before each send, so the timer
    ''' handler treats a Nothing Data array as "no reply yet".
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s
    ''' <summary>
    ''' Set during a write when any sum box differs from the value last read, and sent as byte 75 of
    ''' the payload (255 or 0). It is cleared again whenever a reply is shown.
    ''' </summary>
    Dim OverwriteSum As Boolean
    ''' <summary>
    ''' Sum1_rec to Sum4_rec hold the sums decoded from the last accepted reply. They start at 0, so
    ''' a write before any read flags every nonzero sum as changed.
    ''' </summary>
    Dim Sum1_rec As UInt32
    Dim Sum2_rec As UInt32
    Dim Sum3_rec As UInt32
    Dim Sum4_rec As UInt32

    Private _form1 As Form1

#Region "Methodes d'instance..."

    ''' <summary>
    ''' The owning form supplies ComPortConfig and the DRARERIALogger buttons whose colours track this
    ''' panel.
    ''' </summary>
    Public Sub New(form1 As Form1)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        _form1 = form1

    End Sub

#End Region

    ''' <summary>
    ''' Runs the same read request as the ReadConfig button, so the fields are refreshed from the
    ''' device each time the panel is selected.
    ''' </summary>
    Public Sub FormSelected()

        Read_IOcntrl_Settings()

    End Sub

    Private Sub StreamTo_Click(sender As Object, e As EventArgs) Handles StreamTo.Click

    End Sub

#Region "########################## Digital I/O Configuration ####################################################"

    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click

        Read_IOcntrl_Settings()


    End Sub

    ''' <summary>
    ''' Sends a read request with no payload and returns 0 whether or not the send succeeded. The
    ''' reply is picked up later by the TimerGUI tick, not here.
    ''' </summary>
    Function Read_IOcntrl_Settings()

        Dim p As Integer
        Dim cmd_return As FormatCom_c.return_s
        Dim cmd_reply As String

        Dim encoding As ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim txData(100) As Byte

        ' Clearing the stored reply before the request goes out keeps the tick handler from
        ' showing a stale answer from an earlier exchange.
        localCMD = Nothing

        ' The timer is enabled before the send. If the send throws, the catch below swallows the
        ' exception and the timer keeps ticking, with the button still yellow, because the handler
        ' returns early until a reply with data is stored.
        TimerGUI.Enabled = True

        Try

            ReDim cmd_return.command.Data(1)
            ReDim cmd_return.flag(8)

            ' Yellow marks a request in flight on both this panel and the logger.
            ' AviShowAnswerHandler sets both back to Transparent.
            ReadConfig.BackColor = Color.Yellow
            _form1.DRARERIALogger.ReadConfig.BackColor = Color.Yellow

            cmd_return.command.Header = Form1.ComPortConfig.CMD_Header
            cmd_return.command.Type = Form1.ComPortConfig.CMD_IOCNTRLsettings
            cmd_return.command.Length = 0

            cmd_return.n = 0
            cmd_return.command.RW = Form1.ComPortConfig.CMD_Read

            cmd_return.n += 1

            cmd_return.command.CRC = 0
            ' The command returned by SendCommand replaces the local one. The answer that gets
            ' rendered comes separately through AviIOCntrl_Answer.
            cmd_return.command = Form1.ComPortConfig.SendCommand(cmd_return.command)


        Catch ex As Exception

        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Stores the reply for the timer and does no decoding itself. With no explicit Return, the
    ''' caller receives the default value of BinaryCMD_s.
    ''' </summary>
    Public Function AviIOCntrl_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        ' !!!!!! Only called in Binary mode !!!!!!!!!!!!
        ' This only handles the receving of the answer

        localCMD = CMD          ' Global store for timer-routine that handles responce to user


    End Function

    ''' <summary>
    ''' Each tick tries to render localCMD. While no reply has arrived, the handler returns early
    ''' and leaves the timer enabled, so this works as a polling loop.
    ''' </summary>
    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick

        AviShowAnswerHandler(localCMD)

    End Sub

    ''' <summary>
    ''' Decodes a settings reply into the panel. Bytes 10-13 hold one mode code per channel, 14-21
    ''' hold four 16-bit values, and 24-39 hold four 32-bit sums; bytes 22-23 are not read. The
    ''' early return of -1 checks localCMD rather than the CMD parameter, and the timer passes
    ''' localCMD, so the two are the same.
    ''' </summary>
    Public Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)

        Dim p As Integer
        Dim cmd_return As FormatCom_c.return_s

        ReDim cmd_return.command.Data(500)
        ReDim cmd_return.flag(8)

        Dim temp As Integer
        Dim temp32 As UInt32
        Dim encoding As ASCIIEncoding = New System.Text.ASCIIEncoding()

        If IsNothing(localCMD.Data) Then
            Return -1
        End If

        ' Fill in on form

        If _form1.ComPortConfig.CheckFingerPrint(CMD) Then

            ' Only a reply that passes the fingerprint check updates the fields. A failing reply
            ' still falls through to the code below that stops the timer and resets the colours.
            Dim version As Integer

            version = _form1.ComPortConfig.CheckVersion(CMD)

            ' Channel 1
            Select Case CMD.Data(10)
                ' Codes 6 and 7 (Flash), which the write path sends, are decoded here as well.
                Case 6 ' (00 010 0 10) :
                    Mode1.Text = "Flash: On"
                Case 7 ' (00 010 0 11) :
                    Mode1.Text = "Flash: Off"
                Case 0 ' (00 001 0 00) :
                    Mode1.Text = "Off"
                Case 1 ' (00 001 0 01) :
                    Mode1.Text = "Impulse: Rising edge"
                Case 2 ' (00 001 0 10) :
                    Mode1.Text = "Impulse: Falling edge"
                Case 3 ' (00 001 0 11) :
                    Mode1.Text = "Level: High"
                Case 4 ' (00 001 1 00) :
                    Mode1.Text = "Level: Low"
                Case 5 ' (00 001 1 01) :
                    Mode1.Text = "Impulse: Both edges"
                Case 8 ' (00 010 0 00) :
                    Mode1.Text = "Status: ADC"
                Case 9 ' (00 010 0 01)
                    Mode1.Text = "Status: IO"
                ' Any code above 9 is shown as "Off", so the next write sends it back as code 0.
                Case Else ' (00 001 0 00) :
                    Mode1.Text = "Off"
            End Select

            ' Channel 2
            Select Case CMD.Data(11)
                ' Channels 2-4 use the identical code table on bytes 11, 12 and 13. A change to
                ' the code list has to be made in all four read tables here and all four write
                ' tables in Write_DigitalIO_Settings.
                Case 6 ' (00 010 0 10) :
                    Mode2.Text = "Flash: On"
                Case 7 ' (00 010 0 11) :
                    Mode2.Text = "Flash: Off"
                Case 0 ' (00 001 0 00) :
                    Mode2.Text = "Off"
                Case 1 ' (00 001 0 01) :
                    Mode2.Text = "Impulse: Rising edge"
                Case 2 ' (00 001 0 10) :
                    Mode2.Text = "Impulse: Falling edge"
                Case 3 ' (00 001 0 11) :
                    Mode2.Text = "Level: High"
                Case 4 ' (00 001 1 00) :
                    Mode2.Text = "Level: Low"
                Case 5 ' (00 001 1 01) :
                    Mode2.Text = "Impulse: Both edges"
                Case 8 ' (00 010 0 00) :
                    Mode2.Text = "Status: ADC"
                Case 9 ' (00 010 0 01)
                    Mode2.Text = "Status: IO"
                Case Else ' (00 001 0 00) :
                    Mode2.Text = "Off"
            End Select

            ' Channel 3
            Select Case CMD.Data(12)
                Case 6 ' (00 010 0 10) :
                    Mode3.Text = "Flash: On"
                Case 7 ' (00 010 0 11) :
                    Mode3.Text = "Flash: Off"
                Case 0 ' (00 001 0 00) :
                    Mode3.Text = "Off"
                Case 1 ' (00 001 0 01) :
                    Mode3.Text = "Impulse: Rising edge"
                Case 2 ' (00 001 0 10) :
                    Mode3.Text = "Impulse: Falling edge"
                Case 3 ' (00 001 0 11) :
                    Mode3.Text = "Level: High"
                Case 4 ' (00 001 1 00) :
                    Mode3.Text = "Level: Low"
                Case 5 ' (00 001 1 01) :
                    Mode3.Text = "Impulse: Both edges"
                Case 8 ' (00 010 0 00) :
                    Mode3.Text = "Status: ADC"
                Case 9 ' (00 010 0 01)
                    Mode3.Text = "Status: IO"
                Case Else ' (00 001 0 00) :
                    Mode3.Text = "Off"
            End Select

            ' Channel 4
            Select Case CMD.Data(13)
                Case 6 ' (00 010 0 10) :
                    Mode4.Text = "Flash: On"
                Case 7 ' (00 010 0 11) :
                    Mode4.Text = "Flash: Off"
                Case 0 ' (00 001 0 00) :
                    Mode4.Text = "Off"
                Case 1 ' (00 001 0 01) :
                    Mode4.Text = "Impulse: Rising edge"
                Case 2 ' (00 001 0 10) :
                    Mode4.Text = "Impulse: Falling edge"
                Case 3 ' (00 001 0 11) :
                    Mode4.Text = "Level: High"
                Case 4 ' (00 001 1 00) :
                    Mode4.Text = "Level: Low"
                Case 5 ' (00 001 1 01) :
                    Mode4.Text = "Impulse: Both edges"
                Case 8 ' (00 010 0 00) :
                    Mode4.Text = "Status: ADC"
                Case 9 ' (00 010 0 01)
                    Mode4.Text = "Status: IO"
                Case Else ' (00 001 0 00) :
                    Mode4.Text = "Off"
            End Select

            ' Each value takes two bytes, low byte first on a little-endian host. For example,
            ' bytes 0x10 and 0x27 at 14-15 give 0x2710 = 10000 in Value1.
            temp = BitConverter.ToUInt16(CMD.Data, 14) : Value1.Text = temp.ToString
            temp = BitConverter.ToUInt16(CMD.Data, 16) : Value2.Text = temp.ToString
            temp = BitConverter.ToUInt16(CMD.Data, 18) : Value3.Text = temp.ToString
            temp = BitConverter.ToUInt16(CMD.Data, 20) : Value4.Text = temp.ToString

            ' The sums are displayed and also kept in Sum1_rec to Sum4_rec as the baseline that
            ' the next write compares against.
            temp32 = BitConverter.ToUInt32(CMD.Data, 24) : Sum1.Text = temp32.ToString : Sum1_rec = temp32
            temp32 = BitConverter.ToUInt32(CMD.Data, 28) : Sum2.Text = temp32.ToString : Sum2_rec = temp32
            temp32 = BitConverter.ToUInt32(CMD.Data, 32) : Sum3.Text = temp32.ToString : Sum3_rec = temp32
            temp32 = BitConverter.ToUInt32(CMD.Data, 36) : Sum4.Text = temp32.ToString : Sum4_rec = temp32

            ' A fresh read clears the flag; the next write recomputes it against these baselines
            ' in any case.
            OverwriteSum = False


        Else

        End If

        ' Reached whether or not the fingerprint matched. It ends the polling and clears the busy
        ' colours of both the read and the write buttons.
        TimerGUI.Enabled = False

        ReadConfig.BackColor = Color.Transparent
        _form1.DRARERIALogger.ReadConfig.BackColor = Color.Transparent
        WriteConfig.BackColor = Color.Transparent
        _form1.DRARERIALogger.WriteConfig.BackColor = Color.Transparent

    End Function

    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click

        Write_DigitalIO_Settings()

    End Sub

    ''' <summary>
    ''' Builds and sends the write payload from the panel's current fields. Up to the values,
    ''' positions come from the running counter n; the sums and the overwrite flag go at fixed
    ''' indices 24-39 and 75, matching what AviShowAnswerHandler reads. For the mode bytes to land
    ''' at 10-13 as the read path expects, the bytes before them must total 10.
    ''' </summary>
    Function Write_DigitalIO_Settings()

        Dim cmd_return As FormatCom_c.return_s

        Dim cmd_reply As String
        Dim encoding As ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim txData(100) As Byte

        Dim temp As UInt16
        Dim temp32 As UInt32
        Dim i32 As Int32

        Dim encoding0 As New System.Text.ASCIIEncoding

        ' Same hand-off as the read: the old reply is cleared and polling starts, so the device's
        ' answer to the write is rendered back into the panel.
        localCMD = Nothing

        TimerGUI.Enabled = True

        '-------------------------- Version 0 ---------------------------------------------
        Try

            ReDim cmd_return.command.Data(500)
            ReDim cmd_return.flag(8)

            cmd_return.command.Header = Form1.ComPortConfig.CMD_Header
            cmd_return.command.Type = Form1.ComPortConfig.CMD_IOCNTRLsettings
            ' Length is fixed at 150 regardless of how many bytes below are filled, and n is never
            ' passed to SendCommand.
            cmd_return.command.Length = 150

            cmd_return.command.RW = Form1.ComPortConfig.CMD_Write

            cmd_return.n = 0

            ' n advances by whatever SetFingerPrint, SetVersion and SetInt16 each return, and the
            ' next field is written at that position.
            cmd_return.n += _form1.ComPortConfig.SetFingerPrint(cmd_return.command)     ' set the finger print


            cmd_return.n += _form1.ComPortConfig.SetVersion(cmd_return.command, 1)

            cmd_return.n += _form1.ComPortConfig.SetInt16(cmd_return.command,
                                                          4114,
                                                          cmd_return.n)      ' 2 Bytes


            ' The board type chosen in ComboBox1 becomes a 16-bit word. Any text not listed falls
            ' back to the same word as "Generic ADC".
            Select Case ComboBox1.Text
                Case "Generic ADC"
                    temp = 12292
                Case "Custom MAR3"
                    temp = 12293
                Case "Custom IXDETIX Logger"
                    temp = 12291
                Case Else ' (00 001 0 00) :
                    temp = 12292
            End Select
            Array.ConstrainedCopy(BitConverter.GetBytes(temp), 0,
                                  cmd_return.command.Data, cmd_return.n, 2) : cmd_return.n += 2

            ' The texts map to the same codes that AviShowAnswerHandler decodes. There is no Case
            ' Else, so an unmatched text leaves the byte at 0 from the fresh ReDim (shown as "Off"
            ' on read), and n still advances by one.
            Select Case Mode1.Text
                Case "Off"
                    cmd_return.command.Data(cmd_return.n) = 0 ' (00 001 0 00) :
                Case "Impulse: Rising edge"
                    cmd_return.command.Data(cmd_return.n) = 1 ' (00 001 0 01) :
                Case "Impulse: Falling edge"
                    cmd_return.command.Data(cmd_return.n) = 2 ' (00 001 0 10) :
                Case "Level: High"
                    cmd_return.command.Data(cmd_return.n) = 3 ' (00 001 0 11) :
                Case "Level: Low"
                    cmd_return.command.Data(cmd_return.n) = 4 ' (00 001 1 00) :
                Case "Impulse: Both edges"
                    cmd_return.command.Data(cmd_return.n) = 5 ' (00 001 1 01) :
                Case "Flash: On"
                    cmd_return.command.Data(cmd_return.n) = 6 ' (00 010 0 10) :
                Case "Flash: Off"
                    cmd_return.command.Data(cmd_return.n) = 7 ' (00 010 0 11) :
                Case "Status: ADC"
                    cmd_return.command.Data(cmd_return.n) = 8 ' (00 010 0 00) :
                Case "Status: IO"
                    cmd_return.command.Data(cmd_return.n) = 9 ' (00 010 0 01) :
            End Select : cmd_return.n += 1     ' 1 byte

            Select Case Mode2.Text
                Case "Off"
                    cmd_return.command.Data(cmd_return.n) = 0 ' (00 001 0 00) :
                Case "Impulse: Rising edge"
                    cmd_return.command.Data(cmd_return.n) = 1 ' (00 001 0 01) :
                Case "Impulse: Falling edge"
                    cmd_return.command.Data(cmd_return.n) = 2 ' (00 001 0 10) :
                Case "Level: High"
                    cmd_return.command.Data(cmd_return.n) = 3 ' (00 001 0 11) :
                Case "Level: Low"
                    cmd_return.command.Data(cmd_return.n) = 4 ' (00 001 1 00) :
                Case "Impulse: Both edges"
                    cmd_return.command.Data(cmd_return.n) = 5 ' (00 001 1 01) :
                Case "Flash: On"
                    cmd_return.command.Data(cmd_return.n) = 6 ' (00 010 0 10) :
                Case "Flash: Off"
                    cmd_return.command.Data(cmd_return.n) = 7 ' (00 010 0 11) :
                Case "Status: ADC"
                    cmd_return.command.Data(cmd_return.n) = 8 ' (00 010 0 00) :
                Case "Status: IO"
                    cmd_return.command.Data(cmd_return.n) = 9 ' (00 010 0 01) :
            End Select : cmd_return.n += 1     ' 1 byte

            Select Case Mode3.Text
                Case "Off"
                    cmd_return.command.Data(cmd_return.n) = 0 ' (00 001 0 00) :
                Case "Impulse: Rising edge"
                    cmd_return.command.Data(cmd_return.n) = 1 ' (00 001 0 01) :
                Case "Impulse: Falling edge"
                    cmd_return.command.Data(cmd_return.n) = 2 ' (00 001 0 10) :
                Case "Level: High"
                    cmd_return.command.Data(cmd_return.n) = 3 ' (00 001 0 11) :
                Case "Level: Low"
                    cmd_return.command.Data(cmd_return.n) = 4 ' (00 001 1 00) :
                Case "Impulse: Both edges"
                    cmd_return.command.Data(cmd_return.n) = 5 ' (00 001 1 01) :
                Case "Flash: On"
                    cmd_return.command.Data(cmd_return.n) = 6 ' (00 010 0 10) :
                Case "Flash: Off"
                    cmd_return.command.Data(cmd_return.n) = 7 ' (00 010 0 11) :
                Case "Status: ADC"
                    cmd_return.command.Data(cmd_return.n) = 8 ' (00 010 0 00) :
                Case "Status: IO"
                    cmd_return.command.Data(cmd_return.n) = 9 ' (00 010 0 01) :
            End Select : cmd_return.n += 1     ' 1 byte

            Select Case Mode4.Text
                Case "Off"
                    cmd_return.command.Data(cmd_return.n) = 0 ' (00 001 0 00) :
                Case "Impulse: Rising edge"
                    cmd_return.command.Data(cmd_return.n) = 1 ' (00 001 0 01) :
                Case "Impulse: Falling edge"
                    cmd_return.command.Data(cmd_return.n) = 2 ' (00 001 0 10) :
                Case "Level: High"
                    cmd_return.command.Data(cmd_return.n) = 3 ' (00 001 0 11) :
                Case "Level: Low"
                    cmd_return.command.Data(cmd_return.n) = 4 ' (00 001 1 00) :
                Case "Impulse: Both edges"
                    cmd_return.command.Data(cmd_return.n) = 5 ' (00 001 1 01) :
                Case "Flash: On"
                    cmd_return.command.Data(cmd_return.n) = 6 ' (00 010 0 10) :
                Case "Flash: Off"
                    cmd_return.command.Data(cmd_return.n) = 7 ' (00 010 0 11) :
                Case "Status: ADC"
                    cmd_return.command.Data(cmd_return.n) = 8 ' (00 010 0 00) :
                Case "Status: IO"
                    cmd_return.command.Data(cmd_return.n) = 9 ' (00 010 0 01) :
            End Select : cmd_return.n += 1     ' 1 byte

            ' CInt is followed by an implicit narrowing into the UInt16 temp. Non-numeric text, or
            ' a number outside 0 to 65535, throws under VB's default overflow checking and is sent
            ' as 0, with the box reset to "0". Fractional text is rounded by CInt.
            Try

                temp = CInt(Value1.Text)

            Catch ex As Exception
                temp = 0
                Value1.Text = "0"
            End Try
            Array.ConstrainedCopy(BitConverter.GetBytes(temp), 0,
                                  cmd_return.command.Data, cmd_return.n, 2) : cmd_return.n += 2

            Try
                temp = CInt(Value2.Text)
            Catch ex As Exception
                temp = 0
                Value2.Text = "0"
            End Try

            Array.ConstrainedCopy(BitConverter.GetBytes(temp), 0,
                                  cmd_return.command.Data, cmd_return.n, 2) : cmd_return.n += 2

            Try
                temp = CInt(Value3.Text)
            Catch ex As Exception
                temp = 0
                Value3.Text = "0"
            End Try
            Array.ConstrainedCopy(BitConverter.GetBytes(temp), 0,
                                  cmd_return.command.Data, cmd_return.n, 2) : cmd_return.n += 2

            Try
                temp = CInt(Value4.Text)
            Catch ex As Exception
                temp = 0
                Value4.Text = "0"
            End Try
            Array.ConstrainedCopy(BitConverter.GetBytes(temp), 0,
                                  cmd_return.command.Data, cmd_return.n, 2) : cmd_return.n += 2

            ' Starts as False; any sum below that differs from its last-read value sets it.
            OverwriteSum = False
            Try
                ' The text goes through CUInt, so only 0 to 4294967295 is kept. Negative, larger or
                ' non-numeric input is sent as 0 and the box is reset to "0".
                temp32 = CUInt(Sum1.Text)
            Catch ex As Exception
                temp32 = 0
                Sum1.Text = "0"
            End Try
            ' Example: the last read showed 500 and the user typed 0, so 500 <> 0 sets the flag
            ' and byte 75 becomes 255.
            If Sum1_rec <> temp32 Then OverwriteSum = True
            ' Written at fixed index 24 rather than at n, so each sum slot stays where the read
            ' path expects it. n is still advanced but no longer decides placement.
            Array.ConstrainedCopy(BitConverter.GetBytes(temp32), 0,
                                  cmd_return.command.Data, 24, 4) : cmd_return.n += 4


            Try
                temp32 = CUInt(Sum2.Text)
            Catch ex As Exception
                temp32 = 0
                Sum2.Text = "0"
            End Try
            If Sum2_rec <> temp32 Then OverwriteSum = True
            Array.ConstrainedCopy(BitConverter.GetBytes(temp32), 0,
                                  cmd_return.command.Data, 28, 4) : cmd_return.n += 4

            Try
                temp32 = CUInt(Sum3.Text)
            Catch ex As Exception
                temp32 = 0
                Sum3.Text = "0"
            End Try
            If Sum3_rec <> temp32 Then OverwriteSum = True
            Array.ConstrainedCopy(BitConverter.GetBytes(temp32), 0,
                                  cmd_return.command.Data, 32, 4) : cmd_return.n += 4

            Try
                temp32 = CUInt(Sum4.Text)
            Catch ex As Exception
                temp32 = 0
                Sum4.Text = "0"
            End Try
            If Sum4_rec <> temp32 Then OverwriteSum = True
            Array.ConstrainedCopy(BitConverter.GetBytes(temp32), 0,
                                  cmd_return.command.Data, 36, 4) : cmd_return.n += 4


            ' Spare
            cmd_return.n += 4       '40
            ' These increments only move n and write nothing, so the spare bytes stay 0 from the
            ' ReDim.
            cmd_return.n += 4       '44
            cmd_return.n += 4       '48
            cmd_return.n += 4       '52
            cmd_return.n += 4       '56
            cmd_return.n += 4       '60
            cmd_return.n += 4       '64
            cmd_return.n += 4       '68
            cmd_return.n += 4       '72
            cmd_return.n += 2       '74
            cmd_return.n += 1       '75
            ' The flag always goes at fixed index 75, whatever n holds at this point.
            If OverwriteSum Then cmd_return.command.Data(75) = 255 Else cmd_return.command.Data(75) = 0  ' Overwrite Sum Flag
            cmd_return.n += 1       '76


            cmd_return.command.CRC = 0
            cmd_return.command = Form1.ComPortConfig.SendCommand(cmd_return.command)

            ' Unlike the read path, the busy colour is set only after the send returns. An
            ' exception earlier leaves the Write buttons uncoloured while TimerGUI, enabled above,
            ' keeps polling.
            WriteConfig.BackColor = Color.Yellow
            _form1.DRARERIALogger.WriteConfig.BackColor = Color.Yellow


        Catch ex As Exception

        End Try

    End Function

#End Region

End Class
