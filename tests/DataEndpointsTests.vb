Imports System.Drawing

<Collection("App")>
Public Class DataEndpointsTests
    Private ReadOnly App As App

    Public Sub New(app As App)
        Me.App = app
        ' xUnit creates a new instance for each test, so the port is opened before every test in
        ' this class.
        app.OpenPort()
    End Sub

    <Fact>
    Public Sub UsbStickRoundTripsFileModesMountAndSync()
        Dim u = App.Form.USBstick
        App.SelectPage("USB Stick")
        App.WaitReply(Function() u.ReadConfig)
        ' The first read shows the block the device starts with, not the page's defaults.
        Assert.Equal({"every day", "one file", "1000", "True"}, UsbValues(App))
        ' The test takes the last entry of the first list and the second entry of the other, and
        ' flips fast mount. The write therefore has to change values away from the starting block
        ' checked above.
        Dim one As String = App.Ui(Function() u.FileOneType.Items(u.FileOneType.Items.Count - 1).ToString())
        Dim two As String = App.Ui(Function() u.FileTwoType.Items(1).ToString())
        Dim mount As Boolean = Not App.Ui(Function() u.FastMount.Checked)
        App.Ui(Sub()
                   u.FileOneType.Text = one
                   u.FileTwoType.Text = two
                   u.FastMount.Checked = mount
                   u.FSsynctime.Text = "2500"
                   u.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() u.WriteConfig)
        ' The fields are blanked and fast mount is inverted before the read. The assertions can
        ' then only pass if the read filled them from the device.
        App.Ui(Sub()
                   u.FileOneType.Text = ""
                   u.FileTwoType.Text = ""
                   u.FastMount.Checked = Not mount
                   u.FSsynctime.Text = ""
                   u.ReadConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() u.ReadConfig)
        Assert.Equal({one, two, "2500"}, App.Ui(Function() {u.FileOneType.Text, u.FileTwoType.Text, u.FSsynctime.Text.Trim()}))
        Assert.Equal(mount, App.Ui(Function() u.FastMount.Checked))
    End Sub

    ''' <summary>The USB Stick page's file modes, sync time and fast mount, as shown.</summary>
    Friend Shared Function UsbValues(app As App) As String()
        Dim u = app.Form.USBstick
        Return app.Ui(Function() {u.FileOneType.Text, u.FileTwoType.Text, u.FSsynctime.Text.Trim(), u.FastMount.Checked.ToString()})
    End Function

    <Fact>
    Public Sub UsbFormatIsSentAfterItsConfirmationAndThePortReopens()
        Dim u = App.Form.USBstick
        App.SelectPage("USB Stick")
        App.WaitReply(Function() u.ReadConfig)
        ' Typing the word triggers the format. It is posted because a confirmation box, answered
        ' with Yes, and then an OK box follow, after which the port closes and reopens.
        App.Post(Sub() u.formatstick.Text = "KILLALL")
        App.AnswerMessageBox("Yes")
        App.AnswerMessageBox("OK")
        App.WaitUi(Function() Not App.Form.ComPortConfig.SerialCOMPort.IsOpen)
        App.WaitUi(Function() App.Form.ComPortConfig.SerialCOMPort.IsOpen AndAlso App.Form.Simple_Commands.FWVersionRead.Text = "2.95", 30)
    End Sub

    <Fact>
    Public Sub NetworkEndpointRoundTripsAndRefusesAnInvalidTarget()
        Dim n = App.Form.IPendpoint
        App.SelectPage("Network (IP)")
        App.WaitReply(Function() n.ReadConfig)
        App.Ui(Sub()
                   n.Protocol1.Text = "TCP/IP (client)"
                   n.TargetIP1.Text = "192.168.7.20"
                   n.TargetPort1.Text = "5020"
                   n.LocalPort1.Text = "5021"
                   n.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() n.WriteConfig)
        App.Ui(Sub()
                   n.Protocol1.Text = ""
                   n.TargetIP1.Text = ""
                   n.TargetPort1.Text = ""
                   n.ReadConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() n.ReadConfig)
        Assert.Equal("TCP/IP (client)", App.Ui(Function() n.Protocol1.Text))
        ' Spaces are removed because the shown address can contain padding.
        Assert.Equal("192.168.7.20", App.Ui(Function() n.TargetIP1.Text.Replace(" ", "")))
        Assert.Equal("5020", App.Ui(Function() n.TargetPort1.Text.Trim()))
        Assert.Equal("5021", App.Ui(Function() n.LocalPort1.Text.Trim()))
        ' A port that is not a number is shown and sent as 23.
        App.Ui(Sub()
                   n.TargetPort1.Text = "abc"
                   n.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() n.WriteConfig)
        App.Ui(Sub() n.TargetPort1.Text = "")
        App.Press(Function() n.ReadConfig)
        Assert.Equal("23", App.Ui(Function() n.TargetPort1.Text.Trim()))

        App.Ui(Sub()
                   n.TargetIP1.Text = "300.1.1"
                   ' OnLeave is protected on Control, so it is invoked through reflection. Setting
                   ' Text alone does not move the focus, so the check that runs on leaving the box
                   ' would not run.
                   GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(n.TargetIP1, {EventArgs.Empty})
               End Sub)
        ' The address has only three parts and an octet above 255. After the leave check,
        ' WriteConfig stays disabled.
        Assert.False(App.Ui(Function() n.WriteConfig.Enabled))
    End Sub

    <Fact>
    Public Sub CloudSettingsRoundTripAndUploadTest()
        Dim c = App.Form.CloudSettings
        App.SelectPage("Cloud Settings")
        App.WaitReply(Function() c.ReadConfig)
        ' The last mode in the list and the inverted checkbox give values the read must bring
        ' back.
        Dim mode As String = App.Ui(Function() c.CloudMode.Items(c.CloudMode.Items.Count - 1).ToString())
        Dim update As Boolean = Not App.Ui(Function() c.FWrUpdate.Checked)
        App.Ui(Sub()
                   c.CloudMode.Text = mode
                   c.FTPServer.Text = "ftp.example.org"
                   c.FTPUser.Text = "logger"
                   c.FTPPass.Text = "s3cret"
                   c.FWrUpdate.Checked = update
                   c.LastUpload.Text = "1700000000"
                   c.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() c.WriteConfig)
        App.Ui(Sub()
                   c.CloudMode.Text = ""
                   c.FTPServer.Text = ""
                   c.FTPUser.Text = ""
                   c.FTPPass.Text = ""
                   c.FWrUpdate.Checked = Not update
                   c.LastUpload.Text = ""
                   c.ReadConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() c.ReadConfig)
        Assert.Equal({mode, "ftp.example.org", "logger", "s3cret", "1700000000"}, App.Ui(Function() {c.CloudMode.Text, c.FTPServer.Text.Trim(), c.FTPUser.Text.Trim(), c.FTPPass.Text.Trim(), c.LastUpload.Text.Trim()}))
        Assert.Equal(update, App.Ui(Function() c.FWrUpdate.Checked))

        App.Ui(Sub() c.FTPtest.PerformClick())
        ' The caption changes as part of the click, and the wait below needs it to change back
        ' when the upload finishes.
        Assert.Equal("Upload ..wait", App.Ui(Function() c.FTPtest.Text))
        App.WaitUi(Function() c.FTPtest.Text = "Upload testfile")
    End Sub
End Class
