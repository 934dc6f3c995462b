' Builds two output files in the folder of the chosen firmware image. One handler writes a
' 4096-byte header and then the firmware bytes: the header holds a tag, fixed words, the image
' length, the CRC-32 from GetCRC32, the type, the versions, a 32-byte description and a four-byte
' field picked by ComboBox1. The other handler writes the boot file, zero-pads it to 32768 bytes
' and appends the firmware image. Both handlers share the class-level stream, reader and writer
' fields, and each closes whichever of those fields are set once it finishes.
Imports System.IO

Public Class FirmwareGenerator_c
    Dim InFileName As String
    ''' <summary>
    ''' Shared by both build handlers. The reader over the input file, with the FW pair below used
    ''' only by the combined build.
    ''' </summary>
    Dim InFileStream As FileStream
    Dim BinaryReader As BinaryReader
    Dim InFileStreamFW As FileStream
    Dim BinaryReaderFW As BinaryReader

    Dim OutFileName As String
    Dim OutFileStream As FileStream
    Dim BinaryWriter As BinaryWriter
    Public Sub FormSelected()

    End Sub

    Private Sub ChooseFWFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChooseFWFile.Click

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            FWFile.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub FirmwareGenerator_c_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub FWGeneratorPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles FWGeneratorPanel.Paint

    End Sub

    Private Sub TextDesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDesc.Leave, TextDesc.TextChanged

    End Sub

    ''' <summary>
    ''' Writes "avi40up.bin" next to the chosen image: a 4096-byte header, then the image bytes
    ''' unchanged. An error is shown; the streams are closed after the Try either way. Both
    ''' buttons stay off while a copy runs, as its DoEvents would let a click reuse the streams.
    ''' </summary>
    Private Sub FWUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FWUpload.Click
        Dim Counter As Integer
        Dim Counter2 As Integer
        Dim OneByte As Byte
        Dim UInt As UInteger
        FWUpload.Enabled = False
        Button2.Enabled = False
        Try
            ' The CRC is taken over the whole firmware file through its own stream, before the
            ' copy stream is opened.
            Dim FileCrc32 As String = GetCRC32(FWFile.Text)
            'open file
            InFileStream = New FileStream(FWFile.Text, FileMode.Open, FileAccess.Read)
            BinaryReader = New BinaryReader(InFileStream)
            BinaryReader.BaseStream.Seek(0, SeekOrigin.Begin)
            ' If the delete fails silently, OpenOrCreate keeps the old content, and the Seek to
            ' End below makes the new bytes follow it.
            OutFileName = Path.GetDirectoryName(FWFile.Text) + "/avi40up.bin"
            Try
                File.Delete(OutFileName)
            Catch ex As Exception
            End Try
            OutFileStream = New FileStream(OutFileName, FileMode.OpenOrCreate, FileAccess.Write)
            BinaryWriter = New BinaryWriter(OutFileStream)
            BinaryWriter.BaseStream.Seek(0, SeekOrigin.End)

            Dim FileBuff() As Byte
            FileBuff = System.Text.Encoding.UTF8.GetBytes("AVFW")
            BinaryWriter.Write(FileBuff, 0, 4)

            ' Fixed header words, written as literal bytes in this order.
            FileBuff = New Byte() {&H0, &H1, &H0, &H0}
            BinaryWriter.Write(FileBuff, 0, 4)

            FileBuff = New Byte() {&H0, &H10, &H0, &H0}
            BinaryWriter.Write(FileBuff, 0, 4)

            ' The Long length becomes a UInteger, so a file of 4 GiB or more throws here, into the
            ' outer Catch. Write(UInteger) emits four little-endian bytes.
            UInt = InFileStream.Length
            BinaryWriter.Write(UInt)

            ProgressUpload.Maximum = UInt



            UInt = &H11223344
            UInt = &H1045813E
            ' Hex() drops leading zeros, so the string is left-padded to eight digits. An empty
            ' result, which GetCRC32 returns on error, becomes "00000000" after eight messages.
            While FileCrc32.Length < 8
                MessageBox.Show("CRC calc has a problem")
                FileCrc32 = "0" + FileCrc32
            End While

            ' Stores the CRC little-endian. For example, "CBF43926" is written as 26 39 F4 CB.
            ' Every byte of the reused four-byte array is overwritten.
            FileBuff(3) = CInt("&H" & FileCrc32.Substring(0, 2))
            FileBuff(2) = CInt("&H" & FileCrc32.Substring(2, 2))
            FileBuff(1) = CInt("&H" & FileCrc32.Substring(4, 2))
            FileBuff(0) = CInt("&H" & FileCrc32.Substring(6, 2))

            BinaryWriter.Write(FileBuff, 0, 4)

            ' The checks run in order, so a later checked box wins. With none checked, the type
            ' byte stays 0.
            FileBuff = New Byte(3) {}
            If TypeBoot.Checked = True Then
                FileBuff(0) = &H1
            End If
            If TypeFirmware.Checked = True Then
                FileBuff(0) = &H2
            End If
            If TypeGainSpan.Checked = True Then
                FileBuff(0) = &H3
            End If


            BinaryWriter.Write(FileBuff, 0, 4)


            ' These defaults remain for any byte not yet assigned when a parse fails. A
            ' non-number, or a value outside 0–255 (which overflows Byte), jumps to the Catch and
            ' leaves the earlier bytes set.
            FileBuff = New Byte() {&H0, &H1, &H0, &H1}
            Try

                FileBuff(0) = CInt(Me.FWVersionSub.Text)
                FileBuff(1) = CInt(Me.FWVersionMain.Text)
                FileBuff(2) = CInt(Me.HWVersionSub.Text)
                FileBuff(3) = CInt(Me.HWVersionMain.Text)
            Catch ex As Exception

            End Try
            BinaryWriter.Write(FileBuff, 0, 4)

            ' The description field is exactly 32 bytes: longer UTF-8 text is cut, shorter text is
            ' zero-filled. For example, "v1" gives 2 bytes plus 30 zeros.
            FileBuff = System.Text.Encoding.UTF8.GetBytes(Me.TextDesc.Text)
            If FileBuff.Length >= 32 Then
                BinaryWriter.Write(FileBuff, 0, 32)
            Else
                BinaryWriter.Write(FileBuff)
                For Counter2 = 1 To 32 - FileBuff.Length
                    OneByte = &H0
                    BinaryWriter.Write(OneByte)
                Next
            End If

            ' A four-byte field set only for one exact ComboBox1 entry, and all zeros otherwise.
            Select Case Me.ComboBox1.Text
                Case "Bridetix (2025)"
                    FileBuff = New Byte() {&H1, &H1, &H0, &H1}
                    BinaryWriter.Write(FileBuff, 0, 4)
                Case Else
                    FileBuff = New Byte() {&H0, &H0, &H0, &H0}
                    BinaryWriter.Write(FileBuff, 0, 4)
            End Select


            'move file pointer to exact 4096 bytes, before actual image/data
            OutFileStream.Flush()
            OneByte = &H0

            ' The header written so far is 64 bytes, so 4032 zero bytes follow, and the image
            ' starts at offset 4096.
            Do While OutFileStream.Length < 4096
                BinaryWriter.Write(OneByte)

            Loop


            ' Copies one byte at a time. Counter starts at 0, so the progress bar and message pump
            ' run about every 1002 bytes.
            While (BinaryReader.BaseStream.Length > BinaryReader.BaseStream.Position)
                OneByte = BinaryReader.ReadByte
                BinaryWriter.Write(OneByte)
                If (Counter > 1000) Then
                    Counter = 0
                    ProgressUpload.Value = BinaryReader.BaseStream.Position
                    Application.DoEvents()
                Else
                    Counter += 1
                End If
            End While

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        If BinaryWriter IsNot Nothing Then BinaryWriter.Close()
        If OutFileStream IsNot Nothing Then OutFileStream.Close()
        If BinaryReader IsNot Nothing Then BinaryReader.Close()
        If InFileStream IsNot Nothing Then InFileStream.Close()
        FWUpload.Enabled = True
        Button2.Enabled = True
    End Sub

    Public Function GetCRC32(ByVal sFileName As String) As String
        Try
            ' The register starts at all ones: &HFFFFFFFF is -1 as an Integer.
            Dim FS As FileStream = New FileStream(sFileName, FileMode.Open, FileAccess.Read, FileShare.Read, 8192), CRC32Result As Integer = &HFFFFFFFF
            Dim Buffer(0 To 4096) As Byte
            Dim ReadSize As Integer = 4096
            Dim Count As Integer = FS.Read(Buffer, 0, ReadSize)
            Dim CrcTable(0 To 256) As Integer
            ' The reflected CRC-32 polynomial, stored as a negative Integer.
            Dim DWPolynomial As Integer = &HEDB88320
            Dim DWCrc As Integer
            Dim i As Integer, j As Integer, n As Integer

            'Create CRC Table
            For i = 0 To 255
                DWCrc = i
                For j = 8 To 1 Step -1
                    If ((DWCrc And 1) <> 0) Then
                        ' Emulates an unsigned one-bit right shift on a signed Integer. The low
                        ' bit is cleared so that \ 2 is exact, and the sign bit is masked off.
                        DWCrc = (((DWCrc And Not &H1) \ 2) And &H7FFFFFFF)
                        DWCrc = (DWCrc Xor DWPolynomial)
                    Else
                        DWCrc = (((DWCrc And Not &H1) \ 2) And &H7FFFFFFF)
                    End If
                Next j
                ' Entry i is the result of eight shift/xor steps on byte i. Only indices 0–255 are
                ' filled or read.
                CrcTable(i) = DWCrc
            Next i
            'calculate CRC Value 
            Do While (Count > 0)
                For i = 0 To Count - 1
                    ' Takes the table index from the low byte of the register xor the data byte.
                    n = (CRC32Result And &HFF) Xor Buffer(i)
                    ' A logical right shift by 8, done the same way as the table's single-bit
                    ' shift.
                    CRC32Result = (((CRC32Result And &HFFFFFF00) \ &H100) And &HFFFFFF)
                    CRC32Result = CRC32Result Xor CrcTable(n)
                Next i
                ' Reads up to 4096 bytes per pass until Read returns 0, so an empty file returns
                ' Hex(Not -1) = "0".
                Count = FS.Read(Buffer, 0, ReadSize)
            Loop
            'Close file stream
            FS.Close()
            'OutPut CRC 
            Return Hex(Not (CRC32Result))

        Catch ex As Exception
            'return empty string if Error 
            Return ""
        End Try
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            BootFile.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Writes avi_combined_image.bin beside the firmware image as the boot file, zero padding up to
    ''' offset 32768, then the firmware image. Errors are shown in a message box, and the streams
    ''' are closed afterwards either way.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Counter As Integer
        Dim OneByte As Byte
        Dim UInt As UInteger
        FWUpload.Enabled = False
        Button2.Enabled = False

        Try


            'open file
            InFileStream = New FileStream(BootFile.Text, FileMode.Open, FileAccess.Read)
            BinaryReader = New BinaryReader(InFileStream)
            BinaryReader.BaseStream.Seek(0, SeekOrigin.Begin)

            InFileStreamFW = New FileStream(FWFile.Text, FileMode.Open, FileAccess.Read)
            BinaryReaderFW = New BinaryReader(InFileStreamFW)
            BinaryReaderFW.BaseStream.Seek(0, SeekOrigin.Begin)

            OutFileName = Path.GetDirectoryName(FWFile.Text) + "/avi_combined_image.bin"
            Try
                File.Delete(OutFileName)
            Catch ex As Exception

            End Try
            OutFileStream = New FileStream(OutFileName, FileMode.OpenOrCreate, FileAccess.Write)
            BinaryWriter = New BinaryWriter(OutFileStream)
            BinaryWriter.BaseStream.Seek(0, SeekOrigin.End)

            UInt = InFileStreamFW.Length
            ' The bar covers 32768 bytes for the boot region plus the firmware length. If the boot
            ' file is longer than 32768, the boot-stage values can exceed this Maximum.
            ProgressUpload.Maximum = 32768 + UInt

            'move bootloader
            While (BinaryReader.BaseStream.Length > BinaryReader.BaseStream.Position)
                OneByte = BinaryReader.ReadByte
                BinaryWriter.Write(OneByte)
                If (Counter > 1000) Then
                    Counter = 0
                    ProgressUpload.Value = BinaryReader.BaseStream.Position
                    Application.DoEvents()
                Else
                    Counter += 1
                End If
            End While

            'move file pointer to exact 32768 bytes, before actual image/data
            OutFileStream.Flush()
            OneByte = &H0

            ' Pads until the firmware starts at 32768. If the boot file is already 32768 bytes or
            ' longer, no padding is added and the firmware follows it directly.
            Do While OutFileStream.Length < 32768
                BinaryWriter.Write(OneByte)
                If (Counter > 1000) Then
                    Counter = 0
                    ' The boot reader's position does not move during padding, so the bar holds
                    ' still here.
                    ProgressUpload.Value = BinaryReader.BaseStream.Position
                    Application.DoEvents()
                Else
                    Counter += 1
                End If

            Loop
            OutFileStream.Flush()

            'move fw image add it after bootloader
            While (BinaryReaderFW.BaseStream.Length > BinaryReaderFW.BaseStream.Position)
                OneByte = BinaryReaderFW.ReadByte
                BinaryWriter.Write(OneByte)
                If (Counter > 1000) Then
                    Counter = 0
                    ' Offsets the firmware position by the 32768-byte boot region to match the
                    ' Maximum set above.
                    ProgressUpload.Value = BinaryReaderFW.BaseStream.Position + 32768
                    Application.DoEvents()
                Else
                    Counter += 1
                End If
            End While


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        If BinaryWriter IsNot Nothing Then BinaryWriter.Close()
        If OutFileStream IsNot Nothing Then OutFileStream.Close()
        If BinaryReader IsNot Nothing Then BinaryReader.Close()
        If InFileStream IsNot Nothing Then InFileStream.Close()

        ' Only this handler opens the firmware reader pair, so it is closed here in addition to
        ' the shared fields.
        If BinaryReaderFW IsNot Nothing Then BinaryReaderFW.Close()
        If InFileStreamFW IsNot Nothing Then InFileStreamFW.Close()
        FWUpload.Enabled = True
        Button2.Enabled = True

    End Sub
End Class
