<Collection("App")>
Public Class InterfacePagesTests
    Private ReadOnly App As App

    Public Sub New(app As App)
        Me.App = app
        app.OpenPort()
    End Sub

    Private Shared Function Digits(text As String) As String
        Return New String(text.Where(Function(c) Char.IsDigit(c)).ToArray())
    End Function

    ''' <summary>Clicks a page's Read Config and waits until its reply has been shown.</summary>
    Private Sub Read(button As Func(Of Button))
        App.Ui(Sub() button().PerformClick())
        App.WaitUi(Function() button().BackColor <> Drawing.Color.Yellow)
    End Sub

    <Fact>
    Public Sub FirstRS232ReadsItsBlockFromTheDevice()
        App.Ui(Sub()
                   App.Form.RS232_1.ComboDatabits.Text = "7"
                   App.Form.RS232_1.ComboStop.Text = "2"
               End Sub)
        App.SelectPage("(1st) RS232 / RS485")
        App.WaitUi(Function() App.Form.RS232_1.ReadConfig.BackColor <> Drawing.Color.Yellow)
        Assert.Equal("8", App.Ui(Function() App.Form.RS232_1.ComboDatabits.Text))
        Assert.Equal("1", App.Ui(Function() App.Form.RS232_1.ComboStop.Text))
    End Sub

    <Fact>
    Public Sub FirstRS232WritesItsOwnBlockAndNotTheSecondPorts()
        App.SelectPage("(1st) RS232 / RS485")
        App.WaitUi(Function() App.Form.RS232_1.ReadConfig.BackColor <> Drawing.Color.Yellow)
        App.Ui(Sub()
                   App.Form.RS232_1.ComboBaud.Text = "19200"
                   App.Form.RS232_1.ComboParity.Text = "odd"
                   App.Form.RS232_1.WriteConfig.PerformClick()
               End Sub)
        App.WaitUi(Function() App.Form.RS232_1.WriteConfig.BackColor <> Drawing.Color.Yellow)
        App.Ui(Sub()
                   App.Form.RS232_1.ComboBaud.Text = "0"
                   App.Form.RS232_1.ComboParity.Text = "even"
               End Sub)
        Read(Function() App.Form.RS232_1.ReadConfig)
        Assert.Equal("19200", Digits(App.Ui(Function() App.Form.RS232_1.ComboBaud.Text)))
        Assert.Equal("odd", App.Ui(Function() App.Form.RS232_1.ComboParity.Text))

        App.SelectPage("(2nd) RS232 / RS485")
        App.WaitUi(Function() App.Form.RS232_2.ReadConfig.BackColor <> Drawing.Color.Yellow)
        Assert.NotEqual("19200", Digits(App.Ui(Function() App.Form.RS232_2.ComboBaud.Text)))
    End Sub

    <Fact>
    Public Sub ImuSettingsRoundTrip()
        App.SelectPage("IMU Settings")
        App.WaitUi(Function() App.Form.IMUSettings.ReadConfig.BackColor <> Drawing.Color.Yellow)
        Dim other As String = If(App.Ui(Function() App.Form.IMUSettings.ComboStream.Text) = "Custom MAR3", "IMU Network", "Custom MAR3")
        App.Ui(Sub()
                   App.Form.IMUSettings.ComboStream.Text = other
                   App.Form.IMUSettings.WriteConfig.PerformClick()
               End Sub)
        App.WaitUi(Function() App.Form.IMUSettings.WriteConfig.BackColor <> Drawing.Color.Yellow)
        App.Ui(Sub() App.Form.IMUSettings.ComboStream.Text = "")
        Read(Function() App.Form.IMUSettings.ReadConfig)
        Assert.Equal(other, App.Ui(Function() App.Form.IMUSettings.ComboStream.Text))
    End Sub

    <Fact>
    Public Sub ImuShowsLiveValuesThatChange()
        App.SelectPage("IMU Settings")
        App.WaitUi(Function() App.Form.IMUSettings.IMU1.Text <> "")
        Dim first As String = App.Ui(Function() App.Form.IMUSettings.IMU1.Text)
        App.WaitUi(Function() App.Form.IMUSettings.IMU1.Text <> first)
        App.SelectPage("COM-Port")
        Assert.False(App.Ui(Function() App.Form.IMUSettings.TimerReadIMU.Enabled))
    End Sub

    <Fact>
    Public Sub DeviceControlBackupHoldsTheRS232AndImuBlocks()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "backup_" & Guid.NewGuid().ToString("N") & ".xml")
        App.SelectPage("Device Control")
        App.Post(Sub() App.Form.DeviceControl.Button1.PerformClick())
        App.AnswerFileDialog(file)
        App.WaitUi(Function() App.Form.DeviceControl.Button1.BackColor = Drawing.Color.Green, 60)
        Dim blocks = XDocument.Load(file).Root.Elements().ToDictionary(Function(e) e.Name.LocalName)
        Assert.Equal(CStr(&H2104), blocks("RS232_1").Attribute("Type").Value)
        Assert.Equal("40", blocks("RS232_1").Attribute("Length").Value)
        Assert.Equal(CStr(&H2106), blocks("IMU").Attribute("Type").Value)
        Assert.Equal("10", blocks("IMU").Attribute("Length").Value)
    End Sub
End Class
