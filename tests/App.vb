Imports System.Threading
Imports Tallavo._0___Companion

''' <summary>
''' Starts the program as a user does (My.MyApplication.Main, Form1 as the main form) on its own
''' UI thread, and drives its window from the tests.
''' </summary>
Public Class App

    Public Form As Form1

    Public Sub New()
        Start()
    End Sub

    Public Sub Start()
        Form = Nothing
        Dim uiThread As New Thread(Sub() Global.Tallavo._0___Companion.My.MyApplication.Main(New String() {}))
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        WaitUntil(Function() Application.OpenForms.OfType(Of Form1).Any(Function(f) f.IsHandleCreated AndAlso f.ComPortConfig IsNot Nothing), 30)
        Form = Application.OpenForms.OfType(Of Form1).First()
        WaitUntil(Function() Ui(Function() Form.TreeView.SelectedNode IsNot Nothing), 30)
    End Sub

    ''' <summary>Runs f on the program's UI thread.</summary>
    Public Function Ui(Of T)(f As Func(Of T)) As T
        Return CType(Form.Invoke(f), T)
    End Function

    Public Sub Ui(a As Action)
        Form.Invoke(a)
    End Sub

    ''' <summary>Queues a click or other long action (the pages sleep on the UI thread).</summary>
    Public Sub Post(a As Action)
        Form.BeginInvoke(a)
    End Sub

    Public Shared Sub WaitUntil(cond As Func(Of Boolean), seconds As Integer)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Dim last As Exception = Nothing
        Do
            Try
                If cond() Then Return
            Catch ex As Exception
                last = ex
            End Try
            If Date.Now > deadline Then Throw New TimeoutException("condition not met in " & seconds & " s", last)
            Thread.Sleep(100)
        Loop
    End Sub

    Public Sub WaitUi(cond As Func(Of Boolean), Optional seconds As Integer = 20)
        WaitUntil(Function() Ui(cond), seconds)
    End Sub

    ''' <summary>Chooses a tree node by its text, as a click on it does.</summary>
    Public Sub SelectPage(text As String)
        Ui(Sub() Form.TreeView.SelectedNode = AllNodes(Form.TreeView.Nodes).First(Function(n) n.Text = text))
    End Sub

    ''' <summary>Waits until a page's button is no longer yellow, that is the reply has been shown.</summary>
    Public Sub WaitReply(button As Func(Of Button))
        WaitUi(Function() button().BackColor <> Drawing.Color.Yellow)
    End Sub

    ''' <summary>Clicks a Read or Write button and waits for the reply.</summary>
    Public Sub Press(button As Func(Of Button))
        Ui(Sub() button().PerformClick())
        WaitReply(button)
    End Sub

    ''' <summary>Chooses a page and waits for the read it starts.</summary>
    Public Sub Open(page As String, read As Func(Of Button))
        SelectPage(page)
        WaitReply(read)
    End Sub

    Public Shared Function AllNodes(nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(AllNodes(n.Nodes)))
    End Function

    ''' <summary>Writes the device function chosen by its node name on General Settings.</summary>
    Public Sub SetFunction(name As String)
        Dim g = Form.GeneralSetting
        Open("General Settings", Function() g.ReadConfig)
        Ui(Sub() g.TreeView1.SelectedNode = AllNodes(g.TreeView1.Nodes).First(Function(n) n.Name = name))
        Ui(Sub() g.WriteConfig.PerformClick())
        WaitReply(Function() g.WriteConfig)
    End Sub

    ''' <summary>Opens the port from the COM-Port page and waits for the firmware version.</summary>
    Public Sub OpenPort()
        If Ui(Function() Form.ComPortConfig.SerialCOMPort.IsOpen) Then Return
        SelectPage("COM-Port")
        Ui(Sub() Form.ComPortConfig.SerialPort.Text = "3")
        Post(Sub() Form.ComPortConfig.OpenBT1.PerformClick())
        WaitUi(Function() Form.ComPortConfig.SerialCOMPort.IsOpen AndAlso Form.ComPortConfig.SerialPort.BackColor = Drawing.Color.LightGreen AndAlso Form.Simple_Commands.FWVersionRead.Text <> ".", 30)
        ' Open ends with the Global HW answer, which takes the Digital I/O page out of the tree.
        WaitUi(Function() Not AllNodes(Form.TreeView.Nodes).Any(Function(n) n.Text = "Digital I/O") AndAlso Form.ComPortConfig.inbuffer.Count = 0)
    End Sub

    ''' <summary>Types a path into the open file dialog and presses its Save or Open button.</summary>
    Public Sub AnswerFileDialog(file As String)
        WaitUntil(Function() Application.OpenForms.Count > 1, 20)
        Ui(Sub()
               Dim dialog As Form = Application.OpenForms.Cast(Of Form)().First(Function(f) f IsNot Form)
               dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
               CType(dialog.AcceptButton, Button).PerformClick()
           End Sub)
    End Sub

    ''' <summary>Clicks a Label (the main window's COM and clear labels), as a mouse click does.</summary>
    Public Sub ClickLabel(label As Label)
        Ui(Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(label, {EventArgs.Empty}))
    End Sub

    ''' <summary>Presses the button of that text in the message box the program shows.</summary>
    Public Sub AnswerMessageBox(button As String)
        WaitUntil(Function() Application.OpenForms.Count > 1, 20)
        Ui(Sub() Application.OpenForms.Cast(Of Form)().First(Function(f) f IsNot Form).Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick())
    End Sub
End Class

<CollectionDefinition("App")>
Public Class AppCollection
    Implements ICollectionFixture(Of App)
End Class
