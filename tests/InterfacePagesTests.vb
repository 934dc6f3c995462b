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

    <Fact>
    Public Sub SecondRS232RoundTripsItsPortSettings()
        Dim r = App.Form.RS232_2
        App.SelectPage("(2nd) RS232 / RS485")
        App.WaitUi(Function() r.ReadConfig.BackColor <> Drawing.Color.Yellow)
        App.Ui(Sub()
                   r.ComboProt.Text = "Char Terminated"
                   r.endchar.Text = "0D"
                   r.ComboStream.Text = "Generic GPS"
                   r.LocalLoopBack.Checked = True
                   r.collecttime.Text = "1.200"
                   r.WriteConfig.PerformClick()
               End Sub)
        App.WaitUi(Function() r.WriteConfig.BackColor <> Drawing.Color.Yellow)
        App.Ui(Sub()
                   r.ComboStream.Text = ""
                   r.LocalLoopBack.Checked = False
                   r.collecttime.Text = ""
               End Sub)
        Read(Function() r.ReadConfig)
        Assert.Equal("Char Terminated", App.Ui(Function() r.ComboProt.Text))
        Assert.Equal("0D", App.Ui(Function() r.endchar.Text))
        Assert.Equal("Generic GPS", App.Ui(Function() r.ComboStream.Text))
        Assert.True(App.Ui(Function() r.LocalLoopBack.Checked))
        Assert.Equal("1200", App.Ui(Function() r.collecttime.Text))
    End Sub

    <Fact>
    Public Sub SecondCanTakesACollectTimeWithASpaceSeparator()
        Dim c = App.Form.CAN_2
        App.SelectPage("(2nd) CAN")
        App.WaitUi(Function() c.ReadConfig.BackColor <> Drawing.Color.Yellow)
        App.Ui(Sub()
                   c.ComboBaud.Text = "250.000"
                   c.collecttime.Text = "1 500"
                   c.FilterMode1.Text = "Range"
                   c.LineTermination.Checked = True
                   c.WriteConfig.PerformClick()
               End Sub)
        App.WaitUi(Function() c.WriteConfig.BackColor <> Drawing.Color.Yellow)
        App.Ui(Sub()
                   c.collecttime.Text = ""
                   c.FilterMode1.Text = "Off"
                   c.LineTermination.Checked = False
               End Sub)
        Read(Function() c.ReadConfig)
        Assert.Equal("250000", Digits(App.Ui(Function() c.ComboBaud.Text)))
        Assert.Equal("1500", App.Ui(Function() c.collecttime.Text))
        Assert.Equal("Range", App.Ui(Function() c.FilterMode1.Text))
        Assert.True(App.Ui(Function() c.LineTermination.Checked))
    End Sub

    <Fact>
    Public Sub FirstCanRoundTripsAndClearResetsTheStatistics()
        Dim c = App.Form.CAN_1
        App.SelectPage("(1st) CAN")
        App.WaitUi(Function() c.ReadConfig.BackColor <> Drawing.Color.Yellow)
        App.Ui(Sub()
                   c.ComboStream.Text = "Generic CAN"
                   c.collecttime.Text = "700"
                   c.WriteConfig.PerformClick()
               End Sub)
        App.WaitUi(Function() c.WriteConfig.BackColor <> Drawing.Color.Yellow)
        App.Ui(Sub() c.collecttime.Text = "")
        Read(Function() c.ReadConfig)
        Assert.Equal("700", App.Ui(Function() c.collecttime.Text))
        Assert.Equal("Generic CAN", App.Ui(Function() c.ComboStream.Text))

        App.WaitUi(Function() CLng(c.CAN1received.Text) > 10)
        App.Ui(Sub() c.ClearStats.PerformClick())
        App.WaitUi(Function() CLng(c.CAN1received.Text) < 10)
    End Sub

    <Fact>
    Public Sub AdcRoundTripsItsSettingsAndShowsLiveValuesInTheChosenUnit()
        Dim a = App.Form.ADCSettings
        App.SelectPage("ADC Settings")
        App.WaitUi(Function() a.ReadConfig.BackColor <> Drawing.Color.Yellow)
        App.Ui(Sub()
                   a.ComboStream.Text = "Generic IO"
                   a.Sampling.Text = "50 Hz"
                   a.Gain2.Text = "8"
                   a.DiffSingle.Text = "All differential"
                   a.WriteConfig.PerformClick()
               End Sub)
        App.WaitUi(Function() a.WriteConfig.BackColor <> Drawing.Color.Yellow)
        App.Ui(Sub()
                   a.ComboStream.Text = ""
                   a.Sampling.Text = ""
                   a.Gain2.Text = ""
                   a.DiffSingle.Text = ""
               End Sub)
        Read(Function() a.ReadConfig)
        Assert.Equal("Generic IO", App.Ui(Function() a.ComboStream.Text))
        Assert.Equal("50 Hz", App.Ui(Function() a.Sampling.Text))
        Assert.Equal("8", App.Ui(Function() a.Gain2.Text))
        Assert.Equal("All differential", App.Ui(Function() a.DiffSingle.Text))

        App.Ui(Sub() a.data_digits.Checked = True)
        App.WaitUi(Function() a.LabelCh1.Text = "%" AndAlso a.ADC1.Text <> "")
        Dim first As String = App.Ui(Function() a.ADC1.Text)
        App.WaitUi(Function() a.ADC1.Text <> first)
        Assert.True(App.Ui(Function() a.Chart_ADC.Series("ADC1").Points.Count) > 1)
        App.Ui(Sub() a.data_ma.Checked = True)
        App.WaitUi(Function() a.LabelCh1.Text = "mA")
        Assert.Equal(40.0, App.Ui(Function() a.Chart_ADC.ChartAreas(0).AxisY.Maximum))
    End Sub

    <Fact>
    Public Sub MilliampPageRoundTripsTargetAndRateAndShowsLiveValues()
        Dim m = App.Form.MA20_4
        App.SelectPage("4..20mA / 0..10V")
        App.WaitUi(Function() m.ReadConfig.BackColor <> Drawing.Color.Yellow)
        Dim target As String = App.Ui(Function() m.ComboStream.Items(m.ComboStream.Items.Count - 1).ToString())
        Dim rate As String = App.Ui(Function() m.Sampling.Items(1).ToString())
        App.Ui(Sub()
                   m.ComboStream.Text = target
                   m.Sampling.Text = rate
                   m.WriteConfig.PerformClick()
               End Sub)
        App.WaitUi(Function() m.WriteConfig.BackColor <> Drawing.Color.Yellow)
        App.Ui(Sub()
                   m.ComboStream.Text = ""
                   m.Sampling.Text = ""
               End Sub)
        Read(Function() m.ReadConfig)
        Assert.Equal(target, App.Ui(Function() m.ComboStream.Text))
        Assert.Equal(rate, App.Ui(Function() m.Sampling.Text))

        App.WaitUi(Function() m.ADC1.Text <> "" AndAlso CDbl(m.ADC1.Text) >= 8 AndAlso CDbl(m.ADC1.Text) <= 16)
        Dim first As String = App.Ui(Function() m.ADC1.Text)
        App.WaitUi(Function() m.ADC1.Text <> first)
    End Sub
End Class
