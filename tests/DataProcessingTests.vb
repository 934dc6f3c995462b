Imports System.Drawing

<Collection("App")>
Public Class DataProcessingTests
    Private ReadOnly App As App

    Public Sub New(app As App)
        Me.App = app
        app.OpenPort()
    End Sub

    ''' <summary>Sets each box to another entry of its list, writes, blanks them, reads, and
    ''' checks that the read shows what was written.</summary>
    Private Sub RoundTrip(read As Func(Of Button), write As Func(Of Button), ParamArray boxes As Func(Of ComboBox)())
        ' For each box the test picks the last list entry that differs from the box's current
        ' text, so every box changes on write. If a list has no other entry, Last throws. The
        ' boxes are passed as functions, so the controls are looked up inside the UI call.
        Dim chosen As List(Of String) = App.Ui(Function() boxes.Select(Function(b) b().Items.Cast(Of Object)().Select(Function(o) o.ToString()).Last(Function(t) t <> b().Text)).ToList())
        App.Ui(Sub()
                   For i As Integer = 0 To boxes.Length - 1
                       boxes(i)().Text = chosen(i)
                   Next
                   write().PerformClick()
               End Sub)
        App.WaitReply(write)
        ' The boxes are blanked before the read. The comparison below then shows values that came
        ' from the device, in the same order as the boxes.
        App.Ui(Sub()
                   For Each b In boxes
                       b().Text = ""
                   Next
                   read().PerformClick()
               End Sub)
        App.WaitReply(read)
        Assert.Equal(chosen, App.Ui(Function() boxes.Select(Function(b) b().Text).ToList()))
    End Sub

    <Fact>
    Public Sub SerialDataGenericRoundTripsEndpointsAndFormats()
        Dim s = App.Form.SerialGeneric
        App.Open("Serial data (generic)", Function() s.ReadConfig)
        RoundTrip(Function() s.ReadConfig, Function() s.WriteConfig,
                  Function() s.FileEndpointA, Function() s.StorageFormatA, Function() s.NetEndpointA, Function() s.Store1Pos1,
                  Function() s.FileEndpointB, Function() s.StorageFormatB)
        ' Channel 1 switched off keeps channel 2's file.
        App.Ui(Sub()
                   s.FileEndpointA.Text = "Generic file (A)"
                   s.FileEndpointB.Text = "Generic file (B)"
                   s.StorageFormatA.Text = "Off"
                   s.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() s.WriteConfig)
        App.Ui(Sub() s.FileEndpointB.Text = "")
        App.Press(Function() s.ReadConfig)
        Assert.Equal("Generic file (B)", App.Ui(Function() s.FileEndpointB.Text))
    End Sub

    <Fact>
    Public Sub CanDataGenericRoundTripsEndpointsAndFormats()
        Dim c = App.Form.CANGeneric
        App.Open("CAN data (generic)", Function() c.ReadConfig)
        RoundTrip(Function() c.ReadConfig, Function() c.WriteConfig,
                  Function() c.FileEndpointA, Function() c.StorageFormatA, Function() c.NetEndpointA, Function() c.FileEndpointB)
    End Sub

    <Fact>
    Public Sub AnalogDataGenericRoundTripsAndCalibrates()
        ' The calibration buttons are there for the IXDETIX logger function.
        App.SetFunction("40_IXDETIX_Log")
        Dim a = App.Form.AnalogGeneric
        App.Open("Analog data (generic)", Function() a.ReadConfig)
        RoundTrip(Function() a.ReadConfig, Function() a.WriteConfig, Function() a.FileEndpoint, Function() a.StorageFormat)
        ' The resistor value on the logger stub is what the page's sample text shows.
        Global.Stubs.Logger.Instance.PlugResistor(100)
        App.WaitUi(Function() a.PT1xR.Text.StartsWith("100"))

        App.Ui(Sub() a.Calibrate.PerformClick())
        App.WaitUi(Function() a.CalResult.Text.StartsWith("Found 100 Ohm"), 90)
        ' Offset calibration takes the blue 82 Ohm plug (here reading 83), slope calibration the green 120 Ohm one.
        Global.Stubs.Logger.Instance.PlugResistor(83)
        ' After the plug is changed, a read is needed before CalOffset becomes enabled.
        App.Ui(Sub() a.ReadConfig.PerformClick())
        App.WaitUi(Function() a.CalOffset.Enabled)
        App.Ui(Sub() a.CalOffset.PerformClick())
        ' The sample timer stops when the offset calibration ends. The offset then differs from
        ' "0", just as the slope below differs from its default of 1000.
        App.WaitUi(Function() Not a.TimerSample.Enabled, 90)
        Assert.NotEqual("0", App.Ui(Function() a.Offset.Text))
        Global.Stubs.Logger.Instance.PlugResistor(120)
        App.Ui(Sub() a.ReadConfig.PerformClick())
        App.WaitUi(Function() a.CalSlope.Enabled)
        App.Ui(Sub() a.CalSlope.PerformClick())
        App.WaitUi(Function() Not a.TimerSampleSlope.Enabled, 90)
        Assert.NotEqual("1000", App.Ui(Function() a.Slope.Text))
        App.Ui(Sub() a.TextBox.Text = "PT1")
        ' Clearing the calibration for "PT1" writes the config. The slope is blanked and read
        ' again, so seeing 1000 shows the default came back from the device.
        App.Post(Sub() a.CalClear.PerformClick())
        App.AnswerMessageBox("OK")
        App.WaitReply(Function() a.WriteConfig)
        App.Ui(Sub() a.Slope.Text = "")
        App.Ui(Sub() a.ReadConfig.PerformClick())
        App.WaitUi(Function() a.Slope.Text = "1000")
        ' The default function is restored for the tests that follow.
        App.SetFunction("GenericDevice")
    End Sub

    <Fact>
    Public Sub IxdetixLoggerRoundTripsAndRunsItsCalibrations()
        App.SetFunction("40_IXDETIX_Log")
        Dim x = App.Form.IXDETIXLogger
        App.Open("IXDETIX R117 Logger", Function() x.ReadConfig)
        App.Ui(Sub()
                   x.ComboProt.Text = "IXDETIX Binary"
                   x.TextDriver.Text = "Ann"
                   x.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() x.WriteConfig)
        App.Ui(Sub()
                   x.ComboProt.Text = ""
                   x.TextDriver.Text = ""
                   x.ReadConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() x.ReadConfig)
        Assert.Equal("IXDETIX Binary", App.Ui(Function() x.ComboProt.Text))
        ' StartsWith allows for padding after the driver text.
        Assert.StartsWith("Ann", App.Ui(Function() x.TextDriver.Text))

        ' The calibration buttons are on the second tab. Each one shows "Done" when finished, and
        ' Button1 sets the tilt caption back to "Calibrate".
        App.Ui(Sub() x.TabControl1.SelectedIndex = 1)
        App.Ui(Sub() x.CalibrationTilt.PerformClick())
        App.WaitUi(Function() x.CalibrationTilt.Text = "Done")
        App.Ui(Sub() x.CalibrationDriveIn.PerformClick())
        App.WaitUi(Function() x.CalibrationDriveIn.Text = "Done")
        App.Ui(Sub() x.Button2.PerformClick())
        App.WaitUi(Function() x.Button2.Text = "Done")
        App.Ui(Sub() x.Button1.PerformClick())
        Assert.Equal("Calibrate", App.Ui(Function() x.CalibrationTilt.Text))

        ' The first Help click shows the help panel. The second click hides it, which restores the
        ' main form's Button1 caption.
        App.Ui(Sub() x.Help.PerformClick())
        Assert.True(App.Ui(Function() App.Form.IXDETIXHelp.Visible))
        App.Ui(Sub() x.Help.PerformClick())
        Assert.Equal("System News >>", App.Ui(Function() App.Form.Button1.Text))
        App.SetFunction("GenericDevice")
    End Sub

    <Fact>
    Public Sub DrareriaLoggerRoundTripsThroughTheLoggerBlock()
        App.SetFunction("40_DRARERIA_Log")
        Dim d = App.Form.DRARERIALogger
        App.SelectPage("DRARERIA Logger")
        ' This page's read and write go through the other logger page's block. The replies are
        ' therefore awaited on that page's buttons.
        App.WaitReply(Function() App.Form.IXDETIXLogger.ReadConfig)
        App.Ui(Sub()
                   d.TextNotes.Text = "north route"
                   d.WriteConfig.PerformClick()
               End Sub)
        App.WaitReply(Function() App.Form.IXDETIXLogger.WriteConfig)
        App.Ui(Sub()
                   d.TextNotes.Text = ""
                   d.ReadConfig.PerformClick()
               End Sub)
        App.WaitUi(Function() d.TextNotes.Text.StartsWith("north route"))
        App.SetFunction("GenericDevice")
    End Sub
End Class
