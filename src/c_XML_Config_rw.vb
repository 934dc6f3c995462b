' Stores two kinds of data: a small tool settings file in the user's local application data
' folder, and device configuration blocks saved to or restored from a user-chosen XML file or
' written to a binary file. The settings reader writes a file of defaults first if none exists,
' then parses it like any other. The user XML file holds one element per block with Header, Type,
' Length, Status and a hex Data attribute. The reader matches those element names to refill each
' block, then sends the loaded blocks to the device one after another through Form1.ComPortConfig.
' The binary store writes a four-byte version header, one framed record per block in the same
' fixed order, and a closing frame.
Imports System.Xml
Imports System.IO
Imports System.Text
Imports System.BitConverter

''' <summary>
''' Holds no state of its own; every method works on its arguments, on the files, and on the
''' controls and port object reached through Form1.
''' </summary>
Public Class c_XML_Config_rw

    ''' <summary>
    ''' Tool settings kept in tallavo0_config.xml. The COM fields go in COM_Settings; the two
    ''' Lorsatec fields go as ProgMode and CaliMode on VERSION.
    ''' </summary>
    Public Structure s_Config
        ''' <summary>
        ''' Stored and read back as plain text; when no settings file exists it starts as "3".
        ''' </summary>
        Dim COMPort As String
        Dim COMAutoCon As Boolean                                       ''<< True = COM Port connected automatically at start-up
        Dim NOPautoresend As Boolean                                    ''<< True = send NOP every second to avoid that SD-Card goes on standby (9 second rule)
        Dim FWUpdateFile As String                                      ''<< Path and name of FW Update File
        Dim LorsatecMaster As String                                     ''<< not used
        Dim LorsatecCalibration As String                                ''<< not used
    End Structure

    ''' <summary>
    ''' Write the Global Config File --> %%localappdata%%/Tallavo0_config.xml
    ''' </summary>
    ''' <param name="Config">Settings to be stored in the general config file</param>
    Sub XMLWriter_Config(ByVal Config As s_Config)
        ' UnicodeEncoding is UTF-16, so the file is written in UTF-16, and the declaration written
        ' by WriteStartDocument names that encoding.
        Dim UTF = New UnicodeEncoding()
        '' ***** XML-File Configuration maintenance: Create new Text-File <<Filename>>.xml *****
        Try
            ' The file is recreated on every call, replacing any existing one. Any exception from
            ' here on is caught and dropped below, so a failed save shows no message and the
            ' caller cannot tell it happened.
            Dim XMLWriter As XmlTextWriter = New XmlTextWriter(Application.LocalUserAppDataPath & "\tallavo0_config.xml", UTF)
            With XMLWriter
                .Formatting = Formatting.Indented
                .Indentation = 4
                '' ***** Start XML-file
                .WriteStartDocument()
                '' ***** XML-file version
                .WriteStartElement("CONFIG_SETTING")
                .WriteStartElement("VERSION")
                .WriteAttributeString("FILE", "1.0")
                .WriteAttributeString("PROGRAM", "0.9")
                ' ProgMode and CaliMode are written only when their fields are non-empty; when
                ' they are absent, XMLReader_Config leaves the matching fields unset.
                If (Config.LorsatecMaster <> "") Then .WriteAttributeString("ProgMode", Config.LorsatecMaster)
                If (Config.LorsatecCalibration <> "") Then .WriteAttributeString("CaliMode", Config.LorsatecCalibration)
                .WriteEndElement()
                '' ***** COM settings
                .WriteStartElement("COM_Settings")
                .WriteAttributeString("COMPort", Config.COMPort)
                ' The Boolean becomes "True" or "False" through implicit conversion, the same text
                ' CStr gives on the next line; XMLReader_Config converts that text back to
                ' Boolean.
                .WriteAttributeString("COMAutoCon", Config.COMAutoCon) '' Determine Automatic connection
                .WriteAttributeString("NOPautoresend", CStr(Config.NOPautoresend))                '' Determine automatic NOP resend
                .WriteAttributeString("FWUpdateFile", Config.FWUpdateFile)
                .WriteEndElement()


                ' Closes CONFIG_SETTING; the reader never checks this root name, only the VERSION
                ' and COM_Settings element names.
                .WriteEndElement()
                '' ***** Close XML-file *****
                .Close()
            End With
        Catch e As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Write the HEX-Dump with the user config from the device to the disk
    ''' </summary>
    ''' <param name="FileName">Name of the file to write</param>
    ''' <param name="GeneralSettingsCMD">A single CMD for 1 entry to be written into</param>
    ''' <remarks></remarks>
    Sub XMLWriter_UserConfig(ByVal FileName As String, _
                             ByVal GeneralSettingsCMD As COMPortConfig_c.BinaryCMD_s, ByVal GlobalHWSettingCMD As COMPortConfig_c.BinaryCMD_s, ByVal WiFiSettingsCMD As COMPortConfig_c.BinaryCMD_s, ByVal SystemLogCMD As COMPortConfig_c.BinaryCMD_s, ByVal RS232_1_CMD As COMPortConfig_c.BinaryCMD_s, ByVal RS232_2_CMD As COMPortConfig_c.BinaryCMD_s, ByVal CAN_1_CMD As COMPortConfig_c.BinaryCMD_s, ByVal CAN_2_CMD As COMPortConfig_c.BinaryCMD_s, ByVal IMU_CMD As COMPortConfig_c.BinaryCMD_s, ByVal ADC_CMD As COMPortConfig_c.BinaryCMD_s, ByVal MA4_20_CMD As COMPortConfig_c.BinaryCMD_s, ByVal SerialGenericCMD As COMPortConfig_c.BinaryCMD_s, ByVal CANGenericCMD As COMPortConfig_c.BinaryCMD_s, ByVal AnalogGenericCMD As COMPortConfig_c.BinaryCMD_s, ByVal IXDETIXLoggerCMD As COMPortConfig_c.BinaryCMD_s, ByVal DigitalIO_CMD As COMPortConfig_c.BinaryCMD_s, ByVal USBstick_CMD As COMPortConfig_c.BinaryCMD_s, ByVal IPendpointsCMD As COMPortConfig_c.BinaryCMD_s, ByVal CloudSettingsCMD As COMPortConfig_c.BinaryCMD_s)

        ' The user file is also UTF-16; XmlTextReader in XMLReader_UserConfig detects the encoding
        ' from the byte order mark.
        Dim UTF = New UnicodeEncoding()
        '' ***** XML-File Configuration maintenance: Create new Text-File <<Filename>>.xml *****
        Dim XMLWriter As XmlTextWriter = Nothing
        Try
            ' FileName is used as given, and an existing file of that name is overwritten.
            XMLWriter = New XmlTextWriter(FileName, UTF)
            With XMLWriter
                .Formatting = Formatting.Indented
                .Indentation = 4
                '' ***** Start XML-file
                .WriteStartDocument()
                '' ***** XML-file version
                .WriteStartElement("TALLAVO0_CONFIG")
                .WriteStartElement("VERSION")
                .WriteAttributeString("FILE", "1.0")
                ' PROGRAM takes the text shown in Form1.Label3; XMLReader_UserConfig steps past
                ' this attribute without using it.
                .WriteAttributeString("PROGRAM", Form1.Label3.Text)
                ' "HH" is the 24-hour clock, so 14:05 is written as 14:05. The "/"
                ' is replaced by the current culture's date separator.
                .WriteAttributeString("DateTime", DateTime.Now.ToString("yyyy/MM/dd, HH:mm:ss"))
                .WriteEndElement()

                ' These element names must match the case-sensitive Case labels in
                ' XMLReader_UserConfig exactly; renaming one on either side leaves that block at
                ' Failure on load, so it is never sent. The reader matches by name, so the order
                ' here only fixes the layout of the file.
                write_entry_CMD("GeneralSettings", GeneralSettingsCMD, XMLWriter)
                write_entry_CMD("GlobalHWSettings", GlobalHWSettingCMD, XMLWriter)
                write_entry_CMD("WiFiSettings", WiFiSettingsCMD, XMLWriter)
                write_entry_CMD("SystemLog", SystemLogCMD, XMLWriter)
                write_entry_CMD("RS232_1", RS232_1_CMD, XMLWriter)
                write_entry_CMD("RS232_2", RS232_2_CMD, XMLWriter)
                write_entry_CMD("CAN_1", CAN_1_CMD, XMLWriter)
                write_entry_CMD("CAN_2", CAN_2_CMD, XMLWriter)
                write_entry_CMD("IMU", IMU_CMD, XMLWriter)
                write_entry_CMD("ADC", ADC_CMD, XMLWriter)
                write_entry_CMD("MA420MA", MA4_20_CMD, XMLWriter)
                write_entry_CMD("SerialGeneric", SerialGenericCMD, XMLWriter)
                write_entry_CMD("CANGeneric", CANGenericCMD, XMLWriter)
                write_entry_CMD("AnalogGeneric", AnalogGenericCMD, XMLWriter)
                write_entry_CMD("IXDETIXLogger", IXDETIXLoggerCMD, XMLWriter)
                write_entry_CMD("DigitalIO", DigitalIO_CMD, XMLWriter)
                write_entry_CMD("USBStick", USBstick_CMD, XMLWriter)
                write_entry_CMD("IPendpoint", IPendpointsCMD, XMLWriter)
                write_entry_CMD("CloudSettings", CloudSettingsCMD, XMLWriter)

                ' Closes the TALLAVO0_CONFIG root element.
                .WriteEndElement()
                '' ***** Close XML-file *****
                .Close()
            End With
        Catch e As Exception
            ' Any failure, such as a path that cannot be created or a Data array shorter than its
            ' Length, is shown to the user with the exception text.
            MessageBox.Show(e.Message)
        Finally
            ' Runs after both success and failure so the file handle is released; on success the
            ' writer was already closed inside the With block.
            If XMLWriter IsNot Nothing Then XMLWriter.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Add one entry into the config part
    ''' </summary>
    ''' <param name="name">Name of the String node</param>
    ''' <param name="cmd">CMD to be added</param>
    ''' <param name="XMLobj">Link to the XML-file to be used</param>
    ''' <remarks></remarks>
    Private Sub write_entry_CMD(ByRef name As String, ByRef cmd As COMPortConfig_c.BinaryCMD_s, ByRef XMLobj As XmlTextWriter)

        ' Writes one block as an element with attributes in the order Header, Type, Length,
        ' Status, Data. read_entry_CMD depends on Length coming before Data, because it sizes the
        ' buffer from the Length it has already read.
        With XMLobj
            .WriteStartElement(name)                ' Create the node
            ' The numeric fields and the Status enum pass through VB's implicit conversion to
            ' text, which read_entry_CMD reverses with CType.
            .WriteAttributeString("Header", cmd.Header)     ' Add some attributes
            .WriteAttributeString("Type", cmd.Type)         ' Add some attributes
            .WriteAttributeString("Length", cmd.Length)     ' Add some attributes
            .WriteAttributeString("Status", cmd.Status)     ' Add some attributes
            ' Add the data part as a hex string.
            .WriteStartAttribute("Data")
            ' Writes the first Length bytes of Data as two hex digits each; for example, Length 3
            ' with bytes 1, 171 and 255 gives 01ABFF. Data must hold at least Length bytes, or the
            ' call throws.
            .WriteBinHex(cmd.Data, 0, cmd.Length)
            .WriteEndAttribute()

            .WriteEndElement()

        End With
    End Sub
    ''' <summary>
    ''' Read the Global config file
    ''' </summary>
    ''' <returns>Contains some global information like COM number etc.</returns>
    ''' <remarks></remarks>
    Function XMLReader_Config() As s_Config

        ' The function name also serves as the result variable, so every field assigned below is
        ' returned, including fields filled before an error stopped the read.
        Dim xmlReader As System.Xml.XmlReader = Nothing
        Try
            ' Shows the settings file path in the About view before anything is read, so the path
            ' appears even if reading fails.
            Form1.About.ConfigPath.Text = Application.LocalUserAppDataPath & "\tallavo0_config.xml"

            ' On first run a file is written with COMPort 3, automatic connect off and C:\ as the
            ' firmware path, then read back by the normal loop below. NOPautoresend keeps its
            ' default and is saved as False. If that write fails silently, opening or reading
            ' below throws, the Catch swallows it, and the caller still gets these defaults.
            If Not (System.IO.File.Exists(Application.LocalUserAppDataPath & "\tallavo0_config.xml")) Then
                XMLReader_Config.COMPort = "3"
                XMLReader_Config.COMAutoCon = False
                XMLReader_Config.FWUpdateFile = "C:\"
                XMLWriter_Config(XMLReader_Config)
            End If

            ' XmlTextReader walks the file node by node; attributes can only be reached while the
            ' reader is positioned on an element.
            xmlReader = New System.Xml.XmlTextReader(Application.LocalUserAppDataPath & "\tallavo0_config.xml")
            With xmlReader
                ' Parse the file and display each of the nodes.
                While .Read()
                    Select Case .NodeType
                        Case XmlNodeType.Element
                            Select Case .Name
                                Case "VERSION"                      ''<< Provide the version number of the file and software
                                    ' MoveToNextAttribute steps through the attributes in file
                                    ' order and returns False after the last one; the next Read
                                    ' then moves past the element.
                                    If (.AttributeCount > 0) Then
                                        While .MoveToNextAttribute
                                            Select Case .Name
                                                ' FILE has an empty Case, and attributes with no
                                                ' Case, such as PROGRAM, are skipped, so neither
                                                ' changes the result.
                                                Case "FILE"
                                                Case "ProgMode"
                                                    XMLReader_Config.LorsatecMaster = .Value
                                                Case "CaliMode"
                                                    XMLReader_Config.LorsatecCalibration = .Value
                                            End Select
                                        End While
                                    End If
                                Case "COM_Settings"                 ''<< Set down the actual com port name or the automatic connection stage
                                    If (.AttributeCount > 0) Then
                                        While .MoveToNextAttribute
                                            Select Case .Name
                                                Case "COMPort"
                                                    XMLReader_Config.COMPort = .Value
                                                Case "COMAutoCon"
                                                    ' Assigning the text to a Boolean field converts it.
                                                    ' "True" and "False" work, but any other text
                                                    ' throws; the Catch then ends reading, and fields
                                                    ' not yet read keep their default values.
                                                    XMLReader_Config.COMAutoCon = .Value
                                                Case "NOPautoresend"
                                                    XMLReader_Config.NOPautoresend = .Value
                                                Case "FWUpdateFile"
                                                    XMLReader_Config.FWUpdateFile = .Value
                                            End Select
                                        End While
                                    End If
                            End Select

                        Case XmlNodeType.Text
                            ' Text and comment nodes do not affect the result; they are only
                            ' echoed to the console.
                            Console.WriteLine("Es folgt ein Text: " & .Value)
                        Case XmlNodeType.Comment
                            Console.WriteLine("Es folgt ein Kommentar: " & .Value)

                    End Select
                End While
                .Close()
            End With
            Exit Function

        Catch
        Finally
            ' The empty Catch above hides any parse or conversion error, so the caller cannot tell
            ' a partial read from a full one.
            If xmlReader IsNot Nothing Then xmlReader.Close()
        End Try


    End Function

    ''' <summary>
    ''' Read the HEX-Dump from the disk
    ''' </summary>
    ''' <param name="Filename">Name of the file to read</param>
    ''' <remarks></remarks>
    Function XMLReader_UserConfig(ByVal Filename As String) As Boolean

        ' One local block per device area; each is filled only if its element appears in the file.
        Dim GeneralSettingsCMD As New COMPortConfig_c.BinaryCMD_s
        Dim GlobalHWSettingCMD As New COMPortConfig_c.BinaryCMD_s
        Dim WiFiSettingsCMD As New COMPortConfig_c.BinaryCMD_s
        Dim SystemLogCMD As New COMPortConfig_c.BinaryCMD_s
        Dim RS232_1_CMD As New COMPortConfig_c.BinaryCMD_s
        Dim RS232_2_CMD As New COMPortConfig_c.BinaryCMD_s
        Dim CAN_1_CMD As New COMPortConfig_c.BinaryCMD_s
        Dim CAN_2_CMD As New COMPortConfig_c.BinaryCMD_s
        Dim IMU_CMD As New COMPortConfig_c.BinaryCMD_s
        Dim ADC_CMD As New COMPortConfig_c.BinaryCMD_s
        Dim MA4_20_CMD As New COMPortConfig_c.BinaryCMD_s
        Dim SerialGenericCMD As New COMPortConfig_c.BinaryCMD_s
        Dim CANGenericCMD As New COMPortConfig_c.BinaryCMD_s
        Dim AnalogGenericCMD As New COMPortConfig_c.BinaryCMD_s
        Dim IXDETIXLoggerCMD As New COMPortConfig_c.BinaryCMD_s
        Dim DigitalIO_CMD As New COMPortConfig_c.BinaryCMD_s
        Dim USBstick_CMD As New COMPortConfig_c.BinaryCMD_s
        Dim IPendpointsCMD As New COMPortConfig_c.BinaryCMD_s
        Dim CloudSettingsCMD As New COMPortConfig_c.BinaryCMD_s


        '' ***** XML-File Configuration maintenance: open the file and read the CMD entries in... *****
        GeneralSettingsCMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        ' Marking every block Failure first is what lets send_out_cmd skip blocks the file does
        ' not contain. A block found in the file takes its Status from the file instead, so a
        ' block saved with Status Failure is skipped as well.
        GlobalHWSettingCMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        WiFiSettingsCMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        SystemLogCMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        RS232_1_CMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        RS232_2_CMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        CAN_1_CMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        CAN_2_CMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        IMU_CMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        ADC_CMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        MA4_20_CMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        SerialGenericCMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        CANGenericCMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        AnalogGenericCMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        IXDETIXLoggerCMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        DigitalIO_CMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        IPendpointsCMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        USBstick_CMD.Status = COMPortConfig_c.bCMDStatus_e.Failure
        CloudSettingsCMD.Status = COMPortConfig_c.bCMDStatus_e.Failure

        Dim xmlReader As System.Xml.XmlReader = Nothing
        Try
            ' The check runs before the reader is created, so Finally finds Nothing to close.
            If Not (System.IO.File.Exists(Filename)) Then
                Return False
            End If
            xmlReader = New System.Xml.XmlTextReader(Filename)
            With xmlReader
                ' Parse the file and display each of the nodes.
                While .Read()
                    Select Case .NodeType

                        Case Xml.XmlNodeType.Element

                            ' Element names are matched case-sensitively against the names
                            ' write_entry_CMD was given; unknown elements, including the
                            ' TALLAVO0_CONFIG root, fall through with no effect. If a name appears
                            ' twice, the later element overwrites whichever fields it carries.
                            Select Case .Name
                                Case "VERSION"
                                    If (.AttributeCount > 0) Then
                                        While .MoveToNextAttribute
                                            Select Case .Name
                                                Case "FILE"
                                                Case "PROGRAM"
                                            End Select
                                        End While
                                    End If
                                Case "GeneralSettings"
                                    ' read_entry_CMD is called while the reader still sits on the
                                    ' element, the only point where its attributes can be reached.
                                    read_entry_CMD(GeneralSettingsCMD, xmlReader)
                                Case "GlobalHWSettings"
                                    read_entry_CMD(GlobalHWSettingCMD, xmlReader)
                                Case "WiFiSettings"
                                    read_entry_CMD(WiFiSettingsCMD, xmlReader)
                                Case "SystemLog"
                                    read_entry_CMD(SystemLogCMD, xmlReader)
                                Case "RS232_1"
                                    read_entry_CMD(RS232_1_CMD, xmlReader)
                                Case "RS232_2"
                                    read_entry_CMD(RS232_2_CMD, xmlReader)
                                Case "CAN_1"
                                    read_entry_CMD(CAN_1_CMD, xmlReader)
                                Case "CAN_2"
                                    read_entry_CMD(CAN_2_CMD, xmlReader)
                                Case "IMU"
                                    read_entry_CMD(IMU_CMD, xmlReader)
                                Case "ADC"
                                    read_entry_CMD(ADC_CMD, xmlReader)
                                Case "MA420MA"
                                    read_entry_CMD(MA4_20_CMD, xmlReader)
                                Case "SerialGeneric"
                                    read_entry_CMD(SerialGenericCMD, xmlReader)
                                Case "CANGeneric"
                                    read_entry_CMD(CANGenericCMD, xmlReader)
                                Case "AnalogGeneric"
                                    read_entry_CMD(AnalogGenericCMD, xmlReader)
                                Case "IXDETIXLogger"
                                    read_entry_CMD(IXDETIXLoggerCMD, xmlReader)
                                Case "DigitalIO"
                                    read_entry_CMD(DigitalIO_CMD, xmlReader)
                                Case "USBStick"
                                    read_entry_CMD(USBstick_CMD, xmlReader)
                                Case "IPendpoint"
                                    read_entry_CMD(IPendpointsCMD, xmlReader)
                                Case "CloudSettings"
                                    read_entry_CMD(CloudSettingsCMD, xmlReader)


                            End Select

                        Case XmlNodeType.Text
                            Console.WriteLine("Es folgt ein Text: " & .Value)
                        Case XmlNodeType.Comment
                            Console.WriteLine("Es folgt ein Kommentar: " & .Value)

                    End Select
                End While
                .Close()
            End With
        Catch
            ' Return inside Catch still runs Finally first, so the reader is closed.
            Return False
        Finally
            If xmlReader IsNot Nothing Then xmlReader.Close()
        End Try

        ' A read error ends parsing, sends no block and returns False, as does a missing file.
        Dim count As Integer
        ' count feeds the progress number that send_out_cmd displays. It is passed ByRef, so each
        ' call advances it, from 0 for the first block to 18 for the last.
        count = 0
        ' Every block is visited, sent or not, in the same order the writers use. Each visit waits
        ' half a second, so a full restore of 19 blocks takes at least about 9.5 seconds.
        send_out_cmd(GeneralSettingsCMD, count)
        send_out_cmd(GlobalHWSettingCMD, count)
        send_out_cmd(WiFiSettingsCMD, count)
        send_out_cmd(SystemLogCMD, count)
        send_out_cmd(RS232_1_CMD, count)
        send_out_cmd(RS232_2_CMD, count)
        send_out_cmd(CAN_1_CMD, count)
        send_out_cmd(CAN_2_CMD, count)
        send_out_cmd(IMU_CMD, count)
        send_out_cmd(ADC_CMD, count)
        send_out_cmd(MA4_20_CMD, count)
        send_out_cmd(SerialGenericCMD, count)
        send_out_cmd(CANGenericCMD, count)
        send_out_cmd(AnalogGenericCMD, count)
        send_out_cmd(IXDETIXLoggerCMD, count)
        send_out_cmd(DigitalIO_CMD, count)
        send_out_cmd(USBstick_CMD, count)
        send_out_cmd(IPendpointsCMD, count)
        send_out_cmd(CloudSettingsCMD, count)

        ' True means only that the file was read without error, not that any block was sent or
        ' accepted by the device.
        Return True
    End Function
    ''' <summary>
    ''' Read a single CMD from the xml--file
    ''' </summary>
    ''' <param name="cmd">Address of the CMD to be read in</param>
    ''' <param name="XMLReader">Address of the file object to read from</param>
    Private Sub read_entry_CMD(ByRef cmd As COMPortConfig_c.BinaryCMD_s, ByRef XMLReader As XmlReader)
        ' Fills cmd from the attributes of the current element in file order. Attributes that are
        ' absent leave the values cmd already had, so a missing Status keeps the Failure preset
        ' and the block is skipped.
        With XMLReader
            If (.AttributeCount > 0) Then
                If (.AttributeCount > 0) Then
                    While .MoveToNextAttribute
                        Select Case .Name
                            Case "Header"
                                ' CType parses decimal text into UInt16. Text that is not a
                                ' number, or lies outside 0 to 65535, throws; that ends the whole
                                ' load in XMLReader_UserConfig, which returns False.
                                cmd.Header = CType(.Value, UInt16)
                            Case "Type"
                                cmd.Type = CType(.Value, UInt16)
                            Case "Length"
                                cmd.Length = CType(.Value, UInt16)
                            Case "Status"
                                ' The Status text is converted back to the enum through CType,
                                ' mirroring the implicit conversion used in write_entry_CMD.
                                cmd.Status = CType(.Value, COMPortConfig_c.bCMDStatus_e)
                            Case "Data"
                                ' ReDim with upper bound Length allocates Length + 1 bytes; for
                                ' example, Length 3 gives indices 0 to 3, and only the first three
                                ' are filled. This uses the Length already read, so Length must
                                ' come before Data in the element.
                                ReDim cmd.Data(cmd.Length)
                                ' Decodes the hex attribute text back into bytes, two digits per
                                ' byte, placing at most Length of them into Data.
                                Dim BytesTransfered As Integer = .ReadContentAsBinHex(cmd.Data, 0, cmd.Length)
                        End Select
                    End While
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Send the CMD out if is valid and read before
    ''' </summary>
    ''' <param name="cmd">CMD to be sent out</param>
    ''' <param name="count">CMD count to display</param>
    ''' <remarks></remarks>
    Private Sub send_out_cmd(ByRef cmd As COMPortConfig_c.BinaryCMD_s, ByRef count As Integer)
        ' Shows the count before incrementing it, so the label reads 0 while the first block is
        ' handled; DoEvents lets the form repaint the new text before the blocking work below.
        Form1.DeviceControl.Button2.Text = count.ToString
        count += 1
        Application.DoEvents()
        ' Only blocks whose Status is not Failure are sent, marked as writes by setting RW to
        ' CMD_Write before SendCommand.
        If (cmd.Status <> COMPortConfig_c.bCMDStatus_e.Failure) Then
            cmd.RW = Form1.ComPortConfig.CMD_Write
            Form1.ComPortConfig.SendCommand(cmd)
        End If
        ' The pause follows every block, including skipped ones, so consecutive SendCommand calls
        ' are at least 500 ms apart; DoEvents afterwards processes pending window messages.
        System.Threading.Thread.Sleep(500)
        Application.DoEvents()
    End Sub

#Region "Binary Store and Binary Restore"

    ''' <summary>
    ''' Writes a binary file made of a 4-byte header, one frame per block in the fixed order, and a
    ''' closing frame; FW_connected_device supplies the version bytes of the header.
    ''' </summary>
    Public Sub StoreSettingsBin(ByVal Filename As String, _
                                 ByVal GeneralSettingsCMD As COMPortConfig_c.BinaryCMD_s, ByVal GlobalHWSettingCMD As COMPortConfig_c.BinaryCMD_s, ByVal WiFiSettingsCMD As COMPortConfig_c.BinaryCMD_s, ByVal SystemLogCMD As COMPortConfig_c.BinaryCMD_s, ByVal RS232_1_CMD As COMPortConfig_c.BinaryCMD_s, ByVal RS232_2_CMD As COMPortConfig_c.BinaryCMD_s, ByVal CAN_1_CMD As COMPortConfig_c.BinaryCMD_s, ByVal CAN_2_CMD As COMPortConfig_c.BinaryCMD_s, ByVal IMU_CMD As COMPortConfig_c.BinaryCMD_s, ByVal ADC_CMD As COMPortConfig_c.BinaryCMD_s, ByVal MA4_20_CMD As COMPortConfig_c.BinaryCMD_s, ByVal SerialGenericCMD As COMPortConfig_c.BinaryCMD_s, ByVal CANGenericCMD As COMPortConfig_c.BinaryCMD_s, ByVal AnalogGenericCMD As COMPortConfig_c.BinaryCMD_s, ByVal IXDETIXLoggerCMD As COMPortConfig_c.BinaryCMD_s, ByVal DigitalIO_CMD As COMPortConfig_c.BinaryCMD_s, ByVal USBstick_CMD As COMPortConfig_c.BinaryCMD_s, ByVal IPendpointsCMD As COMPortConfig_c.BinaryCMD_s, ByVal CloudSettingsCMD As COMPortConfig_c.BinaryCMD_s, ByVal FW_connected_device As Single)

        Try
            ' Deleting first means the Append-mode stream below starts from an empty file; a
            ' failed delete is ignored.
            File.Delete(Filename)
        Catch ex As Exception
        End Try

        'Open the file.
        Dim FS As New FileStream(Filename, FileMode.Append, FileAccess.Write)
        'Open a writer to write the data.
        Dim WriteFileBinaryHEX As New BinaryWriter(FS)

        ' Finally closes the writer and the stream on every exit, but exceptions raised inside are
        ' not caught here and reach the caller.
        Try
        Dim temp As Single
        ' Add in the version of the file /program
        Dim StoreBinaryCMH5() As Byte = {1, 0, 0, 0}
        ' Bytes 0 and 1 stay 1 and 0; byte 2 gets the whole part of the firmware number. Rounding
        ' x - 0.5 away from zero gives the whole part for non-negative x: 1.5 gives Round(1.0) =
        ' 1, and 2.0 gives Round(1.5) = 2.
        temp = Math.Round(FW_connected_device - 0.5, MidpointRounding.AwayFromZero)
        ' Assigning the Single to a Byte converts it, so a value above 255 or below 0 throws an
        ' overflow error; the file is then closed and the exception reaches the caller.
        StoreBinaryCMH5(2) = temp
        temp = FW_connected_device - temp
        ' The fraction times 100 goes through the same step to give two decimal digits: 1.5 gives
        ' Round(50 - 0.5) = Round(49.5) = 50, and 3.25 gives 25.
        temp = Math.Round(temp * 100 - 0.5, MidpointRounding.AwayFromZero)
        StoreBinaryCMH5(3) = temp
        ' These four bytes form the file header that precedes all frames.
        WriteFileBinaryHEX.Write(StoreBinaryCMH5, 0, 4)

        ' Each block becomes one frame built by write_entry_bin, in the same order the XML writer
        ' uses.
        write_entry_bin(WriteFileBinaryHEX, GeneralSettingsCMD)
        write_entry_bin(WriteFileBinaryHEX, GlobalHWSettingCMD)
        write_entry_bin(WriteFileBinaryHEX, WiFiSettingsCMD)
        write_entry_bin(WriteFileBinaryHEX, SystemLogCMD)
        write_entry_bin(WriteFileBinaryHEX, RS232_1_CMD)
        write_entry_bin(WriteFileBinaryHEX, RS232_2_CMD)
        write_entry_bin(WriteFileBinaryHEX, CAN_1_CMD)
        write_entry_bin(WriteFileBinaryHEX, CAN_2_CMD)
        write_entry_bin(WriteFileBinaryHEX, IMU_CMD)
        write_entry_bin(WriteFileBinaryHEX, ADC_CMD)
        write_entry_bin(WriteFileBinaryHEX, MA4_20_CMD)
        write_entry_bin(WriteFileBinaryHEX, SerialGenericCMD)
        write_entry_bin(WriteFileBinaryHEX, CANGenericCMD)
        write_entry_bin(WriteFileBinaryHEX, AnalogGenericCMD)
        write_entry_bin(WriteFileBinaryHEX, IXDETIXLoggerCMD)
        write_entry_bin(WriteFileBinaryHEX, DigitalIO_CMD)
        write_entry_bin(WriteFileBinaryHEX, USBstick_CMD)
        write_entry_bin(WriteFileBinaryHEX, IPendpointsCMD)
        write_entry_bin(WriteFileBinaryHEX, CloudSettingsCMD)

        ' Number of Entries in the FIle header in ---> Old File Version
        Dim Number_Of_Entries_To_Be_Written As Byte() = {170, 85}
        Dim WriteCMD As Byte() = {87}
        Dim temp2(2) As Byte
        ' The closing frame follows the block layout with Type 32, Length 0, no data and FF FF in
        ' the CRC position, giving AA 55 00 20 00 00 57 FF FF.
        WriteFileBinaryHEX.Write(Number_Of_Entries_To_Be_Written, 0, 2)

        ' On a little-endian machine GetBytes on an Integer puts the low byte first; writing index
        ' 1 and then index 0 emits the low 16 bits high byte first, so 32 becomes 00 20.
        temp2 = GetBytes(32)
        WriteFileBinaryHEX.Write(temp2, 1, 1)
        WriteFileBinaryHEX.Write(temp2, 0, 1)
        temp2 = GetBytes(0)
        WriteFileBinaryHEX.Write(temp2, 1, 1)
        WriteFileBinaryHEX.Write(temp2, 0, 1)
        WriteFileBinaryHEX.Write(WriteCMD, 0, 1)
        ' 65535 gives the bytes FF FF 00 00, so this writes FF FF.
        temp2 = GetBytes(65535)
        WriteFileBinaryHEX.Write(temp2, 1, 1)
        WriteFileBinaryHEX.Write(temp2, 0, 1)

        Finally
        'Close the writer and the file.
        WriteFileBinaryHEX.Close()
        FS.Close()
        End Try



    End Sub
    ''' <summary>
    ''' Write one CMD as an single XML-text entry
    ''' </summary>
    ''' <param name="name">Name of the node</param>
    ''' <param name="cmd">CMD to write down</param>
    ''' <param name="XMLobj">Address of the file object</param>
    ''' <remarks>From GUI bases creator software. Not used any longer</remarks>
    Private Sub write_bin_entry_CMD(ByRef name As String, ByRef cmd As COMPortConfig_c.BinaryCMD_s, ByRef XMLobj As XmlTextWriter)
        ' Produces the same element and attribute order as write_entry_CMD, so read_entry_CMD can
        ' parse its output.
        With XMLobj
            .WriteStartElement(name)                ' Create the node
            .WriteAttributeString("Header", cmd.Header)     ' Add some attributes
            .WriteAttributeString("Type", cmd.Type)         ' Add some attributes
            .WriteAttributeString("Length", cmd.Length)     ' Add some attributes
            .WriteAttributeString("Status", cmd.Status)     ' Add some attributes
            ' Add the data part as a hex string.
            .WriteStartAttribute("Data")
            .WriteBinHex(cmd.Data, 0, cmd.Length)
            .WriteEndAttribute()

            .WriteEndElement()

        End With
    End Sub

    ''' <summary>
    ''' Add one entry into the config part
    ''' </summary>
    ''' <param name="WriteFileBinaryHEX">file to write to</param>
    ''' <param name="cmd">CMD to be added</param>
    ''' <remarks></remarks>

    Private Sub write_entry_bin(ByRef WriteFileBinaryHEX As BinaryWriter, ByRef cmd As COMPortConfig_c.BinaryCMD_s)
        ' Header is not written; each frame is 9 bytes plus Length. For Type 5, Length 3, data 11
        ' 22 33 and CRC ABCD (hex) it writes AA 55 00 05 00 03 57 11 22 33 AB CD, 12 bytes in all.
        Dim DEC55_AA As Byte() = {170, 85}
        Dim DEC87_RW As Byte() = {87}
        Dim temp2(2) As Byte

        ' Frame layout for each block: 0xAA 0x55, Type, Length, the byte 87 (ASCII "W"), the first
        ' Length data bytes, then CRC.
        WriteFileBinaryHEX.Write(DEC55_AA, 0, 2)

        ' Taking index 1 and then index 0 of BitConverter's little-endian bytes writes each 16-bit
        ' field high byte first.
        temp2 = GetBytes(cmd.Type)
        WriteFileBinaryHEX.Write(temp2, 1, 1)
        WriteFileBinaryHEX.Write(temp2, 0, 1)

        temp2 = GetBytes(cmd.Length)
        WriteFileBinaryHEX.Write(temp2, 1, 1)
        WriteFileBinaryHEX.Write(temp2, 0, 1)

        WriteFileBinaryHEX.Write(DEC87_RW, 0, 1)

        ' Only the first Length bytes are written, so Data may be longer, as it is after
        ' read_entry_CMD's ReDim, but it must not be shorter or the write throws.
        WriteFileBinaryHEX.Write(cmd.Data, 0, cmd.Length)

        ' CRC is written exactly as stored in cmd; nothing here computes or checks it.
        temp2 = GetBytes(cmd.CRC)
        WriteFileBinaryHEX.Write(temp2, 1, 1)
        WriteFileBinaryHEX.Write(temp2, 0, 1)

    End Sub


#End Region

End Class
