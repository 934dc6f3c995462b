''' <summary>
''' A settings form that reads the device's general settings over the configured COM link, shows
''' them, and writes edited values back. Read_GeneralSettings and WriteConfig_Click both reset
''' localCMD and start TimerGUI before sending. AviGeneralSettings_Answer stores the device's reply
''' in localCMD. Each timer tick passes localCMD to AviShowAnswerHandler, which returns early while
''' localCMD.Data is Nothing and otherwise checks the reply, fills the controls, and stops the
''' timer. The device code in the reply, or the user's pick in TreeView1, sets TreeNodeCode, which
''' the write sends back and which also decides which pages of the main form's tree are added or
''' removed.
''' </summary>
Public Class General_Settings_c
    ''' <summary>
    ''' Assigned once in the constructor and used for the COM helpers, the main TreeView and the
    ''' sibling settings pages.
    ''' </summary>
    Dim _form1 As Form1        '! Handle to the Form1
    ''' <summary>
    ''' Set both by the user's tree selection and by a device answer; WriteConfig_Click sends this
    ''' value, not GlobalFctDevice.
    ''' </summary>
    Public TreeNodeCode As Integer        '! Code of the selected dvice in the Treeview

    ''' <summary>
    ''' Every code fits in 16 bits (the largest, &amp;HF001, is 61441), so each can travel in the
    ''' two bytes read from Data(8..9) and written with SetInt16.
    ''' </summary>
    Public Const GlobalFct_None As Integer = 0
    Public Const GlobalFct_GenericDevice As Integer = 1
    Public Const GlobalFct_40_Store_and_Forward As Integer = &HA01
    Public Const GlobalFct_40_Miele_PG8581 As Integer = &HA001
    Public Const GLobalFct_40_Marum3 As Integer = &HA002
    Public Const GlobalFct_40_IXDETIX_Disp As Integer = &HA003
    Public Const GlobalFct_40_IXDETIX_Log As Integer = &HA004
    Public Const GlobalFct_40_DRARERIA_Log As Integer = &HA005
    Public Const GlobalFct_40_STR_Log As Integer = &HA006
    Public Const GlobalFct_40_BOSCH_1 As Integer = &HA007
    Public Const GlobalFct_x49924 As Integer = &HA008
    Public Const GlobalFct_40_AU_HU As Integer = &HA009
    Public Const GlobalFct_40_Spectrafy_2 As Integer = &HA00A
    Public Const GlobalFct_40_Thies_1 As Integer = &HA00B
    Public Const GlobalFct_40_CAN_Scale As Integer = &HA00C
    Public Const GlobalFct_40_Marum4 As Integer = &HA00D
    Public Const GLobalFct_40_Miele_PG8581_Test As Integer = &HF001
    Public Const GlobalFct_40_GUH As Integer = &HA011
    Public Const GlobalFct_x48887 As Integer = &HA012
    Public Const GlobalFct_Nortal As Integer = &HA013

    ''' <summary>
    ''' Holds the raw code from the last accepted answer, even when it matches none of the cases in
    ''' AviShowAnswerHandler.
    ''' </summary>
    Public GlobalFctDevice As Integer = GlobalFct_None
    ''' <summary>
    ''' Hand-off slot: AviGeneralSettings_Answer stores the reply here, and TimerGUI_Tick passes it
    ''' to AviShowAnswerHandler.
    ''' </summary>
    Public localCMD As COMPortConfig_c.BinaryCMD_s

    ''' <summary>
    ''' The form reference must be given here because the handlers later reach the main tree and the
    ''' COM helpers through _form1.
    ''' </summary>
    Public Sub New(ByVal form1 As Form1)

        ' This call is required by the designer.
        InitializeComponent()

        _form1 = form1
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub General_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim genSetting As ToolTip = ToolTip1
        genSetting = Nothing
    End Sub

    ''' <summary>
    ''' Starts a read from the device, then hides the internal branch of the tree unless the
    ''' configured master is exactly "SuperMaster".
    ''' </summary>
    Public Sub FormSelected()
        Read_GeneralSettings()

        Try
            If _form1.Config.LorsatecMaster = "SuperMaster" Then
            Else
                Dim res() As TreeNode
                res = TreeView1.Nodes.Find("Lorsatec Intern", True)
                ' If the node was already removed by an earlier call, res is empty, res(0) throws,
                ' and the Catch ignores it, so repeated calls are harmless.
                TreeView1.Nodes.Remove(res(0))
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub GeneralSettingPanel_Paint(sender As Object, e As PaintEventArgs) Handles GeneralSettingPanel.Paint

    End Sub


    ''' <summary>
    ''' Maps the node key the user picked to a device code, shows the node text as the selected
    ''' logger, and keeps the code in TreeNodeCode for the next write.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        Select Case TreeView1.SelectedNode.Name
            Case "40_IXDETIX_Log"
                ' Find matches keys case-insensitively and searches all levels; indexing (0)
                ' assumes a node with this key exists. Selecting the node that is already selected
                ' does not raise AfterSelect again.
                TreeView1.SelectedNode = TreeView1.Nodes.Find("40_IXDETIX_Log", True)(0)
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_40_IXDETIX_Log
                ' This is the only user-selection case that also updates the main form's
                ' connected_device_type.
                _form1.connected_device_type = GlobalFct_40_IXDETIX_Log

            Case "40_IXDETIX_Disp"
                TreeView1.SelectedNode = TreeView1.Nodes.Find("40_IXDETIX_Disp", True)(0)
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_40_IXDETIX_Disp

            Case "40_DRARERIA_Log"
                TreeView1.SelectedNode = TreeView1.Nodes.Find("40_DRARERIA_Log", True)(0)
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_40_DRARERIA_Log

            Case "GenericDevice"
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_GenericDevice

            Case "40_Store_and_Forward"
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_40_Store_and_Forward

            ' Only the label changes here, so TreeNodeCode keeps whatever value it had before.
            Case "40_RS232_Logger_1x"
                SelectedLogger.Text = TreeView1.SelectedNode.Text

            Case "40_0..10V_(x49924)"
                TreeView1.SelectedNode = TreeView1.Nodes.Find("40_0..10V_(x49924)", True)(0)
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_x49924

            Case "40_0..10V_(x48887)"
                TreeView1.SelectedNode = TreeView1.Nodes.Find("40_0..10V_(x48887)", True)(0)
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_x48887

            Case "40_Custom_Nortal"
                TreeView1.SelectedNode = TreeView1.Nodes.Find("40_Custom_Nortal", True)(0)
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_Nortal

                ' These three controls are made visible only here; the other cases leave their
                ' visibility unchanged.
                Label8.Visible = True
                SHASalt.Visible = True
                Overwrite.Visible = True
            Case "40_Miele_PG8581"
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_40_Miele_PG8581

            Case "40_Marum3"
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GLobalFct_40_Marum3

            Case "40_Marum4"
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_40_Marum4

            Case "40_Miele_PG8581_Intern"
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GLobalFct_40_Miele_PG8581_Test

            Case "40_STR_Log"
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_40_STR_Log

            Case "40_BOSCH_1"
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_40_BOSCH_1

            Case "40_AU_HU"
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_40_AU_HU

            Case "40_Spectrafy_2"
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_40_Spectrafy_2

            Case "40_Thies"
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_40_Thies_1

            Case "40_CAN_Scale"
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_40_CAN_Scale

            Case "40_GUH"
                SelectedLogger.Text = TreeView1.SelectedNode.Text
                TreeNodeCode = GlobalFct_40_GUH

        End Select
    End Sub

    ''' <summary>
    ''' Called with the device's reply. It only stores the reply in localCMD for the timer and
    ''' returns em, a local that is never assigned, so it holds the type's default value.
    ''' </summary>
    Public Function AviGeneralSettings_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        localCMD = CMD

        Dim em As COMPortConfig_c.BinaryCMD_s

        Return em
    End Function

    ''' <summary>
    ''' Sends a read request with no payload for the general-settings command type. The reply
    ''' arrives asynchronously and is parsed by AviShowAnswerHandler on TimerGUI ticks.
    ''' </summary>
    Public Function Read_GeneralSettings()
        Dim result As FormatCom_c.return_s
        Dim code As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim headerbinary(100) As Byte

        ' The timer is enabled before the send, so polling runs even if SendCommand throws; only
        ' AviShowAnswerHandler switches it off again.
        TimerGUI.Enabled = True

        Try
            ' A read carries no payload (Length is 0), so a two-element Data array is enough.
            ReDim result.command.Data(1)
            ReDim result.flag(8)
            ' Replaces the previous answer in localCMD before the request goes out.
            localCMD = New COMPortConfig_c.BinaryCMD_s
            ' Yellow marks a pending read; AviShowAnswerHandler sets the button back to
            ' Transparent.
            ReadConfig.BackColor = Color.Yellow

            result.command.Header = Form1.ComPortConfig.CMD_Header
            result.command.Type = Form1.ComPortConfig.CMD_GeneralSettings
            result.command.Length = 0
            result.n = 0
            result.command.RW = CInt(Form1.ComPortConfig.CMD_Read)
            result.n += 1
            result.command.CRC = 0
            result.command = Form1.ComPortConfig.SendCommand(result.command)
        Catch ex As Exception

        End Try
        ' The result is always 0, whether the send succeeded or failed inside the Try.
        Return 0
    End Function

    ''' <summary>
    ''' Decodes a general-settings reply: it checks the fingerprint and a version of 1 to 3, then
    ''' reads fixed byte offsets in CMD.Data into the controls and reshapes both trees for the
    ''' reported device code.
    ''' </summary>
    Public Function AviShowAnswerHandler(ByRef CMD As COMPortConfig_c.BinaryCMD_s)
        Dim result As FormatCom_c.return_s
        ReDim result.command.Data(500)
        ReDim result.flag(8)
        Dim code As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()

        ' With no reply stored yet, it returns before the timer is disabled, so the next tick
        ' tries again.
        If IsNothing(localCMD.Data) Then
            Return -1
        End If
        If _form1.ComPortConfig.CheckFingerPrint(CMD) Then 'Fingerprint OK
            Dim ccmdVerssion As Integer
            Dim dummyID As Integer

            ccmdVerssion = _form1.ComPortConfig.CheckVersion(CMD)
            ver.Text = CStr(ccmdVerssion)
            ' Writing is enabled only after a reply with a supported version has been seen.
            If (ccmdVerssion = 1) Or (ccmdVerssion = 2) Or (ccmdVerssion = 3) Then
                WriteConfig.Enabled = True

                Dim ChangeProtectValue As Byte
                ' Any nonzero byte counts as protected, which matches the write side, where CByte
                ' turns True into a nonzero byte.
                ChangeProtectValue = CMD.Data(10)
                If ChangeProtectValue <> 0 Then ChangeProtect.Checked = True Else ChangeProtect.Checked = False

                ' The code is little-endian. For example, bytes 04 and A0 give 4 + 160*256 = 40964
                ' = &HA004, which is GlobalFct_40_IXDETIX_Log.
                dummyID = CMD.Data(8) + CMD.Data(9) * 256
                GlobalFctDevice = dummyID

                'delet the standard tree menu
                ' For IXDETIX R117 we have to remove the logger in the menu
                Dim res() As TreeNode
                ' Both logger entries are removed from the main menu on every answer, and only the
                ' matching case below adds one back. Find matches node keys, not texts. The entry
                ' added at 717 has the key "DRARERIA Logger", so it is the second removal that clears
                ' it.
                res = _form1.TreeView.Nodes.Find("IXDETIX R117 Logger", True)
                If res.Length = 1 Then res(0).Remove()
                res = _form1.TreeView.Nodes.Find("DRARERIA Logger", True)
                If res.Length = 1 Then res(0).Remove()

                ' A code that matches no case leaves the selection, the label and TreeNodeCode as
                ' they were.
                Select Case dummyID
                    Case GlobalFct_40_IXDETIX_Log
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_IXDETIX_Log", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_40_IXDETIX_Log
                        _form1.connected_device_type = GlobalFct_40_IXDETIX_Log

                        ' add tree menu
                        Dim res4() As TreeNode
                        Dim res3() As TreeNode
                        res4 = _form1.TreeView.Nodes.Find("IXDETIX R117 Logger", True) 'Search if "IXDETIX R117" is already in
                        If res4.Length = 0 Then
                            ' res3(0) requires a node keyed "Data Processing" to exist in the main
                            ' tree; this step is outside any Try.
                            res3 = _form1.TreeView.Nodes.Find("Data Processing", True)
                            ' The key is "DRARERIA Logger" and the shown text is "IXDETIX R117 Logger".
                            ' Later lookups by key find it under "DRARERIA Logger".
                            res3(0).Nodes.Add("DRARERIA Logger", "IXDETIX R117 Logger")
                        End If


                        Try
                            ' Hiding the selector stops the user from changing the device type; a
                            ' click on Panel1 shows it again.
                            TreeView1.Visible = False     'Disable the general setting to be change easy
                            res = _form1.TreeView.Nodes.Find("Digital I/O", True)
                            If res.Length = 1 Then res(0).Remove()
                        Catch ex As Exception

                        End Try

                    Case GlobalFct_40_IXDETIX_Disp
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_IXDETIX_Disp", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_40_IXDETIX_Disp

                    Case GlobalFct_40_DRARERIA_Log
                        ' Find compares keys without regard to case, so "40_DRARERIA_log" still finds
                        ' the node named "40_DRARERIA_Log".
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_DRARERIA_log", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_40_DRARERIA_Log
                        ' add tree menu
                        Dim res4() As TreeNode
                        Dim res3() As TreeNode
                        res4 = _form1.TreeView.Nodes.Find("DRARERIA Logger", True)
                        If res4.Length = 0 Then
                            res3 = _form1.TreeView.Nodes.Find("Data Processing", True)
                            res3(0).Nodes.Add("DRARERIA Logger", "DRARERIA Logger")
                        End If


                        Try
                            ' Inside this class, _form1.GeneralSetting.TreeView1 is the same
                            ' control as TreeView1 only if GeneralSetting refers to this instance.
                            _form1.GeneralSetting.TreeView1.Visible = False     'Disable the general setting to be change easy (duplicate)
                            If ChangeProtect.Checked Then
                            End If
                        Catch ex As Exception

                        End Try

                    Case GlobalFct_x49924
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_0..10V_(x49924)", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_x49924

                        Try
                            ' For a protected device, both the protect checkbox and the type
                            ' selector are locked, so the reported type cannot be changed from
                            ' this page.
                            If ChangeProtect.Checked Then
                                ChangeProtect.Enabled = False
                                _form1.GeneralSetting.TreeView1.Visible = False     'Disable the general setting
                            End If
                        Catch ex As Exception

                        End Try

                    Case GlobalFct_x48887
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_0..10V_(x48887)", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_x48887

                        Try
                            If ChangeProtect.Checked Then
                                ChangeProtect.Enabled = False
                                _form1.GeneralSetting.TreeView1.Visible = False     'Disable the general setting
                            End If
                        Catch ex As Exception

                        End Try

                    Case GlobalFct_GenericDevice
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("GenericDevice", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_GenericDevice

                        Try
                            If ChangeProtect.Checked Then
                                ChangeProtect.Enabled = False
                                _form1.GeneralSetting.TreeView1.Visible = False     'Disable the general setting
                            End If
                        Catch ex As Exception

                        End Try

                    Case GlobalFct_40_Store_and_Forward
                        '? Nothing done here

                    Case GlobalFct_40_Miele_PG8581
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_Miele_PG8581", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_40_Miele_PG8581

                        Try
                            ' Each Remove indexes (0) directly. If a node is already gone, for
                            ' example from an earlier answer, the exception goes to the empty
                            ' Catch and every later removal in this block is skipped.
                            If ChangeProtect.Checked Then
                                ChangeProtect.Enabled = False
                                _form1.GeneralSetting.TreeView1.Visible = False     'Disable the general setting
                                'remove the not necessaries tree content
                                Dim resfind2() As TreeNode = _form1.TreeView.Nodes.Find("GlobalHWSetting", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("WiFi Settings", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("Peripherals", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("Interfaces", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("Data Storage", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("Data Processing", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("Firmware Update", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("File Management", True)
                                resfind2(0).Remove()
                            End If
                        Catch ex As Exception

                        End Try

                    ' Unlike the Miele case, this list keeps GlobalHWSetting, Interfaces, Firmware
                    ' Update and File Management, but removes System Log and TimeAndDate.
                    Case GLobalFct_40_Marum3
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_Marum3", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GLobalFct_40_Marum3
                        Try
                            If ChangeProtect.Checked Then
                                ChangeProtect.Enabled = False
                                _form1.GeneralSetting.TreeView1.Visible = False
                                'remove the not necessaries tree content
                                Dim resfind2() As TreeNode = _form1.TreeView.Nodes.Find("WiFi Settings", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("Peripherals", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("System Log", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("TimeAndDate", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("Data Storage", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("Data Processing", True)
                                resfind2(0).Remove()
                            End If
                        Catch ex As Exception

                        End Try

                    ' This case removes the same set of nodes as Marum3.
                    Case GlobalFct_40_Marum4
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_Marum4", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_40_Marum4
                        Try
                            If ChangeProtect.Checked Then
                                ChangeProtect.Enabled = False
                                _form1.GeneralSetting.TreeView1.Visible = False
                                'remove the not necessaries tree content
                                Dim resfind2() As TreeNode = _form1.TreeView.Nodes.Find("WiFi Settings", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("Peripherals", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("System Log", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("TimeAndDate", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("Data Storage", True)
                                resfind2(0).Remove()
                                resfind2 = _form1.TreeView.Nodes.Find("Data Processing", True)
                                resfind2(0).Remove()
                            End If
                        Catch ex As Exception

                        End Try

                    Case GlobalFct_40_STR_Log
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_STR_Log", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_40_STR_Log

                        ' The selector is hidden here whatever the state of ChangeProtect, and any
                        ' missing node ends the block silently.
                        Try
                            _form1.GeneralSetting.TreeView1.Visible = False     'Disable the general setting to be change easy (duplicate)
                            Dim resfind() As TreeNode
                            resfind = _form1.TreeView.Nodes.Find("IXDETIX R117 Logger", True) 'Search if "IXDETIX R117" is already in
                            resfind(0).Remove()
                            resfind = _form1.TreeView.Nodes.Find("File Management", True)
                            resfind(0).Remove()

                        Catch ex As Exception

                        End Try
                    Case GLobalFct_40_Miele_PG8581_Test
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_Miele_PG8581_Intern", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GLobalFct_40_Miele_PG8581_Test

                    Case GlobalFct_Nortal
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_Custom_Nortal", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_Nortal


                    Case GlobalFct_40_BOSCH_1
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_BOSCH_1", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_40_BOSCH_1

                        ' This case has no Try, and it hides the selector without disabling
                        ' ChangeProtect, so a click on Panel1 undoes it completely.
                        If ChangeProtect.Checked Then
                            _form1.GeneralSetting.TreeView1.Visible = False     'Disable the general setting
                        End If

                    Case GlobalFct_40_AU_HU
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_AU_HU", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_40_AU_HU

                    Case GlobalFct_40_Spectrafy_2
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_Spectrafy_2", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_40_Spectrafy_2

                    Case GlobalFct_40_Thies_1
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_Thies", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_40_Thies_1

                    Case GlobalFct_40_CAN_Scale
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_CAN_Scale", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_40_CAN_Scale

                    Case GlobalFct_40_GUH
                        TreeView1.SelectedNode = TreeView1.Nodes.Find("40_GUH", True)(0)
                        SelectedLogger.Text = TreeView1.SelectedNode.Text
                        TreeNodeCode = GlobalFct_40_GUH
                End Select

                ' Bytes 11 to 42 hold the name. The 32 bytes are all decoded, so trailing zero
                ' bytes stay in the text as NUL characters and encode back to zeros on write.
                DeviceName.Text = code.GetString(CMD.Data, 11, 32)

                ' Only the exact value 1 enables the passcode, unlike the change-protect byte,
                ' where any nonzero value counts.
                If CMD.Data(43) = 1 Then CFGPassEnable.Checked = True Else CFGPassEnable.Checked = False

                ' The passcode occupies bytes 45 to 76; byte 44, between the enable flag and the
                ' passcode, is not read.
                CFGPasscode.Text = code.GetString(CMD.Data, 45, 32)

                Try
                    Dim fw As Double
                    ' The version text is parsed with the invariant culture, so a decimal point is
                    ' expected. "2.95" shows the hash, "2.94" shows the update hint, and text that
                    ' does not parse falls through to "please reload".
                    fw = Double.Parse(_form1.GeneralSetting.FWVersionRead.Text, System.Globalization.CultureInfo.InvariantCulture)
                    If fw > 2.94 Then
                        FWsha.Text = ""
                        ' Reuses dummyID as the loop variable after GlobalFctDevice has been set.
                        ' The 32 bytes at 80 to 111 become a 64-character lowercase hex string.
                        For dummyID = 80 To 111
                            FWsha.Text += CMD.Data(dummyID).ToString("x2")
                        Next dummyID
                    Else
                        FWsha.Text = "update device FW to display hash"
                    End If
                Catch ex As Exception
                    FWsha.Text = "please reload"
                End Try

            Else
                ' An unsupported version still reaches the end of the method, so the timer stops
                ' and the buttons are reset without filling any fields.
                Form1.ShellOut.Text += "Config: unsupported version" & vbCrLf
            End If

        End If

        ' Reached for every stored reply, accepted or not, which ends polling until the next read
        ' or write.
        TimerGUI.Enabled = False
        ReadConfig.BackColor = Color.Transparent
        WriteConfig.BackColor = Color.Transparent

    End Function

    Private Sub TimerGUI_Tick(sender As Object, e As EventArgs) Handles TimerGUI.Tick
        ' Polls with the same localCMD each tick; nothing happens until AviGeneralSettings_Answer
        ' has stored a reply with data.
        AviShowAnswerHandler(localCMD)
    End Sub

    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click

        Read_GeneralSettings()

    End Sub


    ''' <summary>
    ''' Builds a write packet with the fingerprint, version 3, a fixed 16-bit value, TreeNodeCode,
    ''' the protect flag, a 32-byte name, the passcode flag and a 32-byte passcode, then sends it.
    ''' It also pushes IXDETIX logger settings.
    ''' </summary>
    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click
        Dim result As FormatCom_c.return_s
        Dim code As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim headerbinary(100) As Byte
        Dim headercnt As Integer
        Dim I As Integer
        Dim encoding As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()


        ' Clearing localCMD and starting the timer lets the device's reply to this write go
        ' through AviShowAnswerHandler like a read answer.
        localCMD = New COMPortConfig_c.BinaryCMD_s
        TimerGUI.Enabled = True
        Try
            ReDim result.command.Data(500)
            ReDim result.flag(8)
            result.command.Header = Form1.ComPortConfig.CMD_Header
            result.command.Type = Form1.ComPortConfig.CMD_GeneralSettings
            result.command.RW = CInt(Form1.ComPortConfig.CMD_Write)
            ' n is both the running payload size and the next write offset; each helper's return
            ' value is added to it.
            result.n = 0

            'fingerprint
            result.n += _form1.ComPortConfig.SetFingerPrint(result.command)

            'Version
            result.n += _form1.ComPortConfig.SetVersion(result.command, 3)

            '(*pByte++) << (*pByte)
            result.n += _form1.ComPortConfig.SetInt16(result.command, 4100, result.n)

            'Global_fct << second byte
            result.n += _form1.ComPortConfig.SetInt16(result.command, TreeNodeCode, result.n)

            'ChangeProtect
            result.command.Data(result.n) = CByte(ChangeProtect.Checked) : result.n += 1

            'DevName
            headerbinary = encoding.GetBytes(DeviceName.Text)
            ' Names longer than 32 ASCII bytes are cut to 32. Characters outside ASCII encode as
            ' '?' bytes.
            If headerbinary.Length > 32 Then headercnt = 32 Else headercnt = headerbinary.Length

            ' Copies the name bytes starting at offset n; I - result.n indexes from 0 in
            ' headerbinary.
            For I = result.n To result.n + headercnt - 1
                result.command.Data(I) = headerbinary(I - result.n)
            Next I
            ' A shorter name gets one zero byte after it, for example "ABC" puts 0 at n+3. A
            ' 32-byte name has no terminator inside its field.
            If headercnt < 32 Then
                result.command.Data(result.n + headercnt) = 0
            End If

            'Config passcode
            result.n += 32

            'CFGPassEnable
            If CFGPassEnable.Checked Then
                result.command.Data(result.n) = 1
            Else
                result.command.Data(result.n) = 0
            End If
            ' The two increments leave one unused byte after the enable flag, matching the gap
            ' between Data(43) and Data(45) when a reply is parsed.
            result.n += 1
            result.n += 1
            'CFGPasscode text
            headerbinary = encoding.GetBytes(CFGPasscode.Text)
            ' Same 32-byte clip and terminator rule as for the device name.
            If headerbinary.Length > 32 Then headercnt = 32 Else headercnt = headerbinary.Length

            For I = result.n To result.n + headercnt - 1
                result.command.Data(I) = headerbinary(I - result.n)
            Next I
            If headercnt < 32 Then
                result.command.Data(result.n + headercnt) = 0
            End If

            'Config passcode
            result.n += 32

            ' Length covers everything written, including the fixed-size fields even when their
            ' text was shorter.
            result.command.Length = result.n
            result.command.CRC = 0
            ' A throw here skips the yellow marker and the IXDETIX write below, because both are
            ' inside the same Try.
            result.command = Form1.ComPortConfig.SendCommand(result.command)
            WriteConfig.BackColor = Color.Yellow

            ' Every general-settings write also writes the IXDETIX logger settings. Only the
            ' driver ID depends on Overwrite: the salt text when checked, "*****" otherwise.
            If Overwrite.Checked = True Then

                'IXDETIX1
                _form1.IXDETIXLogger.TextDriverID.Text = SHASalt.Text
                _form1.IXDETIXLogger.TextLoggerID.Text = _form1.RS232_1.BridetixStartChar.Text
                _form1.IXDETIXLogger.TextTestplan.Text = _form1.RS232_1.BridetixEndChar.Text
                _form1.IXDETIXLogger.Write_IXDETIX_1Settings()
            Else
                _form1.IXDETIXLogger.TextDriverID.Text = "*****"
                _form1.IXDETIXLogger.TextLoggerID.Text = _form1.RS232_1.BridetixStartChar.Text
                _form1.IXDETIXLogger.TextTestplan.Text = _form1.RS232_1.BridetixEndChar.Text
                _form1.IXDETIXLogger.Write_IXDETIX_1Settings()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Undoes the locking that AviShowAnswerHandler applies to protected devices, making the type
    ''' selector and the protect checkbox usable again.
    ''' </summary>
    Private Sub Panel1_MouseClick(sender As Object, e As MouseEventArgs) Handles Panel1.MouseClick
        TreeView1.Visible = True
        ChangeProtect.Enabled = True
    End Sub

    ''' <summary>
    ''' Unchecked masks the passcode with '*'; checked shows it.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            CFGPasscode.PasswordChar = ""
        Else
            CFGPasscode.PasswordChar = "*"
        End If
    End Sub

    ''' <summary>
    ''' Checking clears the salt field so the value must be typed again before the next write;
    ''' unchecking only disables the field.
    ''' </summary>
    Private Sub Overwrite_CheckedChanged(sender As Object, e As EventArgs) Handles Overwrite.CheckedChanged
        If Overwrite.Checked = True Then
            SHASalt.Enabled = True
            SHASalt.Text = ""
        Else
            SHASalt.Enabled = False
        End If
    End Sub
End Class
