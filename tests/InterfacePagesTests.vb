''' <summary>
''' Drives the device pages of the running form through a shared App fixture and checks that each
''' page's settings reach the connected device and come back. Most tests follow one pattern: select
''' the page, wait for its read reply, set controls and click WriteConfig, wait for that reply,
''' blank the controls, press ReadConfig, and assert the device's values reappear. Blanking between
''' write and read means an assertion can only pass if the read really refilled the control. Every
''' control access goes through App.Ui, and every test relies on the port the constructor opens.
''' </summary>
<Collection("App")>
Public Class InterfacePagesTests
    Private ReadOnly App As App

    ''' <summary>
    ''' xUnit builds a new instance for each test, so OpenPort runs before every test in this class
    ''' and each one starts with the device connected.
    ''' </summary>
    Public Sub New(app As App)
        Me.App = app
        app.OpenPort()
    End Sub

    ''' <summary>
    ''' Keeps only the digit characters, so a value shown with grouping separators compares as a
    ''' plain number, e.g. "19.200" becomes "19200" and "250.000" becomes "250000".
    ''' </summary>
    Private Shared Function Digits(text As String) As String
        Return New String(text.Where(Function(c) Char.IsDigit(c)).ToArray())
    End Function

    <Fact>
    Public Sub FirstRS232ReadsItsBlockFromTheDevice()
        App.Ui(Sub()
                   ' These values differ from the ones asserted below, so the assertions pass only
                   ' if selecting the page replaced them with the device's block (8 data bits, 1
                   ' stop bit).
                   App.Form.RS232_1.ComboDatabits.Text = "7"
                   App.Form.RS232_1.ComboStop.Text = "2"
               End Sub)
        App.SelectPage("(1st) RS232 / RS485")
        App.WaitReply(Function() App.Form.RS232_1.ReadConfig)
        Assert.Equal("8", App.Ui(Function() App.Form.RS232_1.ComboDatabits.Text))
        Assert.Equal("1", App.Ui(Function() App.Form.RS232_1.ComboStop.Text))
    End Sub

    <Fact>
    Public Sub FirstRS232WritesItsOwnBlockAndNotTheSecondPorts()
        App.SelectPage("(1st) RS232 / RS485")
        App.WaitReply(Function() App.Form.RS232_1.ReadConfig)
        App.Ui(Sub()
                   App.Form.RS232_1.ComboBaud.Text = "19200"
                   App.Form.RS232_1.ComboParity.Text = "odd"
                   App.Form.RS232_1.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() App.Form.RS232_1.WriteConfig)
        App.Ui(Sub()
                   ' Values the device should not hold, so a read that leaves the controls
                   ' untouched fails the asserts below.
                   App.Form.RS232_1.ComboBaud.Text = "0"
                   App.Form.RS232_1.ComboParity.Text = "even"
               End Sub)
        App.Press(Function() App.Form.RS232_1.ReadConfig)
        Assert.Equal("19200", Digits(App.Ui(Function() App.Form.RS232_1.ComboBaud.Text)))
        Assert.Equal("odd", App.Ui(Function() App.Form.RS232_1.ComboParity.Text))

        App.SelectPage("(2nd) RS232 / RS485")
        App.WaitReply(Function() App.Form.RS232_2.ReadConfig)
        ' The second port must not show the baud rate just written, which proves WriteConfig on
        ' the first page touched only the first port's block.
        Assert.NotEqual("19200", Digits(App.Ui(Function() App.Form.RS232_2.ComboBaud.Text)))
    End Sub

    <Fact>
    Public Sub ImuSettingsRoundTrip()
        App.SelectPage("IMU Settings")
        App.WaitReply(Function() App.Form.IMUSettings.ReadConfig)
        ' Picks whichever of the two streams is not current, so the write always changes the
        ' setting: a current "Custom MAR3" yields "IMU Network", anything else yields "Custom
        ' MAR3".
        Dim other As String = If(App.Ui(Function() App.Form.IMUSettings.ComboStream.Text) = "Custom MAR3", "IMU Network", "Custom MAR3")
        App.Ui(Sub()
                   App.Form.IMUSettings.ComboStream.Text = other
                   App.Form.IMUSettings.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() App.Form.IMUSettings.WriteConfig)
        App.Ui(Sub() App.Form.IMUSettings.ComboStream.Text = "")
        App.Press(Function() App.Form.IMUSettings.ReadConfig)
        Assert.Equal(other, App.Ui(Function() App.Form.IMUSettings.ComboStream.Text))
    End Sub

    <Fact>
    Public Sub ImuShowsLiveValuesThatChange()
        App.SelectPage("IMU Settings")
        ' Waits first for any value, then for a different one, so the label is shown to be
        ' refreshed and not just filled once.
        App.WaitUi(Function() App.Form.IMUSettings.IMU1.Text <> "")
        Dim first As String = App.Ui(Function() App.Form.IMUSettings.IMU1.Text)
        App.WaitUi(Function() App.Form.IMUSettings.IMU1.Text <> first)
        App.SelectPage("COM-Port")
        ' Leaving the IMU page must stop the timer that polls the live values.
        Assert.False(App.Ui(Function() App.Form.IMUSettings.TimerReadIMU.Enabled))
    End Sub

    <Fact>
    Public Sub DeviceControlBackupHoldsTheRS232AndImuBlocks()
        ' The "N" format gives 32 hex digits with no hyphens, so each run writes a fresh file name
        ' in the temp folder.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "backup_" & Guid.NewGuid().ToString("N") & ".xml")
        App.SelectPage("Device Control")
        ' Posted instead of run through Ui because the click opens a file dialog, which
        ' AnswerFileDialog then fills with the path.
        App.Post(Sub() App.Form.DeviceControl.Button1.PerformClick())
        App.AnswerFileDialog(file)
        ' The backup reads several blocks, so this wait gets a longer limit of 60; the button
        ' turning green marks completion.
        App.WaitUi(Function() App.Form.DeviceControl.Button1.BackColor = Drawing.Color.Green, 60)
        ' Keys each root child by its local name; ToDictionary would throw if two blocks had the
        ' same element name.
        Dim blocks = XDocument.Load(file).Root.Elements().ToDictionary(Function(e) e.Name.LocalName)
        ' CStr renders the hex literal in decimal, so &H2104 is compared as "8452".
        Assert.Equal(CStr(&H2104), blocks("RS232_1").Attribute("Type").Value)
        Assert.Equal("40", blocks("RS232_1").Attribute("Length").Value)
        Assert.Equal(CStr(&H2106), blocks("IMU").Attribute("Type").Value)
        Assert.Equal("10", blocks("IMU").Attribute("Length").Value)
    End Sub

    <Fact>
    Public Sub SecondRS232RoundTripsItsPortSettings()
        Dim r = App.Form.RS232_2
        App.SelectPage("(2nd) RS232 / RS485")
        App.WaitReply(Function() r.ReadConfig)
        App.Ui(Sub()
                   r.ComboProt.Text = "Char Terminated"
                   r.endchar.Text = "0D"
                   r.ComboStream.Text = "Generic GPS"
                   r.LocalLoopBack.Checked = True
                   ' Entered with a separator; the read-back below expects "1200", so the
                   ' separator is dropped on the way to the device.
                   r.collecttime.Text = "1.200"
                   r.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() r.WriteConfig)
        App.Ui(Sub()
                   r.ComboStream.Text = ""
                   r.LocalLoopBack.Checked = False
                   r.collecttime.Text = ""
               End Sub)
        App.Press(Function() r.ReadConfig)
        Assert.Equal("Char Terminated", App.Ui(Function() r.ComboProt.Text))
        Assert.Equal("0D", App.Ui(Function() r.endchar.Text))
        Assert.Equal("Generic GPS", App.Ui(Function() r.ComboStream.Text))
        Assert.True(App.Ui(Function() r.LocalLoopBack.Checked))
        Assert.Equal("1200", App.Ui(Function() r.collecttime.Text))
        ' An empty collect time goes out as 0, and the end char keeps its place.
        App.Ui(Sub()
                   ' The end char is changed in the same write, so reading back "0A" shows the
                   ' empty collect time did not shift it out of place.
                   r.collecttime.Text = ""
                   r.endchar.Text = "0A"
                   r.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() r.WriteConfig)
        App.Ui(Sub() r.endchar.Text = "")
        App.Press(Function() r.ReadConfig)
        Assert.Equal("0A", App.Ui(Function() r.endchar.Text))
    End Sub

    <Fact>
    Public Sub SecondCanTakesACollectTimeWithASpaceSeparator()
        Dim c = App.Form.CAN_2
        App.SelectPage("(2nd) CAN")
        App.WaitReply(Function() c.ReadConfig)
        App.Ui(Sub()
                   c.ComboBaud.Text = "250.000"
                   ' A space as thousands separator; the assert below expects "1500" after the
                   ' round trip.
                   c.collecttime.Text = "1 500"
                   c.FilterMode1.Text = "Range"
                   c.LineTermination.Checked = True
                   c.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() c.WriteConfig)
        App.Ui(Sub()
                   c.collecttime.Text = ""
                   c.FilterMode1.Text = "Off"
                   c.LineTermination.Checked = False
               End Sub)
        App.Press(Function() c.ReadConfig)
        Assert.Equal("250000", Digits(App.Ui(Function() c.ComboBaud.Text)))
        Assert.Equal("1500", App.Ui(Function() c.collecttime.Text))
        Assert.Equal("Range", App.Ui(Function() c.FilterMode1.Text))
        Assert.True(App.Ui(Function() c.LineTermination.Checked))
    End Sub

    <Fact>
    Public Sub FirstCanRoundTripsAndClearResetsTheStatistics()
        Dim c = App.Form.CAN_1
        App.SelectPage("(1st) CAN")
        App.WaitReply(Function() c.ReadConfig)
        App.Ui(Sub()
                   c.ComboStream.Text = "Generic CAN"
                   c.collecttime.Text = "700"
                   c.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() c.WriteConfig)
        App.Ui(Sub() c.collecttime.Text = "")
        App.Press(Function() c.ReadConfig)
        Assert.Equal("700", App.Ui(Function() c.collecttime.Text))
        Assert.Equal("Generic CAN", App.Ui(Function() c.ComboStream.Text))
        ' A collect time above 32767 is capped, and the filter modes keep their places.
        App.Ui(Sub()
                   ' "40.000" stands for 40000, above 32767; the read-back then shows 10000 once
                   ' Digits removes any separator.
                   c.collecttime.Text = "40.000"
                   c.FilterMode1.Text = "Range"
                   c.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() c.WriteConfig)
        App.Ui(Sub() c.FilterMode1.Text = "Off")
        App.Press(Function() c.ReadConfig)
        Assert.Equal("10000", Digits(App.Ui(Function() c.collecttime.Text)))
        Assert.Equal("Range", App.Ui(Function() c.FilterMode1.Text))

        ' The received counter must first pass 10 so that falling back under 10 after ClearStats
        ' shows a reset and not a counter that never moved.
        App.WaitUi(Function() CLng(c.CAN1received.Text) > 10)
        App.Ui(Sub() c.ClearStats.PerformClick())
        App.WaitUi(Function() CLng(c.CAN1received.Text) < 10)
    End Sub

    <Fact>
    Public Sub AdcRoundTripsItsSettingsAndShowsLiveValuesInTheChosenUnit()
        Dim a = App.Form.ADCSettings
        App.SelectPage("ADC Settings")
        App.WaitReply(Function() a.ReadConfig)
        App.Ui(Sub()
                   a.ComboStream.Text = "Generic IO"
                   a.Sampling.Text = "50 Hz"
                   ' Gain 8 is a listed value and round-trips; gain 3 is not, and the read-back
                   ' expects "1".
                   a.Gain2.Text = "8"
                   a.Gain3.Text = "3"
                   a.DiffSingle.Text = "All differential"
                   a.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() a.WriteConfig)
        App.Ui(Sub()
                   a.ComboStream.Text = ""
                   a.Sampling.Text = ""
                   a.Gain2.Text = ""
                   a.Gain3.Text = ""
                   a.DiffSingle.Text = ""
               End Sub)
        App.Press(Function() a.ReadConfig)
        Assert.Equal("Generic IO", App.Ui(Function() a.ComboStream.Text))
        Assert.Equal("50 Hz", App.Ui(Function() a.Sampling.Text))
        Assert.Equal("8", App.Ui(Function() a.Gain2.Text))
        ' A gain that is not in the list goes out as gain 1, as the box then shows.
        Assert.Equal("1", App.Ui(Function() a.Gain3.Text))
        Assert.Equal("All differential", App.Ui(Function() a.DiffSingle.Text))

        ' The digits unit is expected to label channel 1 with "%", and the test waits for both
        ' label and value before sampling.
        App.Ui(Sub() a.data_digits.Checked = True)
        App.WaitUi(Function() a.LabelCh1.Text = "%" AndAlso a.ADC1.Text <> "")
        Dim first As String = App.Ui(Function() a.ADC1.Text)
        App.WaitUi(Function() a.ADC1.Text <> first)
        ' More than one point shows the chart gathers the live values over time.
        Assert.True(App.Ui(Function() a.Chart_ADC.Series("ADC1").Points.Count) > 1)
        App.Ui(Sub() a.data_ma.Checked = True)
        App.WaitUi(Function() a.LabelCh1.Text = "mA")
        ' Switching to mA rescales the chart so the Y axis tops out at 40.
        Assert.Equal(40.0, App.Ui(Function() a.Chart_ADC.ChartAreas(0).AxisY.Maximum))
    End Sub

    <Fact>
    Public Sub MilliampPageRoundTripsTargetAndRateAndShowsLiveValues()
        Dim m = App.Form.MA20_4
        App.SelectPage("4..20mA / 0..10V")
        App.WaitReply(Function() m.ReadConfig)
        ' The target and rate are taken from the boxes' own lists (last stream entry, second
        ' rate), so the test does not depend on their wording.
        Dim target As String = App.Ui(Function() m.ComboStream.Items(m.ComboStream.Items.Count - 1).ToString())
        Dim rate As String = App.Ui(Function() m.Sampling.Items(1).ToString())
        App.Ui(Sub()
                   m.ComboStream.Text = target
                   m.Sampling.Text = rate
                   ' Gain1 "3" is expected to come back as "1", the same fallback the ADC page
                   ' shows for an unlisted gain.
                   m.Gain1.Text = "3"
                   m.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() m.WriteConfig)
        App.Ui(Sub()
                   m.ComboStream.Text = ""
                   m.Sampling.Text = ""
                   m.Gain1.Text = ""
               End Sub)
        App.Press(Function() m.ReadConfig)
        Assert.Equal(target, App.Ui(Function() m.ComboStream.Text))
        Assert.Equal(rate, App.Ui(Function() m.Sampling.Text))
        Assert.Equal("1", App.Ui(Function() m.Gain1.Text))

        ' AndAlso keeps CDbl from running on an empty label; the live value must fall between 8
        ' and 16 inclusive.
        App.WaitUi(Function() m.ADC1.Text <> "" AndAlso CDbl(m.ADC1.Text) >= 8 AndAlso CDbl(m.ADC1.Text) <= 16)
        Dim first As String = App.Ui(Function() m.ADC1.Text)
        App.WaitUi(Function() m.ADC1.Text <> first)
    End Sub
End Class
