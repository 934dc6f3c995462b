Imports System.Drawing

<Collection("App")>
Public Class DeviceConfigurationTests
    Private ReadOnly App As App

    Public Sub New(app As App)
        Me.App = app
        app.OpenPort()
    End Sub

    Private Function Pages() As List(Of String)
        ' The result is the text of every node in the main tree, nested ones included, used to
        ' check which pages a setting adds or removes.
        Return App.Ui(Function() App.AllNodes(App.Form.TreeView.Nodes).Select(Function(n) n.Text).ToList())
    End Function

    Private Sub SelectFunction(name As String)
        ' The node is matched by Name, not by its shown text. First throws if no node has that
        ' name.
        App.Ui(Sub() App.Form.GeneralSetting.TreeView1.SelectedNode = App.AllNodes(App.Form.GeneralSetting.TreeView1.Nodes).First(Function(n) n.Name = name))
    End Sub

    <Fact>
    Public Sub GeneralSettingsWritesNameAndFunction()
        Dim g = App.Form.GeneralSetting
        App.Open("General Settings", Function() g.ReadConfig)
        Assert.Equal("2.95", App.Ui(Function() g.FWVersionRead.Text))
        App.Ui(Sub() g.DeviceName.Text = "Pump house 7")
        SelectFunction("40_IXDETIX_Log")
        ' The name and the function are written together. The name is then blanked and read back,
        ' and the chosen function has to show and add its logger page to the tree.
        App.Press(Function() g.WriteConfig)
        App.Ui(Sub() g.DeviceName.Text = "")
        App.Press(Function() g.ReadConfig)
        Assert.StartsWith("Pump house 7", App.Ui(Function() g.DeviceName.Text))
        Assert.Equal("4.0 IXDETIX Logger", App.Ui(Function() g.SelectedLogger.Text))
        Assert.Contains("IXDETIX R117 Logger", Pages())

        ' Writing the default function removes that page again. The test also finishes with the
        ' default, so later tests start from it.
        SelectFunction("GenericDevice")
        App.Press(Function() g.WriteConfig)
        Assert.DoesNotContain("IXDETIX R117 Logger", Pages())

        SelectFunction("40_BOSCH_1")
        App.Press(Function() g.WriteConfig)
        App.Ui(Sub() g.SelectedLogger.Text = "")
        App.Press(Function() g.ReadConfig)
        Assert.Equal("4.0 BOSCH 1", App.Ui(Function() g.SelectedLogger.Text))
        SelectFunction("GenericDevice")
        App.Press(Function() g.WriteConfig)
    End Sub

    <Fact>
    Public Sub GlobalHWSettingHidesTheInterfacesTheDeviceLacks()
        Dim h = App.Form.GlobalHWSetting
        App.Open("Global HW setting", Function() h.ReadConfig)
        Assert.True(App.Ui(Function() h.CAN_2.Checked))
        App.Ui(Sub() h.CAN_2.Checked = False)
        App.Press(Function() h.WriteConfig)
        ' The box is checked again before the read, so the read has to clear it from the device
        ' value.
        App.Ui(Sub() h.CAN_2.Checked = True)
        App.Press(Function() h.ReadConfig)
        Assert.False(App.Ui(Function() h.CAN_2.Checked))
        Assert.DoesNotContain("(2nd) CAN", Pages())

        App.Ui(Sub() h.CAN_2.Checked = True)
        App.Press(Function() h.WriteConfig)
        Assert.Contains("(2nd) CAN", Pages())
    End Sub

    <Fact>
    Public Sub TimeAndDateShowsAndSetsTheDeviceClockAndOptions()
        Dim t = App.Form.TimeAndDate
        App.Open("Time and Date", Function() t.ReadConfig)
        App.Ui(Sub()
                   t.DateTime.Text = "2031/02/03 04:05:06"
                   t.SetTime.PerformClick()
               End Sub)
        ' The first wait shows the set time arrived within 5 seconds. The second wait, for the
        ' seconds to reach the teens, shows the device clock keeps running.
        App.WaitUi(Function() t.ReadTimeDate.Text.StartsWith("2031/02/03 04:05:0"), 5)
        App.WaitUi(Function() t.ReadTimeDate.Text.StartsWith("2031/02/03 04:05:1"), 15)
        ' 19 characters is the length of a "yyyy/MM/dd HH:mm:ss" time.
        App.WaitUi(Function() t.PCtime.Text.Length = 19)
        App.Ui(Sub() t.Button1.PerformClick())
        ' Button1 sets the device to the PC time, which is compared with UTC down to the minute.
        App.WaitUi(Function() t.ReadTimeDate.Text.StartsWith(Date.UtcNow.ToString("yyyy/MM/dd HH:mm")), 5)

        ' The write and the read are clicked back to back without WaitReply. The wait for "-5"
        ' covers both, and the read must undo the inverted checkbox and the blank zone.
        Dim sntp As Boolean = Not App.Ui(Function() t.SNTP_OnOff.Checked)
        App.Ui(Sub()
                   t.SNTP_OnOff.Checked = sntp
                   t.TimeZoneH.Text = "-5"
                   t.WriteConfig.PerformClick()
               End Sub)
        App.Ui(Sub()
                   t.SNTP_OnOff.Checked = Not sntp
                   t.TimeZoneH.Text = ""
                   t.ReadConfig.PerformClick()
               End Sub)
        ' "-5" appearing again shows the time zone value came back from the device.
        App.WaitUi(Function() t.TimeZoneH.Text = "-5")
        Assert.Equal(sntp, App.Ui(Function() t.SNTP_OnOff.Checked))
    End Sub

    <Fact>
    Public Sub WiFiSettingsRoundTripAndLinkStatus()
        Dim w = App.Form.WiFiSettings
        App.Open("WiFi Settings", Function() w.ReadConfig)
        App.WaitUi(Function() w.LinkUpDown.Text = "Connected")
        App.Ui(Sub() w.WiFiSet1_SSID.Text = "field-net")
        App.Press(Function() w.WriteConfig)
        ' Every read gets its reply, also when the one-second link-status poll ticks in between.
        For i As Integer = 1 To 10
            App.Ui(Sub() w.WiFiSet1_SSID.Text = "")
            App.Press(Function() w.ReadConfig)
            Assert.Equal("field-net", App.Ui(Function() w.WiFiSet1_SSID.Text.Trim()))
        Next

        ' A channel that is not a number is reported; no reboot is asked for and the link status
        ' goes on.
        App.Ui(Sub()
                   ' The note is cleared first, so any reboot request would show up as text.
                   App.Form.Note.Text = ""
                   w.WiFiSet1_Channel.Text = "six"
               End Sub)
        App.Post(Sub() w.WriteConfig.PerformClick())
        App.AnswerMessageBox("OK")
        Assert.Equal("", App.Ui(Function() App.Form.Note.Text))
        ' The status is blanked so that "Connected" can only come from a later poll.
        App.Ui(Sub() w.LinkUpDown.Text = "")
        App.WaitUi(Function() w.LinkUpDown.Text = "Connected")
    End Sub

    <Fact>
    Public Sub EthernetSettingsRoundTrip()
        Dim eth = App.Form.EthSettings
        App.Open("Ethernet Settings", Function() eth.ReadConfig)
        App.Ui(Sub() eth.ETH_IP.Text = "10.1.2.3")
        App.Press(Function() eth.WriteConfig)
        App.Ui(Sub() eth.ETH_IP.Text = "")
        App.Press(Function() eth.ReadConfig)
        ' Spaces are removed because the shown address can contain padding.
        Assert.Equal("10.1.2.3", App.Ui(Function() eth.ETH_IP.Text.Replace(" ", "")))
    End Sub

    <Fact>
    Public Sub SystemLogSavesSwitchesAndLevels()
        Dim s = App.Form.System_Log
        App.Open("System Log", Function() s.SysLog_Read)
        ' The switch is inverted and the CAN level set to 7. Both are then reset to other values
        ' before the read, so the assertions show the device kept what was saved.
        Dim onOff As Boolean = Not App.Ui(Function() s.SysLogOnOff.Checked)
        App.Ui(Sub()
                   s.SysLogOnOff.Checked = onOff
                   s.SysLogCAN.Value = 7
               End Sub)
        App.Press(Function() s.SysLog_Save)
        App.Ui(Sub()
                   s.SysLogOnOff.Checked = Not onOff
                   s.SysLogCAN.Value = 0
               End Sub)
        App.Press(Function() s.SysLog_Read)
        Assert.Equal(onOff, App.Ui(Function() s.SysLogOnOff.Checked))
        Assert.Equal(7, App.Ui(Function() s.SysLogCAN.Value))
    End Sub
End Class
