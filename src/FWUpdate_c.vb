' Windows form logic that checks, uploads, verifies and activates a device firmware image over the
' serial link in Form1.ComPortConfig. CheckFWFile parses the image header into FWInfo when the
' form is selected, a path is chosen or the path box is left. FWUpload_Click streams the file in
' 256-byte chunks tagged with a big-endian address, and FWVerify_Click reads the same addresses
' back and compares them byte for byte, enabling DoUpdate only after a full match. DoUpdate_Click
' then sends the update command and closes the COM ports. Every command waits by polling the
' Status of the public returnCMD field, which this class only resets to Empty, so a wait ends
' early only when other code stores a reply there; the two running flags keep upload and verify
' from overlapping.
Imports System.IO
Imports System.Text

Public Class FWUpdate_c

    Dim m_FileName As String

    Dim myFileInfo As FileInfo
    ''' <summary>
    ''' Shared by CheckFWFile and both transfer handlers; whichever opens a file last replaces it,
    ''' so parsing during a transfer would swap the stream the transfer loop reads from.
    ''' </summary>
    Dim myFileStream As FileStream
    Dim myStreamReader As StreamReader
    ''' <summary>
    ''' Set while FWUpload_Click runs; because the handlers call Application.DoEvents, a second
    ''' click re-enters the handler, and this flag turns that click into an abort request instead of
    ''' a second upload.
    ''' </summary>
    Public FWUpload_running As Boolean
    Public FWVerify_running As Boolean = False
    ''' <summary>
    ''' Reply slot the wait loops poll: each command leaves Status at Empty before sending and
    ''' treats any other value as an arrived reply.
    ''' </summary>
    Public returnCMD As COMPortConfig_c.BinaryCMD_s

    ''' <summary>
    ''' Reparses the current path and clears any DoUpdate colour left by an earlier run.
    ''' </summary>
    Public Sub formselected()
        CheckFWFile(FWFile.Text)
        DoUpdate.BackColor = Color.Transparent
    End Sub

    Private Sub FWUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FWUpload.Click
        Dim asciiA As New ASCIIEncoding
        Dim returnCMD_l As COMPortConfig_c.BinaryCMD_s
        Dim n As Integer
        Dim d As Byte
        Dim sendCMD As COMPortConfig_c.BinaryCMD_s
        Dim chk(256) As Array
        Dim flen As Integer
        Dim fpos As UInt32 = 0
        ' Static, so it survives between calls: a nested click while running sets it, and the
        ' outer call sees it after its next DoEvents.
        Static loop_req As Boolean = False
        Dim myTimeout As Integer
        ' Indexes 0 to 1030; a chunk uses 1 to 4 for the address and 5 to 260 for data.
        sendCMD.Data = New Byte(1030) {}

        If FWVerify_running Then
            Return 'do not write, we are already verifying!
        End If

        Form1.DeviceControl.UpdateStats.Enabled = False

        If FWUpload_running Then
            loop_req = True
            Return
        Else
            loop_req = False
        End If

        Try
            DoUpdate.BackColor = Color.Transparent
            FWVerify.BackColor = Color.Transparent
            DoUpdate.Enabled = True
            FWUpload.BackColor = Color.Yellow
            FWUpload_running = True
            Application.DoEvents()
            'check file size
            myFileInfo = New FileInfo(FWFile.Text)
            myFileStream = myFileInfo.OpenRead()
            ' Images over 2,000,000 bytes are refused, which also keeps the length within the
            ' Integer flen and the progress bar range.
            If myFileInfo.Length > 2000000 Then
                FWFileSize.Text = "File to large"
                FWUpload.BackColor = Color.Red
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
                FWUpload.BackColor = Color.Transparent
                myFileStream.Close()
                FWUpload_running = False
                Return
            Else
                flen = myFileInfo.Length
                FWFileSize.Text = flen.ToString("N0")
                ProgressUpload.Maximum = myFileInfo.Length
            End If

            ' One chunk per pass until the stream position reaches the end; the address sent is
            ' the chunk's offset in the file.
            While myFileStream.Position <> myFileStream.Length
                returnCMD.Status = COMPortConfig_c.bCMDStatus_e.Empty
                sendCMD.Header = Form1.ComPortConfig.CMD_Header
                sendCMD.Type = Form1.ComPortConfig.CMD_FW_Data
                ' &H105 is 261, the count of Data indexes 0 to 260.
                sendCMD.Length = &H105
                sendCMD.RW = Form1.ComPortConfig.CMD_Write
                ' Big-endian address: for fpos = 768 (&H300) the four bytes are 0, 0, 3, 0.
                sendCMD.Data(1) = (fpos >> 24) And &HFF 'address
                sendCMD.Data(2) = (fpos >> 16) And &HFF
                sendCMD.Data(3) = (fpos >> 8) And &HFF
                sendCMD.Data(4) = (fpos >> 0) And &HFF
                ' Reads up to 256 bytes straight into Data from index 5 and advances the stream,
                ' which is what ends the outer loop.
                myFileStream.Read(sendCMD.Data, 5, 256)
                sendCMD.CRC = 0
                returnCMD_l = Form1.ComPortConfig.SendCommand(sendCMD)
                ' A 2500 ms budget counted in 10 ms steps; time spent inside DoEvents is not
                ' counted, so the real wait can be longer.
                myTimeout = 2500
                While ((returnCMD.Status = COMPortConfig_c.bCMDStatus_e.Empty) And (myTimeout > 0))
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                    myTimeout = myTimeout - 10
                End While
                ' On timeout the message names the chunk address that got no reply, and the upload
                ' stops without resending.
                If (myTimeout <= 0) Then
                    FWFileSize.Text = "Timeout at " + fpos.ToString()
                    FWUpload.BackColor = Color.Red
                    Application.DoEvents()
                    myFileStream.Close()
                    FWUpload_running = False
                    Return
                End If
                fpos = fpos + 256

                ' Progress is clamped to the file size: for a 1000-byte file the fourth chunk
                ' makes fpos 1024, so the bar shows 1000.
                If fpos < ProgressUpload.Maximum Then
                    ProgressUpload.Value = fpos
                    Label3.Text = ProgressUpload.Value.ToString("N0")
                Else
                    ProgressUpload.Value = ProgressUpload.Maximum
                End If
                Label3.Text = ProgressUpload.Value.ToString("N0")
                Application.DoEvents()
                ' A NOK reply alone does not end the upload; it pauses 100 ms and stops only if a
                ' second click has set loop_req, otherwise the next chunk follows.
                If (returnCMD.Header = Form1.ComPortConfig.CMD_NOK) Then
                    System.Threading.Thread.Sleep(100)
                    If (loop_req = True) Then
                        FWUpload.BackColor = Color.Red
                        Application.DoEvents()
                        System.Threading.Thread.Sleep(500)
                        FWUpload.BackColor = Color.Transparent
                        myFileStream.Close()
                        FWUpload_running = False
                        Return
                    End If
                End If
            End While
        Catch ex As Exception
            ' Guards the case where the failure came before any stream was opened.
            If myFileStream IsNot Nothing Then myFileStream.Close()
            FWUpload.BackColor = Color.Red
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            FWUpload.BackColor = Color.Transparent
            FWUpload_running = False
            Return
        End Try
        ' Success shows as a 500 ms green flash before the button returns to transparent.
        myFileStream.Close()
        FWUpload.BackColor = Color.LightGreen
        Application.DoEvents()
        System.Threading.Thread.Sleep(500)
        FWUpload.BackColor = Color.Transparent
        FWUpload_running = False
        Return

    End Sub

    Public Function EndOfFile() As Boolean
        Return myStreamReader.EndOfStream
    End Function

    Private Sub FWVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FWVerify.Click
        Dim asciiA As New ASCIIEncoding
        Dim returnCMD_l As COMPortConfig_c.BinaryCMD_s
        Dim sendCMD As COMPortConfig_c.BinaryCMD_s
        Dim n As Integer
        Dim flen As Integer
        Dim fpos As UInt32 = 0
        Static loop_req As Boolean = False
        Dim d As Byte
        Dim myTimeout As Integer
        If FWUpload_running Then
            Return 'do not verify, we are already uploading!
        End If
        If FWVerify_running Then
            loop_req = True
            Return
        Else
            loop_req = False
        End If
        ' Cleared before the first request so a reply left from an earlier command is not taken as
        ' the answer.
        returnCMD.Status = COMPortConfig_c.bCMDStatus_e.Empty
        FWVerify_running = True
        sendCMD.Data = New Byte(1030) {}
        Try
            FWVerify.BackColor = Color.Yellow
            Application.DoEvents()
            returnCMD.Status = COMPortConfig_c.bCMDStatus_e.Empty
            'check file size
            myFileInfo = New FileInfo(FWFile.Text)
            myFileStream = myFileInfo.OpenRead()
            If myFileInfo.Length > 2000000 Then
                FWFileSize.Text = "File to large"
                FWVerify.BackColor = Color.Red
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
                FWVerify.BackColor = Color.Transparent
                myFileStream.Close()
                FWVerify_running = False
                Return
            Else
                flen = myFileInfo.Length

                FWFileSize.Text = flen.ToString("N0")
                ProgressUpload.Maximum = myFileInfo.Length

            End If

            While myFileStream.Position <> myFileStream.Length
                sendCMD.Header = Form1.ComPortConfig.CMD_Header
                sendCMD.Type = Form1.ComPortConfig.CMD_FW_Data
                ' A 7-byte read request: the address in Data(1) to Data(4), then the values 1 and
                ' 0 in Data(5) and Data(6).
                sendCMD.Length = 7
                sendCMD.RW = Form1.ComPortConfig.CMD_Read
                sendCMD.Data(1) = (fpos >> 24) And &HFF 'address
                sendCMD.Data(2) = (fpos >> 16) And &HFF
                sendCMD.Data(3) = (fpos >> 8) And &HFF
                sendCMD.Data(4) = (fpos >> 0) And &HFF
                sendCMD.Data(5) = 1
                sendCMD.Data(6) = 0

                sendCMD.CRC = 0
                returnCMD_l = Form1.ComPortConfig.SendCommand(sendCMD)
                ' Reads get 5000 ms, twice the upload's budget, counted the same way.
                myTimeout = 5000
                While ((returnCMD.Status = COMPortConfig_c.bCMDStatus_e.Empty) And (myTimeout > 0))
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                    myTimeout = myTimeout - 10
                End While
                If (myTimeout <= 0) Then
                    FWFileSize.Text = "Timeout at " + fpos.ToString()
                    FWVerify.BackColor = Color.Red
                    Application.DoEvents()
                    myFileStream.Close()
                    DoUpdate.Enabled = False
                    FWVerify_running = False
                    Return
                End If
                ' Only a Valid reply is compared; any other status ends the verify in the check
                ' after this block.
                If (returnCMD.Status = COMPortConfig_c.bCMDStatus_e.Valid) Then
                    ' Reply bytes 5 to 260 hold the 256 bytes at fpos, so a mismatch at n is file
                    ' offset fpos + n - 5; n = 7 at fpos 512 means byte 514.
                    For n = 5 To 260
                        ' On the last, shorter chunk the file runs out and the remaining reply
                        ' bytes are not compared, but the loop keeps running so loop_req is still
                        ' checked.
                        If (myFileStream.Position <> myFileStream.Length) Then
                            d = myFileStream.ReadByte()

                            If (d = returnCMD.Data(n)) Then
                                sendCMD.Data(1) = 1
                            Else
                                FWFileSize.Text = "Error at " + fpos.ToString() + ", n= " + n.ToString() + " (" + d.ToString + "/" + CStr(returnCMD.Data(n)) + ")"
                                FWVerify.BackColor = Color.Red
                                Application.DoEvents()
                                myFileStream.Close()
                                DoUpdate.Enabled = False
                                FWVerify_running = False
                                Return
                            End If
                        End If
                        ' Checked after every byte, so a second click aborts within the current
                        ' chunk.
                        If (loop_req = True) Then
                            FWVerify.BackColor = Color.Red
                            Application.DoEvents()
                            System.Threading.Thread.Sleep(500)
                            FWVerify.BackColor = Color.Transparent
                            myFileStream.Close()
                            FWVerify_running = False
                            Return
                        End If
                    Next
                    fpos = fpos + 256


                    If fpos < ProgressUpload.Maximum Then
                        ProgressUpload.Value = fpos
                    Else
                        ProgressUpload.Value = ProgressUpload.Maximum
                    End If
                    Label3.Text = ProgressUpload.Value.ToString("N0")
                    Application.DoEvents()
                End If

                If (returnCMD.Status <> COMPortConfig_c.bCMDStatus_e.Valid) Then
                    FWVerify.BackColor = Color.Red
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(500)
                    FWVerify.BackColor = Color.Transparent
                    myFileStream.Close()
                    FWVerify_running = False
                    Return
                End If
                ' Cleared after a good chunk so the next wait loop waits for a fresh reply.
                returnCMD.Status = COMPortConfig_c.bCMDStatus_e.Empty
            End While
        Catch ex As Exception
            If myFileStream IsNot Nothing Then myFileStream.Close()
            FWVerify.BackColor = Color.Red
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            FWVerify.BackColor = Color.Transparent
            FWVerify_running = False
            Return
        End Try

        myFileStream.Close()
        FWVerify.BackColor = Color.LightGreen
        Application.DoEvents()
        System.Threading.Thread.Sleep(500)
        FWVerify.BackColor = Color.Transparent
        ' Reached only when every chunk matched; the timeout and mismatch paths above disable
        ' DoUpdate instead.
        DoUpdate.Enabled = True
        FWVerify_running = False
    End Sub

    ''' <summary>
    ''' Sends the one-byte CMD_FW_Update request with CMD_Write as its data, waits up to 4000 ms for
    ''' a reply, and on a Valid reply waits 5.5 s before closing the COM ports.
    ''' </summary>
    Private Sub DoUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoUpdate.Click
        Dim asciiA As New ASCIIEncoding
        Dim returnCMD_l As COMPortConfig_c.BinaryCMD_s
        Dim sendCMD As COMPortConfig_c.BinaryCMD_s
        Dim n As Integer
        sendCMD.Data = New Byte(1) {}

        DoUpdate.BackColor = Color.Yellow
        sendCMD.Header = Form1.ComPortConfig.CMD_Header
        sendCMD.Type = Form1.ComPortConfig.CMD_FW_Update
        sendCMD.Length = 1
        sendCMD.Data(0) = Form1.ComPortConfig.CMD_Write
        sendCMD.CRC = 0
        returnCMD.Status = COMPortConfig_c.bCMDStatus_e.Empty
        returnCMD_l = Form1.ComPortConfig.SendCommand(sendCMD)

        n = 4000
        While ((returnCMD.Status = COMPortConfig_c.bCMDStatus_e.Empty) And (n > 0))
            Application.DoEvents()
            Threading.Thread.Sleep(10)
            n = n - 10
        End While

        ' The reply is copied before Status is cleared, so the field is ready for the next command
        ' while this check still sees the result.
        returnCMD_l = returnCMD
        returnCMD.Status = COMPortConfig_c.bCMDStatus_e.Empty
        ' A timeout leaves Status at Empty, so it is reported the same as an invalid reply, and
        ' the button stays red.
        If (returnCMD_l.Status <> COMPortConfig_c.bCMDStatus_e.Valid) Then
            DoUpdate.BackColor = Color.Red
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            Return
        End If

        DoUpdate.BackColor = Color.GreenYellow
        Application.DoEvents()
        System.Threading.Thread.Sleep(500)
        System.Threading.Thread.Sleep(5000)
        DoUpdate.BackColor = Color.LightGreen
        Application.DoEvents()
        Form1.ComPortConfig.CloseCOMPorts()
        Return
    End Sub


    Public Sub ChooseFWFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChooseFWFile.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            CheckFWFile(OpenFileDialog1.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Reads the image header field by field from the start of the file and writes a readable
    ''' summary into FWInfo; failures are reported in FWInfo rather than thrown.
    ''' </summary>
    Private Sub CheckFWFile(ByVal FileName As String)
        Dim d_l, a_l, flen As Long
        Dim i As Integer

        Dim descr_b(32) As Byte

        Dim asciiA As New ASCIIEncoding


        Try
            FWInfo.Text = ""
            FWFile.Text = FileName
            myFileInfo = New FileInfo(FWFile.Text)
            myFileStream = myFileInfo.OpenRead()

            ' The first four bytes form a big-endian 32-bit marker that must equal the constant
            ' below. An empty file gives -1 from each ReadByte, so d_l ends negative and the file
            ' is reported as not a valid format.
            d_l = myFileStream.ReadByte() << 8
            d_l = ((d_l + myFileStream.ReadByte()) << 8)
            d_l = ((d_l + myFileStream.ReadByte()) << 8)
            d_l = d_l + myFileStream.ReadByte()
            If d_l = &H41564657 Then
                FWInfo.Text += "Lorsatec 4.0 Main Firmware File" + vbLf
                ' These reads only advance the stream past bytes 4 to 7; the size shown comes from
                ' FileInfo.
                d_l = myFileStream.ReadByte()
                d_l = d_l + (myFileStream.ReadByte << 8)
                d_l = myFileStream.ReadByte()
                d_l = d_l + (myFileStream.ReadByte << 8)
                FWInfo.Text += "File size: " + myFileInfo.Length.ToString("N0")

                ' Little-endian 32-bit values: bytes 8 to 11 give the offset shown, 12 to 15 the
                ' length.
                d_l = myFileStream.ReadByte()
                d_l = d_l + (myFileStream.ReadByte << 8)
                d_l = d_l + (myFileStream.ReadByte << 16)
                d_l = d_l + (myFileStream.ReadByte << 24)
                FWInfo.Text += ", FW offset: " + d_l.ToString("N0")

                d_l = myFileStream.ReadByte()
                d_l = d_l + (myFileStream.ReadByte << 8)
                d_l = d_l + (myFileStream.ReadByte << 16)
                d_l = d_l + (myFileStream.ReadByte << 24)
                FWInfo.Text += ", length: " + d_l.ToString("N0") + vbLf

                ' Bytes 16 to 19 are consumed without being shown.
                d_l = myFileStream.ReadByte()
                d_l = d_l + (myFileStream.ReadByte << 8)
                d_l = d_l + (myFileStream.ReadByte << 16)
                d_l = d_l + (myFileStream.ReadByte << 24)

                ' Byte 20 picks the type label; bytes 21 to 23 are consumed after it.
                d_l = myFileStream.ReadByte()
                Select Case d_l
                    Case 1
                        FWInfo.Text += "Type: Bootloader" + vbLf
                    Case 2
                        FWInfo.Text += "Type: Main Firmware" + vbLf
                    Case 3
                        FWInfo.Text += "Type: WiFi Module" + vbLf
                    Case Else
                        FWInfo.Text += "Type: ERROR" + vbLf
                End Select

                d_l = d_l + (myFileStream.ReadByte << 8)
                d_l = d_l + (myFileStream.ReadByte << 16)
                d_l = d_l + (myFileStream.ReadByte << 24)
                'FW version ver.rev
                d_l = myFileStream.ReadByte()
                FWInfo.Text += "FW Version: " + myFileStream.ReadByte().ToString() + "." + d_l.ToString("D2")
                'HW version ver.rev
                d_l = myFileStream.ReadByte()
                FWInfo.Text += " for HW ver: " + myFileStream.ReadByte().ToString() + "." + d_l.ToString("D2") + vbLf

                ' Bytes 28 to 59 are the ASCII description. A file that passes the marker but ends
                ' earlier makes ReadByte return -1, which does not fit in a Byte, so it ends in
                ' the Catch message.
                For i = 0 To 31
                    descr_b(i) = myFileStream.ReadByte()
                Next

                FWInfo.Text += "Info: "
                FWInfo.Text += asciiA.GetString(descr_b) + vbLf
            Else
                FWInfo.Text = "Error reading FW image (not a valid format)" & vbNewLine
            End If
        Catch ex As Exception
            FWInfo.Text = "Error reading FW image (file not readable, ...) " & vbNewLine

        End Try
        ' The Close is attempted even when opening failed, when myFileStream may be Nothing or an
        ' earlier stream; either error is ignored.
        Try
            myFileStream.Close()
        Catch ex As Exception
            'this reset is not considered bad
        End Try

    End Sub

    ''' <summary>
    ''' Reparses whenever the masked path box rejects a keystroke.
    ''' </summary>
    Private Sub FWFile_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles FWFile.MaskInputRejected
        CheckFWFile(FWFile.Text)
    End Sub

    ''' <summary>
    ''' Reparses the header for the path currently in the box.
    ''' </summary>
    Private Sub infoFW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckFWFile(FWFile.Text)
    End Sub


    ''' <summary>
    ''' This also fires on MouseLeave, so the file is reopened and parsed each time the pointer
    ''' leaves the box while no upload or verify runs.
    ''' </summary>
    Private Sub FWFile_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FWFile.Leave, FWFile.MouseLeave
        ' Parsing now would replace myFileStream, the field the running transfer loop reads from,
        ' and the transfer loops' DoEvents calls let this event fire mid-transfer.
        If FWUpload_running Or FWVerify_running Then
            Return
        End If
        CheckFWFile(FWFile.Text)
    End Sub

End Class
