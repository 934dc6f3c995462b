Imports System.IO

''' <summary>
''' xUnit gives every class in the "App" collection one shared App fixture and runs those classes
''' one after another, so the form state each test leaves is seen by the next.
''' </summary>
<Collection("App")>
Public Class MainWindowTests
    Private ReadOnly App As App

    Public Sub New(app As App)
        Me.App = app
    End Sub

    Private Function ConfigFile() As String
        ' The settings file the form writes on close lives under the per-user local application
        ' data folder.
        Return Path.Combine(Application.LocalUserAppDataPath, "tallavo0_config.xml")
    End Function

    <Fact>
    Public Sub StartsWithTreeAndComPortPageAndKeepsItsSettingsAcrossAClose()
        Dim fw As String = Path.Combine(Path.GetTempPath(), "avi40up.bin")
        App.Ui(Sub()
                   ' The port is closed before the port name changes, so the new name is only
                   ' saved and not opened.
                   App.Form.ComPortConfig.CloseCOMPorts()
                   App.Form.ComPortConfig.SerialPort.Text = "7"
                   ' Config.COMPort is copied from the text box, so the saved file holds "7" as
                   ' COMPort.
                   App.Form.Config.COMPort = App.Form.ComPortConfig.SerialPort.Text
                   App.Form.ComPortConfig.COMAutoCon.Checked = True
                   App.Form.FWUpdate.FWFile.Text = fw
                   App.Form.Close()
               End Sub)
        ' Closing the form writes the config; the test polls the file for the COMPort attribute,
        ' for up to 10.
        App.WaitUntil(Function() File.ReadAllText(ConfigFile()).Contains("COMPort=""7"""), 10)
        ' The process of a closed program ends and frees its log file; here the test frees it.
        App.Form.syslogwriter.Close()

        ' Start brings up a fresh form, which must load the values saved above.
        App.Start()
        Dim autoReconnect As Boolean = App.Ui(Function() App.Form.ComPortConfig.COMAutoCon.Checked)
        ' Auto reconnect is turned off before the asserts, so even a failing assert does not leave
        ' later tests with a port that reopens by itself.
        App.Ui(Sub() App.Form.ComPortConfig.COMAutoCon.Checked = False)
        Assert.True(autoReconnect)
        Assert.Equal(fw, App.Ui(Function() App.Form.FWUpdate.FWFile.Text))
        Assert.Equal("7", App.Ui(Function() App.Form.ComPortConfig.SerialPort.Text))
        Assert.Equal("COM-Port", App.Ui(Function() App.Form.TreeView.SelectedNode.Text))
        Assert.True(App.Ui(Function() App.Form.ComPortConfig.COMPortConfigPanel.Visible))
        ' AllNodes flattens the tree, so nested pages count as well as top-level nodes.
        Assert.Contains("Interfaces", App.Ui(Function() App.AllNodes(App.Form.TreeView.Nodes).Select(Function(n) n.Text).ToList()))
    End Sub

    <Fact>
    Public Sub OpenConnectsAndShowsTheDeviceVersionAndPages()
        App.OpenPort()
        Assert.Equal("2.95", App.Ui(Function() App.Form.Simple_Commands.FWVersionRead.Text))
        ' The General Settings page receives the version later than Simple CMDs, so the test waits
        ' for it.
        App.WaitUi(Function() App.Form.GeneralSetting.FWVersionRead.Text = "2.95")
        ' The Global HW answer has taken out the pages the device lacks: Digital I/O always.
        Dim pages As List(Of String) = App.Ui(Function() App.AllNodes(App.Form.TreeView.Nodes).Select(Function(n) n.Text).ToList())
        Assert.Contains("IMU Settings", pages)
        Assert.Contains("(1st) RS232 / RS485", pages)
    End Sub

    <Fact>
    Public Sub AWrongPortNameShowsTheErrorAndLeavesThePortClosed()
        App.Ui(Sub() App.Form.ComPortConfig.CloseCOMPorts())
        ' An empty port name must make opening fail.
        App.Ui(Sub() App.Form.ComPortConfig.SerialPort.Text = "")
        App.Post(Sub() App.Form.ComPortConfig.OpenBT1.PerformClick())
        ' Label2 counts as showing an error once it holds text other than "." or empty.
        App.WaitUi(Function() App.Form.ComPortConfig.Label2.Text <> "." AndAlso App.Form.ComPortConfig.Label2.Text <> "")
        Assert.False(App.Ui(Function() App.Form.ComPortConfig.SerialCOMPort.IsOpen))
    End Sub
End Class

''' <summary>
''' Covers page navigation, connection control and the side pane, sharing the same App fixture as
''' the classes above.
''' </summary>
<Collection("App")>
Public Class MainWindowJobsTests
    Private ReadOnly App As App

    Public Sub New(app As App)
        Me.App = app
    End Sub

    Private Function Selected() As String
        Return App.Ui(Function() App.Form.TreeView.SelectedNode.Text)
    End Function

    <Fact>
    Public Sub WithoutAPortOnlyAboutAndTheGeneratorAreReached()
        ' With the port closed, selecting a device page must leave the tree on COM-Port; About
        ' stays reachable.
        App.Ui(Sub() App.Form.ComPortConfig.CloseCOMPorts())
        App.SelectPage("IMU Settings")
        Assert.Equal("COM-Port", Selected())
        App.SelectPage("About")
        Assert.Equal("About", Selected())
        Assert.True(App.Ui(Function() App.Form.About.AboutPanel.Visible))
        Assert.Contains("tallavo0_config.xml", App.Ui(Function() App.Form.About.ConfigPath.Text))
        Assert.Contains("Companion", App.Ui(Function() App.Form.About.RichTextBox1.Text))
    End Sub

    <Fact>
    Public Sub ParentNodesForwardToTheirFirstPage()
        App.OpenPort()
        App.SelectPage("Commands")
        ' Selecting a parent node moves the selection on to its first child page.
        Assert.Equal("Simple CMDs", Selected())
        App.SelectPage("Device Configuration")
        Assert.Equal("General Settings", Selected())
        Assert.True(App.Ui(Function() App.Form.GeneralSetting.GeneralSettingPanel.Visible))
    End Sub

    <Fact>
    Public Sub CloseDisconnectsAndTheComLabelOpensAgain()
        App.OpenPort()
        App.Ui(Sub() App.Form.ComPortConfig.CloseBT12.PerformClick())
        Assert.False(App.Ui(Function() App.Form.ComPortConfig.SerialCOMPort.IsOpen))
        ' A white COM label marks the disconnected state; clicking it opens the port again.
        Assert.Equal(Drawing.Color.White, App.Ui(Function() App.Form.COMLabel.BackColor))
        App.ClickLabel(App.Form.COMLabel)
        Assert.True(App.Ui(Function() App.Form.ComPortConfig.SerialCOMPort.IsOpen))
    End Sub

    <Fact>
    Public Sub CheckSendsANopThatTheDeviceAnswers()
        App.OpenPort()
        App.Ui(Sub() App.Form.ComPortConfig.Check.PerformClick())
        ' The Check button turns green once the device answers the NOP it sends.
        App.WaitUi(Function() App.Form.ComPortConfig.Check.BackColor = Drawing.Color.Green)
    End Sub

    <Fact>
    Public Sub AutoReconnectReopensAClosedPortAndKeepsIt()
        App.Ui(Sub() App.Form.ComPortConfig.CloseCOMPorts())
        App.Ui(Sub() App.Form.ComPortConfig.SerialPort.Text = "3")
        App.Ui(Sub() App.Form.ComPortConfig.COMAutoCon.Checked = True)
        Try
            ' Auto reconnect must open port "3" within a limit of 12.
            App.WaitUi(Function() App.Form.ComPortConfig.SerialCOMPort.IsOpen, 12)
            ' Without NOP replies the port would close after three COMTimer periods (15 s).
            Threading.Thread.Sleep(21000)
            Assert.True(App.Ui(Function() App.Form.ComPortConfig.SerialCOMPort.IsOpen))
        Finally
            ' Runs even when an assert fails, so later tests do not face a port that keeps
            ' reopening.
            App.Ui(Sub() App.Form.ComPortConfig.COMAutoCon.Checked = False)
        End Try
    End Sub

    <Fact>
    Public Sub SimpleCommandsEchoAndFirmwareVersion()
        App.OpenPort()
        App.SelectPage("Simple CMDs")
        ' CRLF is pressed before the echo, and the reply is matched with StartsWith so any
        ' trailing characters after the echoed text do not matter.
        App.Ui(Sub() App.Form.Simple_Commands.CRLF.PerformClick())
        App.Ui(Sub()
                   App.Form.Simple_Commands.EchoSend.Text = "stand by me"
                   App.Form.Simple_Commands.Echo.PerformClick()
               End Sub)
        App.WaitUi(Function() App.Form.Simple_Commands.EchoRec.Text.StartsWith("stand by me"))
        App.Ui(Sub()
                   ' Both fields are reset first, so "2.95" and the password message can only come
                   ' from this fresh read.
                   App.Form.Simple_Commands.FWVersionRead.Text = "."
                   App.Form.ComPortConfig.Label1.Text = ""
                   App.Form.Simple_Commands.ReadFW.PerformClick()
               End Sub)
        App.WaitUi(Function() App.Form.Simple_Commands.FWVersionRead.Text = "2.95")
        Assert.Equal("Config password protection disabled", App.Ui(Function() App.Form.ComPortConfig.Label1.Text))
    End Sub

    <Fact>
    Public Sub SidePaneShowsDeviceNewsAndHandlesTheLogFile()
        Dim log As String = IO.Path.Combine(Application.LocalUserAppDataPath, "tallavo0_logout.txt")
        App.OpenPort()
        App.Ui(Sub() App.Form.Button1.PerformClick())
        ' Button1 opens the side pane, widening the form to 1311 and showing ShellOut.
        Assert.Equal(1311, App.Ui(Function() App.Form.Width))
        Assert.True(App.Ui(Function() App.Form.ShellOut.Visible))
        ' A stored block makes the device send a log line.
        App.SelectPage("IMU Settings")
        App.WaitReply(Function() App.Form.IMUSettings.ReadConfig)
        App.Ui(Sub() App.Form.IMUSettings.WriteConfig.PerformClick())
        App.WaitUi(Function() App.Form.ShellOut.Text.Contains("stored"))
        ' Clicking Label2 empties the side pane's text.
        App.ClickLabel(App.Form.Label2)
        Assert.Equal("", App.Ui(Function() App.Form.ShellOut.Text))

        ' "open log file" starts notepad.exe (the stand-in on PATH) with the log file.
        App.Ui(Sub() App.Form.Button2.PerformClick())
        ' Scans the Linux /proc folders for a process whose command line names both notepad.exe
        ' and the log file; each folder name is that process's id.
        Dim notepad As Func(Of String) = Function() IO.Directory.GetDirectories("/proc").FirstOrDefault(
            Function(d) IO.File.Exists(d & "/cmdline") AndAlso IO.File.ReadAllText(d & "/cmdline").Contains("notepad.exe") AndAlso IO.File.ReadAllText(d & "/cmdline").Contains("tallavo0_logout.txt"))
        App.WaitUntil(Function() notepad() IsNot Nothing, 20)
        ' The process is killed so it does not stay running after the test.
        Diagnostics.Process.GetProcessById(CInt(IO.Path.GetFileName(notepad()))).Kill()

        ' Posted because Button3 asks for confirmation; after "Yes" the log writer must exist
        ' again and the log file must no longer hold the earlier "stored" line.
        App.Post(Sub() App.Form.Button3.PerformClick())
        App.AnswerMessageBox("Yes")
        App.WaitUi(Function() App.Form.syslogwriter IsNot Nothing AndAlso Not IO.File.ReadAllText(log).Contains("stored"))
        App.Ui(Sub() App.Form.Button1.PerformClick())
    End Sub
End Class
