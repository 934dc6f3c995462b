Imports System.Drawing
Imports System.IO

''' <summary>
''' The App passed to the constructor is shared by every test class that carries this collection
''' name, and xUnit runs those tests one at a time. Device state left by one test, such as the baud
''' rate, the selected function or the firmware version, is what the next test starts with.
''' </summary>
<Collection("App")>
Public Class CommandsTests
    Private ReadOnly App As App

    Public Sub New(app As App)
        Me.App = app
    End Sub

    ''' <summary>
    ''' Each call makes a new folder under the temp path, named by a GUID, and returns a path inside
    ''' it. Files the application writes beside that path, such as avi40up.bin or boot.bin,
    ''' therefore stay apart from every other call's files.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return Path.Combine(dir, name)
    End Function

    ''' <summary>
    ''' The page is read before the combo is changed. A read reply that arrived later could
    ''' otherwise overwrite the new value before WriteConfig sends it.
    ''' </summary>
    Private Sub SetBaud(baud As String)
        Dim r = App.Form.RS232_1
        App.SelectPage("(1st) RS232 / RS485")
        App.WaitReply(Function() r.ReadConfig)
        App.Ui(Sub()
                   r.ComboBaud.Text = baud
                   r.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() r.WriteConfig)
    End Sub

    Private Function BaudOnDevice() As String
        Dim r = App.Form.RS232_1
        App.SelectPage("(1st) RS232 / RS485")
        App.WaitReply(Function() r.ReadConfig)
        ' Only the digits of the combo text are kept. A text such as "57600 bps" would compare as
        ' "57600".
        Return New String(App.Ui(Function() r.ComboBaud.Text).Where(Function(ch) Char.IsDigit(ch)).ToArray())
    End Function

    <Fact>
    Public Sub BackupWritesAllBlocksAndRestoreBringsASettingBack()
        App.OpenPort()
        Dim d = App.Form.DeviceControl
        ' 57600 is set before the backup so that the restore below has a known value to bring back
        ' after the baud is changed to 4800.
        SetBaud("57600")
        Dim u = App.Form.USBstick
        App.Open("USB Stick", Function() u.ReadConfig)
        ' These values are taken before the backup so they can be compared after the restore.
        Dim usb As String() = DataEndpointsTests.UsbValues(App)
        Dim xml As String = TempFile("backup.xml")
        App.SelectPage("Device Control")
        ' The click is posted rather than run through Ui, as is every click here that opens a
        ' dialog. AnswerFileDialog then supplies the path.
        App.Post(Sub() d.Button1.PerformClick())
        App.AnswerFileDialog(xml)
        App.WaitUi(Function() d.Button1.BackColor = Color.Green, 60)
        ' Only elements with a Type attribute count as blocks. There must be 19 of them, none of
        ' Type "0", and a DigitalIO block with a length of 150.
        Dim blocks = XDocument.Load(xml).Root.Elements().Where(Function(e) e.Attribute("Type") IsNot Nothing).ToList()
        Assert.Equal(19, blocks.Count)
        Assert.DoesNotContain(blocks, Function(e) e.Attribute("Type").Value = "0")
        Assert.Contains(blocks, Function(e) e.Name.LocalName = "DigitalIO" AndAlso e.Attribute("Length").Value = "150")

        ' The binary backup: a 4-byte header, then frames AA 55 type length 'W' data CRC.
        Dim bin As String = TempFile("backup.bin")
        App.Post(Sub() d.Button3.PerformClick())
        App.AnswerFileDialog(bin)
        App.WaitUi(Function() d.Button3.BackColor <> Color.Yellow AndAlso File.Exists(bin) AndAlso New FileInfo(bin).Length > 0, 60)
        Dim bytes As Byte() = File.ReadAllBytes(bin)
        ' Parsing starts after the 4-byte header.
        Dim pos As Integer = 4
        Dim frames As Integer = 0
        ' Each frame is AA 55, two bytes of type, a big-endian length at pos+4 and pos+5, 'W' and
        ' then the data, which makes a 7-byte head. Parsing stops at the first position that lacks
        ' the AA 55 marker or has fewer than 7 bytes left.
        While pos + 7 <= bytes.Length AndAlso bytes(pos) = &HAA AndAlso bytes(pos + 1) = &H55
            ' The step is 7 + length + 2 for the CRC. A length of 00 96 (150) moves pos on by 159.
            pos += 7 + (bytes(pos + 4) * 256 + bytes(pos + 5)) + 2
            frames += 1
        End While
        ' At least one frame is expected for each of the 19 XML blocks.
        Assert.True(frames >= 19, "frames read in step: " & frames)

        ' 4800 differs from the backed-up 57600, so the check after the restore shows that the
        ' restore changed something.
        SetBaud("4800")
        App.SelectPage("Device Control")
        App.Post(Sub() d.Button2.PerformClick())
        App.AnswerFileDialog(xml)
        ' The button counts the blocks while they are sent, then shows its caption again.
        App.WaitUi(Function() d.Button2.Text <> "Restore (XML)")
        App.WaitUi(Function() d.Button2.Text = "Restore (XML)" AndAlso d.Button2.BackColor <> Color.Yellow, 60)
        Assert.Equal("57600", BaudOnDevice())
        App.Open("USB Stick", Function() u.ReadConfig)
        ' The fields are blanked so that the read below has to fill them from the device.
        App.Ui(Sub()
                   u.FileOneType.Text = ""
                   u.FileTwoType.Text = ""
                   u.FSsynctime.Text = ""
               End Sub)
        App.Press(Function() u.ReadConfig)
        Assert.Equal(usb, DataEndpointsTests.UsbValues(App))
    End Sub

    <Fact>
    Public Sub StatisticsShowAndReset()
        App.OpenPort()
        Dim c = App.Form.CAN_2
        App.SelectPage("Device Control")
        ' The counter has to reach more than 5 received frames first. A value left over from
        ' before the reset would otherwise make the check meaningless.
        App.WaitUi(Function() c.CAN2received.Text <> "" AndAlso CLng(c.CAN2received.Text) > 5)
        App.Ui(Sub() App.Form.DeviceControl.ResetStats.PerformClick())
        ' The check is below 5 rather than 0, because frames keep arriving after the reset.
        App.WaitUi(Function() CLng(c.CAN2received.Text) < 5)
    End Sub

    <Fact>
    Public Sub RebootAndFactoryDefaultReopenThePort()
        App.OpenPort()
        Dim d = App.Form.DeviceControl
        ' 38400 must survive the reboot, while the factory default brings back 115200.
        SetBaud("38400")
        App.SelectPage("Device Control")
        App.Post(Sub() d.RebootDevice.PerformClick())
        App.WaitUi(Function() Not App.Form.ComPortConfig.SerialCOMPort.IsOpen)
        ' The port has to close and then reopen with the version read again. This shows the
        ' application reconnected on its own.
        App.WaitUi(Function() App.Form.ComPortConfig.SerialCOMPort.IsOpen AndAlso App.Form.Simple_Commands.FWVersionRead.Text = "2.95", 30)
        Assert.Equal("38400", BaudOnDevice())

        App.SelectPage("Device Control")
        App.Post(Sub() d.DefaultConfiguration.PerformClick())
        App.AnswerMessageBox("Yes")
        App.WaitUi(Function() Not App.Form.ComPortConfig.SerialCOMPort.IsOpen)
        App.WaitUi(Function() App.Form.ComPortConfig.SerialCOMPort.IsOpen AndAlso App.Form.Simple_Commands.FWVersionRead.Text = "2.95", 40)
        Assert.Equal("115200", BaudOnDevice())
    End Sub

    <Fact>
    Public Sub GeneratedFirmwareIsCheckedUploadedAndApplied()
        ' The generator is in the tree only when the config names this machine "SuperMaster".
        Dim config As String = Path.Combine(Application.LocalUserAppDataPath, "tallavo0_config.xml")
        ' The value is stored in the config and only takes effect after the restart. The assertion
        ' then shows that closing the form wrote it to the file.
        App.Ui(Sub() App.Form.Config.LorsatecMaster = "SuperMaster")
        Restart()
        Assert.True(File.ReadAllText(config).Contains("SuperMaster"))

        Dim raw As String = TempFile("firmware.raw")
        ' The test image is 701 bytes of i Mod 251. Generate waits for more than 700 bytes, and
        ' the combined length below is derived from this size.
        File.WriteAllBytes(raw, Enumerable.Range(0, 701).Select(Function(i) CByte(i Mod 251)).ToArray())
        ' The arguments "3" and "7" are shown as version 3.07 after the update.
        Dim image As String = Generate(raw, "3", "7")

        ' The combined image: bootloader, zeros up to 32768, then the firmware.
        Dim boot As String = Path.Combine(Path.GetDirectoryName(raw), "boot.bin")
        ' The 100-byte bootloader makes the combined file 32768 + 701 = 33469 bytes long. Byte 99
        ' is the last bootloader byte, byte 32767 is the last byte of padding, and the firmware
        ' starts at 32768.
        File.WriteAllBytes(boot, Enumerable.Repeat(CByte(&H5A), 100).ToArray())
        App.Ui(Sub() App.Form.FirmwareGenerator.BootFile.Text = boot)
        App.Post(Sub() App.Form.FirmwareGenerator.Button2.PerformClick())
        Dim combined As String = Path.Combine(Path.GetDirectoryName(raw), "avi_combined_image.bin")
        App.WaitUntil(Function() File.Exists(combined) AndAlso New FileInfo(combined).Length = 32768 + 701, 20)
        Dim bytes As Byte() = File.ReadAllBytes(combined)
        Assert.Equal(&H5A, bytes(99))
        Assert.Equal(0, bytes(32767))
        Assert.Equal(File.ReadAllBytes(raw), bytes.Skip(32768).ToArray())
        App.OpenPort()
        Dim u = App.Form.FWUpdate
        App.SelectPage("Firmware Update")
        App.Post(Sub() u.ChooseFWFile.PerformClick())
        App.AnswerFileDialog(raw)
        ' The raw file has no image header, so choosing it has to be refused.
        App.WaitUi(Function() u.FWInfo.Text.StartsWith("Error reading FW image (not a valid format)"))
        Update(image)
        Assert.Contains("FW Version: 3.07", App.Ui(Function() u.FWInfo.Text))
        Assert.Contains("Type: Main Firmware", App.Ui(Function() u.FWInfo.Text))
        Assert.Equal("3.07", App.Ui(Function() App.Form.Simple_Commands.FWVersionRead.Text))

        ' Tilt calibration needs firmware 2.49 or newer, also after an older one in the session.
        Dim x = App.Form.IXDETIXLogger
        ' Version 2.40 is below 2.49, so tilt calibration is disabled. The check after 2.95 shows
        ' that it becomes enabled again within the same session.
        Update(Generate(raw, "2", "40"))
        App.SetFunction("40_IXDETIX_Log")
        App.Open("IXDETIX R117 Logger", Function() x.ReadConfig)
        Assert.False(App.Ui(Function() x.CalibrationTilt.Enabled))

        ' Back to the stand-in's own version for the other tests.
        Update(Generate(raw, "2", "95"))
        Assert.Equal("2.95", App.Ui(Function() App.Form.Simple_Commands.FWVersionRead.Text))
        App.Open("IXDETIX R117 Logger", Function() x.ReadConfig)
        Assert.True(App.Ui(Function() x.CalibrationTilt.Enabled))
        ' The default function is restored for the tests that follow.
        App.SetFunction("GenericDevice")

        ' A mistyped image or bootloader path is reported, and no file is made for it.
        Dim g = App.Form.FirmwareGenerator
        ' Neither a missing image nor a missing bootloader may cause a file to be created at that
        ' path. Each case is reported through a message box that is answered with OK.
        Dim missing As String = Path.Combine(Path.GetDirectoryName(raw), "missing.bin")
        App.SelectPage("Firmware Generator")
        App.Ui(Sub() g.FWFile.Text = missing)
        App.Post(Sub() g.FWUpload.PerformClick())
        App.AnswerMessageBox("OK")
        Assert.False(File.Exists(missing))
        App.Ui(Sub()
                   g.FWFile.Text = raw
                   g.BootFile.Text = missing
               End Sub)
        App.Post(Sub() g.Button2.PerformClick())
        App.AnswerMessageBox("OK")
        Assert.False(File.Exists(missing))

        ' A click on Combine while an image is written waits until the copy is done.
        Dim big As String = TempFile("big.raw")
        Dim bigImage As String = Path.Combine(Path.GetDirectoryName(big), "avi40up.bin")
        ' At 30000 bytes the write takes long enough for the Combine click to arrive while it is
        ' still in progress.
        File.WriteAllBytes(big, Enumerable.Range(0, 30000).Select(Function(i) CByte(i Mod 251)).ToArray())
        App.Ui(Sub() g.FWFile.Text = big)
        App.Post(Sub() g.FWUpload.PerformClick())
        App.Post(Sub() g.Button2.PerformClick())
        App.WaitUi(Function() g.FWUpload.Enabled AndAlso File.Exists(bigImage))
        ' The generated image is a 4096-byte prefix followed by the raw bytes unchanged.
        Assert.Equal(File.ReadAllBytes(big), File.ReadAllBytes(bigImage).Skip(4096).ToArray())
        ' An upload stops the statistics polling for the rest of the session: start anew.
        Restart()
    End Sub

    ''' <summary>
    ''' The ports and the form are closed on the UI thread, and the log writer is closed after them.
    ''' Start then brings up a new form that reads the saved config.
    ''' </summary>
    Private Sub Restart()
        App.Ui(Sub()
                   App.Form.ComPortConfig.CloseCOMPorts()
                   App.Form.Close()
               End Sub)
        App.Form.syslogwriter.Close()
        App.Start()
    End Sub

    ''' <summary>Generates avi40up.bin beside the raw image on the Firmware Generator page.</summary>
    Private Function Generate(raw As String, main As String, minor As String) As String
        Dim g = App.Form.FirmwareGenerator
        Dim image As String = Path.Combine(Path.GetDirectoryName(raw), "avi40up.bin")
        ' An image left by an earlier call on the same folder is deleted first. The wait below can
        ' then only be met by the new file.
        If File.Exists(image) Then File.Delete(image)
        App.SelectPage("Firmware Generator")
        App.Ui(Sub()
                   g.FWFile.Text = raw
                   g.TypeFirmware.Checked = True
                   g.FWVersionMain.Text = main
                   g.FWVersionSub.Text = minor
               End Sub)
        App.Post(Sub() g.FWUpload.PerformClick())
        ' The wait ends once the file has content, and WaitReply then waits for the button's own
        ' reply.
        App.WaitUntil(Function() File.Exists(image) AndAlso New FileInfo(image).Length > 700, 20)
        App.WaitReply(Function() g.FWUpload)
        Return image
    End Function

    ''' <summary>Checks, uploads and applies an image on the Firmware Update page, then reopens the port.</summary>
    Private Sub Update(image As String)
        Dim u = App.Form.FWUpdate
        App.SelectPage("Firmware Update")
        App.Post(Sub() u.ChooseFWFile.PerformClick())
        App.AnswerFileDialog(image)
        App.WaitUi(Function() u.FWInfo.Text.Contains("FW Version"))
        ' The bar is set back to 0 so that a full bar left by an earlier upload cannot meet the
        ' wait below.
        App.Ui(Sub() u.ProgressUpload.Value = 0)
        App.Post(Sub() u.FWUpload.PerformClick())
        App.WaitUi(Function() u.FWUpload.BackColor = Color.Transparent AndAlso u.ProgressUpload.Value = u.ProgressUpload.Maximum, 60)
        App.Post(Sub() u.DoUpdate.PerformClick())
        ' Applying the image closes the port, and the port is reopened once it has closed.
        App.WaitUi(Function() Not App.Form.ComPortConfig.SerialCOMPort.IsOpen, 30)
        App.OpenPort()
    End Sub
End Class
