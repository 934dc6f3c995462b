' Stand-in for the data logger on the other end of the serial link (the device is a host this
' machine lacks). It reads the frames the program writes and answers as shared/device-protocol.md
' sets out; its stored blocks start from logger_blocks.xml, the program's own backup format.
Imports System.IO
Imports System.Text
Imports System.Xml.Linq

Namespace Global.Stubs

    Public Class Logger
        Public Shared ReadOnly Property Instance As New Logger

        ' Settings blocks: a write stores the block, a read returns it.
        Private Shared ReadOnly SettingsTypes As UInt16() = {&H1000, &H1001, &H2000, &H2010, &H2012, &H2101, &H2104, &H2105, &H2106, &H2107,
            &H2108, &H2109, &H2110, &H2111, &H2112, &H2113, &H2115, &H2116, &H2117, &H2122, &H3100}
        Private Const RW_Read As Byte = &H52
        Private Const RW_Write As Byte = &H57

        Public Event Reply(frame As Byte())

        Private ReadOnly Blocks As New Dictionary(Of UInt16, Byte())
        Private ReadOnly Firmware As New Dictionary(Of Integer, Byte())
        Private ReadOnly Started As Date = Date.Now
        Private FWMajor As Integer = 2
        Private FWMinor As Integer = 95
        Private ClockOffset As TimeSpan = TimeSpan.Zero
        Private StatsSince As Date = Date.Now
        Private FtpStart As Date = Date.MinValue
        Private CalMode As Byte
        Private CalStart As Date = Date.MinValue
        Private ReadOnly Pending As New List(Of Byte)

        Private Sub New()
            LoadBlocks()
        End Sub

        Private Sub LoadBlocks()
            Blocks.Clear()
            Dim file As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "logger_blocks.xml")
            For Each el In XDocument.Load(file).Root.Elements()
                If el.Attribute("Type") Is Nothing Then Continue For
                Dim hex As String = el.Attribute("Data").Value
                Dim data(hex.Length \ 2 - 1) As Byte
                For i As Integer = 0 To data.Length - 1
                    data(i) = Convert.ToByte(hex.Substring(i * 2, 2), 16)
                Next
                Blocks(CUShort(el.Attribute("Type").Value)) = data
            Next
        End Sub

        ' Frame from the program: 00.. AA 55 TypeH TypeL LenH LenL RW Data[Len] CRC(2). Bytes
        ' before AA 55 are skipped.
        Public Sub Receive(buffer As Byte(), offset As Integer, count As Integer)
            SyncLock Pending
                For i As Integer = offset To offset + count - 1
                    Pending.Add(buffer(i))
                Next
                Do
                    Dim start As Integer = -1
                    For i As Integer = 0 To Pending.Count - 2
                        If Pending(i) = &HAA AndAlso Pending(i + 1) = &H55 Then start = i : Exit For
                    Next
                    If start < 0 Then
                        If Pending.Count > 0 AndAlso Pending(Pending.Count - 1) = &HAA Then Pending.RemoveRange(0, Pending.Count - 1) Else Pending.Clear()
                        Exit Do
                    End If
                    Pending.RemoveRange(0, start)
                    If Pending.Count < 7 Then Exit Do
                    Dim type As UInt16 = CUShort(Pending(2) * 256 + Pending(3))
                    Dim len As Integer = Pending(4) * 256 + Pending(5)
                    If Pending.Count < 9 + len Then Exit Do
                    Dim rw As Byte = Pending(6)
                    Dim data As Byte() = Pending.GetRange(7, len).ToArray()
                    Pending.RemoveRange(0, 9 + len)
                    Handle(type, rw, data)
                Loop
            End SyncLock
        End Sub

        Private Sub Send(type As UInt16, data As Byte())
            Dim frame As New List(Of Byte) From {&HAA, &H55, CByte(type >> 8), CByte(type And &HFF), CByte(data.Length >> 8), CByte(data.Length And &HFF)}
            frame.AddRange(data)
            frame.AddRange({CByte(0), CByte(0)})
            RaiseEvent Reply(frame.ToArray())
        End Sub

        Private Sub Log(text As String)
            Send(&H3001, Encoding.ASCII.GetBytes(text & vbCrLf))
        End Sub

        Private Shared Function Block(length As Integer) As Byte()
            Dim b(length - 1) As Byte
            Encoding.ASCII.GetBytes("AVCW").CopyTo(b, 0)
            Return b
        End Function

        Private Function Ms(since As Date) As Double
            Return (Date.Now - since).TotalMilliseconds
        End Function

        Private Sub Handle(type As UInt16, rw As Byte, data As Byte())
            If SettingsTypes.Contains(type) Then
                ' A USB Stick block restored from a backup still starts with the reply's entry
                ' header (sub-entry 1, entry number): the block is what follows it.
                If type = &H3100 AndAlso data.Length > 5 AndAlso data(0) = 1 AndAlso data(1) = 0 Then data = data.Skip(5).ToArray()
                If rw = RW_Write AndAlso data.Length > 0 Then StoreBlock(type, data)
                Dim stored As Byte() = If(Blocks.ContainsKey(type), Blocks(type), New Byte() {})
                If type = &H3100 Then stored = New Byte() {1, 0, 0, 0, 0}.Concat(stored).ToArray()
                Send(type, stored)
                Return
            End If
            Select Case type
                Case &H10 ' echo
                    Send(type, data)
                Case &H11 ' NOP
                    Send(type, New Byte() {})
                Case &H12 ' firmware version and identity
                    Dim r(39) As Byte
                    BitConverter.GetBytes(CShort(FWMajor)).CopyTo(r, 6)
                    BitConverter.GetBytes(CShort(FWMinor)).CopyTo(r, 8)
                    Encoding.ASCII.GetBytes("WiFi stand-in 1 ").CopyTo(r, 14)
                    Dim mac As Byte() = {&H2, &H0, &H0, &HAB, &HCD, &HEF}
                    mac.CopyTo(r, 30)
                    Encoding.ASCII.GetBytes("CFOF").CopyTo(r, 36)
                    Send(type, r)
                Case &H20 ' reboot: no reply
                Case &H24 ' factory default
                    LoadBlocks()
                Case &H30 ' FTP upload test
                    If rw = RW_Write Then FtpStart = Date.Now
                    Dim r As Byte() = Block(121)
                    r(120) = If(Ms(FtpStart) < 3000, CByte(2), CByte(0))
                    Send(type, r)
                Case &H1010 ' firmware data, 256 bytes per address
                    Dim address As Integer = (data(1) << 24) Or (data(2) << 16) Or (data(3) << 8) Or data(4)
                    If rw = RW_Write Then
                        Firmware(address) = data.Skip(5).Take(256).ToArray()
                        Send(type, New Byte() {})
                    Else
                        Dim r(260) As Byte
                        Array.Copy(data, 1, r, 1, 4)
                        If Firmware.ContainsKey(address) Then Firmware(address).CopyTo(r, 5)
                        Send(type, r)
                    End If
                Case &H1011 ' apply firmware: the image header names the new version
                    Send(type, New Byte() {})
                    If Firmware.ContainsKey(0) AndAlso Encoding.ASCII.GetString(Firmware(0), 0, 4) = "AVFW" Then
                        FWMinor = Firmware(0)(24)
                        FWMajor = Firmware(0)(25)
                    End If
                Case &H2100 ' system clock
                    If data.Length >= 20 AndAlso data(0) = RW_Write Then
                        Dim t As Date = Date.ParseExact(Encoding.ASCII.GetString(data, 1, 19), "yyyy/MM/dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                        ClockOffset = t - Date.Now
                    Else
                        Dim r(19) As Byte
                        r(0) = RW_Read
                        Encoding.ASCII.GetBytes((Date.Now + ClockOffset).ToString("yyyy/MM/dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)).CopyTo(r, 1)
                        Send(type, r)
                    End If
                Case &H2102, &H2103, &H2114 ' live values: four Int32 that follow slow waves
                    Dim r(15) As Byte
                    Dim t As Double = Ms(Started) / 1000
                    For ch As Integer = 0 To 3
                        Dim wave As Double = Math.Sin(t / 2 + ch)
                        Dim raw As Double
                        Select Case type
                            Case &H2103 : raw = wave * 0.5 * 2 ^ 31          ' +-50 %
                            Case &H2114 : raw = (12 + 4 * wave) * 52322000   ' 8..16 mA
                            Case Else : raw = wave * 1000 * (ch + 1)
                        End Select
                        BitConverter.GetBytes(CInt(raw)).CopyTo(r, ch * 4)
                    Next
                    Send(type, r)
                Case &H2120, &H2121 ' IXDETIX tilt / drive-in calibration
                    If rw = RW_Write AndAlso type = &H2121 AndAlso data.Length > 9 AndAlso data(8) = 0 AndAlso data(9) = 0 Then
                        CalMode = 1
                    ElseIf rw = RW_Write AndAlso data.Length > 8 Then
                        CalMode = data(8)
                        CalStart = Date.Now
                    End If
                    Dim r As Byte() = Block(150)
                    Dim elapsed As Double = Ms(CalStart)
                    r(4) = CalMode
                    If CalMode <> 1 Then r(5) = If(elapsed < 3000, CByte(2), If(CalMode >= 100, CByte(102), CByte(104)))
                    BitConverter.GetBytes(CUShort(Math.Min(elapsed / 10, 300))).CopyTo(r, 6)
                    Send(&H2120, r)
                Case &H2123 ' statistics counters, cleared by a write with FF at 8
                    If rw = RW_Write AndAlso data.Length > 8 AndAlso data(8) = &HFF Then StatsSince = Date.Now
                    Dim r As Byte() = Block(44)
                    Dim seconds As UInteger = CUInt(Ms(StatsSince) \ 1000)
                    For i As Integer = 0 To 7
                        BitConverter.GetBytes(seconds * CUInt(i + 1)).CopyTo(r, 12 + i * 4)
                    Next
                    Send(type, r)
                Case &H2124 ' WiFi link status: connected
                    Send(type, New Byte() {1, 0, 1, 0, 0, 1, &H10, 2, 0, 0, 1})
            End Select
        End Sub

        ' The PT100 input of the analog block (raw Int32 at 40-43) reads the resistor plugged in:
        ' 82 Ohm gives 70,419,021 and each further Ohm 860,018, as the Analog data page converts.
        Public Sub PlugResistor(ohm As Double)
            BitConverter.GetBytes(CInt(70419021 + (ohm - 82) * 860018)).CopyTo(Blocks(&H2115), 40)
        End Sub

        ' A write goes over the stored block; bytes past its length (such as the General Settings
        ' hash) are kept. Digital I/O sums (24-39) change only when byte 75 is 255.
        Private Sub StoreBlock(type As UInt16, data As Byte())
            Dim old As Byte() = If(Blocks.ContainsKey(type), Blocks(type), New Byte() {})
            Dim merged As Byte() = data.Concat(old.Skip(data.Length)).ToArray()
            If type = &H2109 AndAlso data.Length > 75 AndAlso data(75) <> 255 AndAlso old.Length >= 40 Then
                Array.Copy(old, 24, merged, 24, 16)
            End If
            Blocks(type) = merged
            Log("Settings block " & Hex(type) & " stored (" & data.Length & " bytes)")
        End Sub
    End Class
End Namespace
