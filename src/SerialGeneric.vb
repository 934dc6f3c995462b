''' <summary>
''' Form that reads and writes the settings of two serial data channels, A and B, over the binary
''' command link held by Form1's ComPortConfig. A read or a write starts by clearing localCMD,
''' enabling TimerGUI and sending a CMD_SerialGeneric packet. A reply stored through Settings_Answer
''' is then picked up by TimerGUI_Tick, which passes it to AviShowAnswerHandler. That method decodes
''' fixed byte offsets into the combo box texts and stops the timer. WriteConfig_Click encodes the
''' same texts back in the same field order, so the label-to-code tables in both directions have to
''' stay in step. The SelectedIndexChanged handlers keep the file endpoints and storage formats of
''' the two channels consistent while the user edits them.
''' </summary>
Public Class SerialGeneric
    'Shared settings
    Public localCMD As COMPortConfig_c.BinaryCMD_s
    ''' <summary>
    ''' Main form whose ComPortConfig checks the reply's fingerprint and version and writes the
    ''' header of outgoing write packets.
    ''' </summary>
    Private _form1 As Form1


    ''' <summary>
    ''' Keeps the given main form so the reply check and the write packet header can reach its
    ''' ComPortConfig through _form1.
    ''' </summary>
    Public Sub New(form1 As Form1)
        InitializeComponent()
        _form1 = form1
    End Sub
    ''' <summary>
    ''' Sends a settings read request each time this form is selected, so the controls are refilled
    ''' from the device's reply.
    ''' </summary>
    Public Sub FormSelected()
        Read_Settings()
    End Sub
    ''' <summary>
    ''' Sends a read request and returns 0 at once, without waiting for the answer; the timer shows
    ''' the answer later. ReadConfig stays yellow until AviShowAnswerHandler resets it. An exception
    ''' while the packet is built or sent is caught and dropped, which leaves TimerGUI running and
    ''' the button yellow.
    ''' </summary>
    Function Read_Settings()

        Dim n As FormatCom_c.return_s
        Dim ascii As New System.Text.ASCIIEncoding()
        Dim I As Integer
        Dim DefaultData(100) As Byte
        ' Clearing the previous reply makes the timer wait for the answer to this request instead
        ' of showing an old one again.
        localCMD = Nothing
        ' Enabled before sending, so a reply that arrives through Settings_Answer is handled on a
        ' following tick.
        Me.TimerGUI.Enabled = True

        Try
            ' Data gets a two-element buffer even though the request carries no payload bytes
            ' (Length is 0).
            ReDim n.command.Data(1)

            ReDim n.flag(8)


            Me.ReadConfig.BackColor = Color.Yellow

            'Fill the command packet
            n.command.Header = Form1.ComPortConfig.CMD_Header
            ' Type selects the serial generic settings block and RW marks the packet as a read, so
            ' the device is asked for its current values; CRC is set to 0 before the packet goes
            ' to SendCommand.
            n.command.Type = Form1.ComPortConfig.CMD_SerialGeneric
            n.command.Length = 0
            n.n = 0

            n.command.RW = Form1.ComPortConfig.CMD_Read
            n.n += 1
            n.command.CRC = 0

            'Send out the message
            n.command = Form1.ComPortConfig.SendCommand(n.command)

        Catch ex As Exception

        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Only stores the received packet in localCMD and touches no control; the display happens on a
    ''' later TimerGUI tick.
    ''' </summary>
    Function Settings_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        localCMD = CMD

    End Function

    ''' <summary>
    ''' Polls on every tick. AviShowAnswerHandler does nothing while localCMD has no Data and
    ''' disables the timer itself once it has processed a reply.
    ''' </summary>
    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick
        Me.AviShowAnswerHandler(localCMD)

    End Sub

    ''' <summary>
    ''' Decodes a settings reply into the channel A and B controls. Word fields are read with
    ''' BitConverter in the machine's byte order, and position codes are single bytes. Offsets 8 and
    ''' 10 hold file endpoint and storage format A, 12 to 15 the A position codes, and 16 and 18
    ''' forwarding endpoint and format A. Offsets 24 to 34 repeat this for B, and 20 to 23 are not
    ''' read. A code with no table entry shows as "undefined".
    ''' </summary>
    Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim ascii As New System.Text.ASCIIEncoding()
        Dim temp8 As Byte
        Dim temp16, length As UInt16
        Dim ProtokollVersion As Integer
        Dim value As Double

        ' Checks the field rather than CMD; the timer passes localCMD by reference, so both name
        ' the same packet. Returning here, before the timer is disabled, keeps the polling going
        ' until a reply arrives.
        If IsNothing(localCMD.Data) Then
            Return -1
        End If

        ' A reply that fails the fingerprint check changes no control text. It still reaches the
        ' code after this block, which stops the timer and re-enables WriteConfig.
        If (_form1.ComPortConfig.CheckFingerPrint(CMD) = True) Then
            ProtokollVersion = _form1.ComPortConfig.CheckVersion(CMD)
            If ProtokollVersion = 2 Then

            End If
            ' Example: reply bytes 8 and 9 holding 06 10 give 0x1006 on a little-endian machine,
            ' which is shown as "Generic file (A)". WriteConfig_Click encodes that label back to
            ' 0x1006.
            value = System.BitConverter.ToUInt16(CMD.Data, 8)
            Select Case (value)
                Case 1
                    Me.FileEndpointA.Text = "Off"
                Case &H1006
                    Me.FileEndpointA.Text = "Generic file (A)"
                Case &H1008
                    Me.FileEndpointA.Text = "Generic file (B)"
                Case Else
                    Me.FileEndpointA.Text = "undefined"
            End Select

            value = System.BitConverter.ToUInt16(CMD.Data, 10)
            Select Case (value)
                Case 1
                    Me.StorageFormatA.Text = "Off"
                Case 2
                    Me.StorageFormatA.Text = "Raw data"
                Case 3
                    Me.StorageFormatA.Text = "Timestamp+ASCII"
                Case 4
                    Me.StorageFormatA.Text = "Timestamp+HEX"
                Case 5
                    Me.StorageFormatA.Text = "User defined prefix+ASCII"
                Case Else
                    Me.StorageFormatA.Text = "undefined"
            End Select

            Dim paar As String

            ' Each of bytes 12 to 15 is one position code. The loop index picks both the byte and
            ' the control, so byte 12 fills Store1Pos1 and byte 15 fills Store1Pos4.
            For i As Integer = 12 To 15
                Select Case (CMD.Data(i))
                    Case 1
                        paar = "Off"
                    Case 2
                        paar = "Date,Time,MSec"
                    Case 3
                        paar = "Date,Time"
                    Case 50 '&H32
                        paar = "Source ($Rx)"
                    Case 100
                        paar = "IMU (xyz)"
                    Case 101
                        paar = "IMU (xyzabc)"
                    Case 102
                        paar = "GPS ($PUBX)"
                    Case 103
                        paar = "GPS (v, LAT, LON)"
                    Case Else
                        paar = "undefined"
                End Select

                Select Case i
                    Case 12
                        Me.Store1Pos1.Text = paar
                    Case 13
                        Me.Store1Pos2.Text = paar
                    Case 14
                        Me.Store1Pos3.Text = paar
                    Case 15
                        Me.Store1Pos4.Text = paar
                    Case Else
                        Me.Store1Pos4.Text = "Off"
                End Select
            Next


            value = System.BitConverter.ToUInt16(CMD.Data, 16)
            Select Case (value)
                Case 1
                    Me.NetEndpointA.Text = "Off"
                ' These decimal cases equal the hex codes that WriteConfig_Click writes: 4099 is
                ' &H1003, 4105 is &H1009 and 4106 is &H100A.
                Case 4099
                    Me.NetEndpointA.Text = "1st RS232"
                Case 4106
                    Me.NetEndpointA.Text = "2nd RS232"
                Case 4105
                    Me.NetEndpointA.Text = "Network (IP)"
                Case Else
                    Me.NetEndpointA.Text = "undefined"
            End Select

            value = System.BitConverter.ToUInt16(CMD.Data, 18)
            Select Case (value)
                Case 1
                    Me.NetworkStrA.Text = "Off"
                Case 2
                    Me.NetworkStrA.Text = "Raw data"
                Case Else
                    Me.NetworkStrA.Text = "undefined"
            End Select

            ' Every channel B field sits 16 bytes after its channel A counterpart (8 to 24, 10 to
            ' 26, 12 to 28, 16 to 32, 18 to 34), past the four unread bytes 20 to 23.
            value = System.BitConverter.ToUInt16(CMD.Data, 24)
            Select Case (value)
                Case 1
                    Me.FileEndpointB.Text = "Off"
                Case &H1006
                    Me.FileEndpointB.Text = "Generic file (A)"
                Case &H1008
                    Me.FileEndpointB.Text = "Generic file (B)"
                Case Else
                    Me.FileEndpointB.Text = "undefined"
            End Select

            value = System.BitConverter.ToUInt16(CMD.Data, 26)
            Select Case (value)
                Case 1
                    Me.StorageFormatB.Text = "Off"
                Case 2
                    Me.StorageFormatB.Text = "Raw data"
                Case 3
                    Me.StorageFormatB.Text = "Timestamp+ASCII"
                Case 4
                    Me.StorageFormatB.Text = "Timestamp+HEX"
                Case 5
                    Me.StorageFormatB.Text = "User defined prefix+ASCII"
                Case Else
                    Me.StorageFormatB.Text = "undefined"
            End Select

            ' Bytes 28 to 31 fill Store2Pos1 to Store2Pos4 using the same code table as channel A.
            For i As Integer = 28 To 31
                Select Case (CMD.Data(i))
                    Case 1
                        paar = "Off"
                    Case 2
                        paar = "Date,Time,MSec"
                    Case 3
                        paar = "Date,Time"
                    Case 50 '&H32
                        paar = "Source ($Rx)"
                    Case 100
                        paar = "IMU (xyz)"
                    Case 101
                        paar = "IMU (xyzabc)"
                    Case 102
                        paar = "GPS ($PUBX)"
                    Case 103
                        paar = "GPS (v, LAT, LON)"
                    Case Else
                        paar = "undefined"
                End Select


                Select Case (CMD.Data(i))
                    Case 1
                        paar = "Off"
                    Case 2
                        paar = "Date,Time,MSec"
                    Case 3
                        paar = "Date,Time"
                    Case 50 '&H32
                        paar = "Source ($Rx)"
                    Case 100
                        paar = "IMU (xyz)"
                    Case 101
                        paar = "IMU (xyzabc)"
                    Case 102
                        paar = "GPS ($PUBX)"
                    Case 103
                        paar = "GPS (v, LAT, LON)"
                    Case Else
                        paar = "undefined"
                End Select

                Select Case i
                    Case 28
                        Me.Store2Pos1.Text = paar
                    Case 29
                        Me.Store2Pos2.Text = paar
                    Case 30
                        Me.Store2Pos3.Text = paar
                    Case 31
                        Me.Store2Pos4.Text = paar
                    Case Else
                        Me.Store2Pos4.Text = "undefined"
                End Select
            Next

            value = System.BitConverter.ToUInt16(CMD.Data, 32)
            Select Case (value)
                Case 1
                    Me.NetEndpointB.Text = "Off"
                Case 4099
                    Me.NetEndpointB.Text = "1st RS232"
                Case 4106
                    Me.NetEndpointB.Text = "2nd RS232"
                Case 4105
                    Me.NetEndpointB.Text = "Network (IP)"
                Case Else
                    Me.NetEndpointB.Text = "undefined"
            End Select

            value = System.BitConverter.ToUInt16(CMD.Data, 34)
            Select Case (value)
                Case 1
                    Me.NetworkStrB.Text = "Off"
                Case 2
                    Me.NetworkStrB.Text = "Raw data"
                Case Else
                    Me.NetworkStrB.Text = "undefined"
            End Select
        End If

        ' Reached for every reply that has Data, whether or not it passed the fingerprint check.
        ' It stops polling, clears the busy colour from both buttons and allows writing.
        Me.TimerGUI.Enabled = False
        Me.ReadConfig.BackColor = Color.Transparent
        Me.WriteConfig.BackColor = Color.Transparent
        Me.WriteConfig.Enabled = True

        ' Hands back the packet it was given; the -1 above is the only other result and means
        ' nothing was processed.
        Return CMD
    End Function


    ''' <summary>
    ''' Builds a write packet from the current control texts and sends it; n.n is the running write
    ''' offset into Data. A label with no table entry is sent as 0 in word fields and &amp;HFF in
    ''' position bytes. For example, "Merge 1+2 (Spy)" is not in the storage format table and goes
    ''' out as 0. The device's answer is handled by the same timer path as a read.
    ''' </summary>
    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click
        Dim n As FormatCom_c.return_s
        Dim ascii As New System.Text.ASCIIEncoding()
        Dim I, pos As Integer
        Dim l As Byte
        Dim DefaultData(100) As Byte
        Dim s As String
        Dim defaultval() As String

        Dim temp32 As UInt32
        Dim temp16 As UInt16
        Dim ascii2 As New System.Text.ASCIIEncoding()

        ' Clearing the old reply and starting the timer lets the answer to this write refresh the
        ' controls and reset the yellow WriteConfig button.
        localCMD = Nothing
        Me.TimerGUI.Enabled = True

        Try
            ' Buffer indexes 0 to 500, well beyond the fields written below, with all bytes zero
            ' after the ReDim.
            ReDim n.command.Data(500)
            ReDim n.flag(8)

            ' These two checks keep the file endpoint and the storage format of channel 1 either
            ' both "Off" or both set. FileEndpointB keeps its value when FileEndpointA is set
            ' here.
            If (Me.FileEndpointA.Text = "Off") Then
                Me.StorageFormatA.Text = "Off"
            End If

            ' s carries B across the change to A because setting FileEndpointA.Text can raise
            ' FileEndpointA_SelectedIndexChanged, which copies A into B. Writing s back undoes
            ' that copy.
            If (Me.StorageFormatA.Text = "Off") Then
                s = Me.FileEndpointB.Text
                Me.FileEndpointA.Text = "Off"
                Me.FileEndpointB.Text = s
            End If


            'Fill the command packet
            n.command.Header = Form1.ComPortConfig.CMD_Header
            ' Same Type as the read request, so the reply decodes through AviShowAnswerHandler; RW
            ' marks this packet as a write.
            n.command.Type = Form1.ComPortConfig.CMD_SerialGeneric
            n.command.Length = 44
            n.command.RW = Form1.ComPortConfig.CMD_Write
            n.n = 0
            ' Each helper's return value is added to n.n, which then serves as the next write
            ' offset. AviShowAnswerHandler reads endpoint A at offset 8, so the two layouts line
            ' up only when these header writes leave n.n at 8.
            n.n += _form1.ComPortConfig.SetFingerPrint(n.command)

            'we define protokoll version higher or equal to one
            n.n += _form1.ComPortConfig.SetVersion(n.command, 1)

            'we change nothing in 12 byte version;  include version
            n.n += _form1.ComPortConfig.SetInt16(n.command, &H1016, n.n)


            'endpoint A
            Select Case (Me.FileEndpointA.Text)
                Case "Off"
                    temp16 = &H1
                Case "Generic file (A)"
                    temp16 = &H1006
                Case "Generic file (B)"
                    temp16 = &H1008
                Case Else
                    temp16 = 0
            End Select
            ' Places the two bytes of temp16 at offset n.n. The increment that follows has to
            ' match the two bytes copied, or every later field shifts against the decoder's
            ' offsets.
            System.Array.ConstrainedCopy(System.BitConverter.GetBytes(temp16), 0, n.command.Data, n.n, 2)
            n.n += 2

            'waht is stored/forwarded to endpointA
            Select Case (Me.StorageFormatA.Text)
                Case "Off"
                    temp16 = &H1
                Case "Raw data"
                    temp16 = &H2
                Case "Timestamp+ASCII"
                    temp16 = &H3
                Case "Timestamp+HEX"
                    temp16 = &H4
                Case "User defined prefix+ASCII"
                    temp16 = &H5
                Case Else
                    temp16 = 0
            End Select
            System.Array.ConstrainedCopy(System.BitConverter.GetBytes(temp16), 0, n.command.Data, n.n, 2)
            n.n += 2

            'four position code for storage string
            For I = 0 To 3
                Select Case (I)
                    Case 0
                        s = Me.Store1Pos1.Text
                    Case 1
                        s = Me.Store1Pos2.Text
                    Case 2
                        s = Me.Store1Pos3.Text
                    Case 3
                        s = Me.Store1Pos4.Text
                    Case Else
                        s = "Off"
                End Select

                Select Case s
                    Case "Off"
                        n.command.Data(n.n) = &H1
                    Case "Date,Time,MSec"
                        n.command.Data(n.n) = &H2
                    Case "Date,Time"
                        n.command.Data(n.n) = &H3
                    Case "Source ($Rx)"
                        n.command.Data(n.n) = &H32
                    Case "IMU (xyz)"
                        n.command.Data(n.n) = &H64
                    Case "IMU (xyzabc)"
                        n.command.Data(n.n) = &H65
                    Case "GPS ($PUBX)"
                        n.command.Data(n.n) = &H66
                    Case "GPS (v, LAT, LON)"
                        n.command.Data(n.n) = &H67
                    Case Else
                        ' &HFF has no entry in the decoder's table, so an unknown label reads back
                        ' as "undefined".
                        n.command.Data(n.n) = &HFF
                End Select
                n.n += 1
            Next

            'where does the data get forwarded to
            Select Case (Me.NetEndpointA.Text)
                Case "Off"
                    temp16 = &H1
                Case "1st RS232"
                    temp16 = &H1003
                Case "2nd RS232"
                    temp16 = &H100A
                Case "Network (IP)"
                    temp16 = &H1009
                Case Else
                    temp16 = 0
            End Select
            System.Array.ConstrainedCopy(System.BitConverter.GetBytes(temp16), 0, n.command.Data, n.n, 2)
            n.n += 2

            'how does the forwarded to data look like
            Select Case (Me.NetworkStrA.Text)
                Case "Off"
                    temp16 = &H1
                Case "Raw data"
                    temp16 = &H2
                Case Else
                    temp16 = 0
            End Select
            System.Array.ConstrainedCopy(System.BitConverter.GetBytes(temp16), 0, n.command.Data, n.n, 2)
            n.n += 2

            'for later
            n.n += 4

            'endpoint B
            Select Case (Me.FileEndpointB.Text)
                Case "Off"
                    temp16 = &H1
                Case "Generic file (A)"
                    temp16 = &H1006
                Case "Generic file (B)"
                    temp16 = &H1008
                Case Else
                    temp16 = 0
            End Select
            System.Array.ConstrainedCopy(System.BitConverter.GetBytes(temp16), 0, n.command.Data, n.n, 2)
            n.n += 2

            'what is stored/forwarded to endpoint B
            Select Case (Me.StorageFormatB.Text)
                Case "Off"
                    temp16 = &H1
                Case "Raw data"
                    temp16 = &H2
                Case "Timestamp+ASCII"
                    temp16 = &H3
                Case "Timestamp+HEX"
                    temp16 = &H4
                Case "User defined prefix+ASCII"
                    temp16 = &H5
                Case Else
                    temp16 = 0
            End Select
            System.Array.ConstrainedCopy(System.BitConverter.GetBytes(temp16), 0, n.command.Data, n.n, 2)
            n.n += 2

            'four position code for storage string
            For I = 0 To 3
                Select Case (I)
                    Case 0
                        s = Me.Store2Pos1.Text
                    Case 1
                        s = Me.Store2Pos2.Text
                    Case 2
                        s = Me.Store2Pos3.Text
                    Case 3
                        s = Me.Store2Pos4.Text
                    Case Else
                        s = "Off"
                End Select

                Select Case s
                    Case "Off"
                        n.command.Data(n.n) = &H1
                    Case "Date,Time,MSec"
                        n.command.Data(n.n) = &H2
                    Case "Date,Time"
                        n.command.Data(n.n) = &H3
                    Case "Source ($Rx)"
                        n.command.Data(n.n) = &H32
                    Case "IMU (xyz)"
                        n.command.Data(n.n) = &H64
                    Case "IMU (xyzabc)"
                        n.command.Data(n.n) = &H65
                    Case "GPS ($PUBX)"
                        n.command.Data(n.n) = &H66
                    Case "GPS (v, LAT, LON)"
                        n.command.Data(n.n) = &H67
                    Case Else
                        n.command.Data(n.n) = &HFF
                End Select
                n.n += 1
            Next

            'where does the data get forwarded to
            Select Case (Me.NetEndpointB.Text)
                Case "Off"
                    temp16 = &H1
                Case "1st RS232"
                    temp16 = &H1003
                Case "2nd RS232"
                    temp16 = &H100A
                Case "Network (IP)"
                    temp16 = &H1009
                Case Else
                    temp16 = 0
            End Select
            System.Array.ConstrainedCopy(System.BitConverter.GetBytes(temp16), 0, n.command.Data, n.n, 2)
            n.n += 2

            'how does the forwarded to data look like
            Select Case (Me.NetworkStrB.Text)
                Case "Off"
                    temp16 = &H1
                Case "Raw data"
                    temp16 = &H2
                Case Else
                    temp16 = 0
            End Select
            System.Array.ConstrainedCopy(System.BitConverter.GetBytes(temp16), 0, n.command.Data, n.n, 2)
            n.n += 2

            n.command.CRC = 0
            'Send out the message
            n.command = Form1.ComPortConfig.SendCommand(n.command)
            ' Set only after SendCommand returns, so a send that throws leaves the button colour
            ' unchanged while the timer keeps running.
            Me.WriteConfig.BackColor = Color.Yellow

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Manual refresh that sends the same request as selecting the form.
    ''' </summary>
    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click
        Read_Settings()
    End Sub

    ''' <summary>
    ''' Copies A's file endpoint into B whenever A's selection changes. WriteConfig_Click saves and
    ''' restores B around its own change to A for this reason.
    ''' </summary>
    Private Sub FileEndpointA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FileEndpointA.SelectedIndexChanged
        Me.FileEndpointB.Text = Me.FileEndpointA.Text
    End Sub

    ''' <summary>
    ''' Keeps channel B in step with A's storage format. Choosing "Merge 1+2 (Spy)" sets both
    ''' formats to merge, points both file endpoints at "Generic file (A)" and locks them and
    ''' userdefprefix. Leaving merge on A also takes B out of merge by copying A's format. Assigning
    ''' the other box's Text here can in turn run that box's SelectedIndexChanged handler.
    ''' </summary>
    Private Sub StorageFormatA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StorageFormatA.SelectedIndexChanged
        If (Me.StorageFormatA.Text = "Merge 1+2 (Spy)") Then
            Me.StorageFormatB.Text = "Merge 1+2 (Spy)"
            ' This assignment can run FileEndpointA_SelectedIndexChanged, which copies A into B; B
            ' is then set explicitly to the same value anyway.
            Me.FileEndpointA.Text = "Generic file (A)"
            Me.FileEndpointA.Enabled = False
            Me.FileEndpointB.Text = "Generic file (A)"
            Me.FileEndpointB.Enabled = False
            Me.userdefprefix.Enabled = False
        Else
            If Me.StorageFormatB.Text = "Merge 1+2 (Spy)" Then
                Me.StorageFormatB.Text = Me.StorageFormatA.Text
            End If
            ' userdefprefix is enabled only for the prefix format, while both file endpoints are
            ' unlocked on either branch.
            If Me.StorageFormatA.Text = "User defined prefix+ASCII" Then
                Me.userdefprefix.Enabled = True
                Me.FileEndpointA.Enabled = True
                Me.FileEndpointB.Enabled = True
            Else
                Me.userdefprefix.Enabled = False
                Me.FileEndpointA.Enabled = True
                Me.FileEndpointB.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of the A handler for StorageFormatB, using userdefprefix2. Unlike the A handler,
    ''' leaving merge here does not change StorageFormatA. Choosing "User defined prefix+ASCII"
    ''' leaves the file endpoints' Enabled state as it was, so they stay locked if merge was active
    ''' before.
    ''' </summary>
    Private Sub StorageFormatB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StorageFormatB.SelectedIndexChanged
        If Me.StorageFormatB.Text = "Merge 1+2 (Spy)" Then
            Me.StorageFormatA.Text = "Merge 1+2 (Spy)"
            Me.FileEndpointA.Text = "Generic file (A)"
            Me.FileEndpointA.Enabled = False
            Me.FileEndpointB.Text = "Generic file (A)"
            Me.FileEndpointB.Enabled = False
            Me.userdefprefix2.Enabled = False
        Else
            If Me.StorageFormatB.Text = "User defined prefix+ASCII" Then
                Me.userdefprefix2.Enabled = True

            Else
                Me.FileEndpointA.Enabled = True
                Me.FileEndpointB.Enabled = True
                Me.userdefprefix2.Enabled = False
            End If

        End If
    End Sub

    Private Sub Store1Pos2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Store1Pos2.SelectedIndexChanged

    End Sub
End Class
