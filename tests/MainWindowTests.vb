Imports System.IO

<Collection("App")>
Public Class MainWindowTests
    Private ReadOnly App As App

    Public Sub New(app As App)
        Me.App = app
    End Sub

    Private Function ConfigFile() As String
        Return Path.Combine(Application.LocalUserAppDataPath, "tallavo0_config.xml")
    End Function

    <Fact>
    Public Sub StartsWithTreeAndComPortPageAndKeepsThePortNumberAcrossAClose()
        App.Ui(Sub()
                   App.Form.ComPortConfig.CloseCOMPorts()
                   App.Form.ComPortConfig.SerialPort.Text = "7"
                   App.Form.Config.COMPort = App.Form.ComPortConfig.SerialPort.Text
                   App.Form.Close()
               End Sub)
        App.WaitUntil(Function() File.ReadAllText(ConfigFile()).Contains("COMPort=""7"""), 10)
        ' The process of a closed program ends and frees its log file; here the test frees it.
        App.Form.syslogwriter.Close()

        App.Start()
        Assert.Equal("7", App.Ui(Function() App.Form.ComPortConfig.SerialPort.Text))
        Assert.Equal("COM-Port", App.Ui(Function() App.Form.TreeView.SelectedNode.Text))
        Assert.True(App.Ui(Function() App.Form.ComPortConfig.COMPortConfigPanel.Visible))
        Assert.Contains("Interfaces", App.Ui(Function() App.AllNodes(App.Form.TreeView.Nodes).Select(Function(n) n.Text).ToList()))
    End Sub

    <Fact>
    Public Sub OpenConnectsAndShowsTheDeviceVersionAndPages()
        App.OpenPort()
        Assert.Equal("2.95", App.Ui(Function() App.Form.Simple_Commands.FWVersionRead.Text))
        App.WaitUi(Function() App.Form.GeneralSetting.FWVersionRead.Text = "2.95")
        ' The Global HW answer has taken out the pages the device lacks: Digital I/O always.
        Dim pages As List(Of String) = App.Ui(Function() App.AllNodes(App.Form.TreeView.Nodes).Select(Function(n) n.Text).ToList())
        Assert.Contains("IMU Settings", pages)
        Assert.Contains("(1st) RS232 / RS485", pages)
    End Sub

    <Fact>
    Public Sub AWrongPortNameShowsTheErrorAndLeavesThePortClosed()
        App.Ui(Sub() App.Form.ComPortConfig.CloseCOMPorts())
        App.Ui(Sub() App.Form.ComPortConfig.SerialPort.Text = "")
        App.Post(Sub() App.Form.ComPortConfig.OpenBT1.PerformClick())
        App.WaitUi(Function() App.Form.ComPortConfig.Label2.Text <> "." AndAlso App.Form.ComPortConfig.Label2.Text <> "")
        Assert.False(App.Ui(Function() App.Form.ComPortConfig.SerialCOMPort.IsOpen))
    End Sub
End Class
