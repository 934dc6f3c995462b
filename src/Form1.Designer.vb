Imports Microsoft.VisualBasic.PowerPacks

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General Settings")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Global HW setting")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time and Date")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("WiFi Settings")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ethernet Settings")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("System Log")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Firmware Update")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Device Configuration", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7})
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(1st) RS232 / RS485")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(2nd) RS232 / RS485")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(1st) CAN")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(2nd) CAN")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IMU Settings")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ADC Settings")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("4..20mA / 0..10V")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Interfaces", New System.Windows.Forms.TreeNode() {TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15})
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Serial data (generic)")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CAN data (generic)")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Analog data (generic)")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IXDETIX R117 Logger")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DRARERIA Logger")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Digital I/O")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Data Processing", New System.Windows.Forms.TreeNode() {TreeNode17, TreeNode18, TreeNode19, TreeNode20, TreeNode21, TreeNode22})
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("USB Stick")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Network (IP)")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cloud Settings")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Data Endpoints", New System.Windows.Forms.TreeNode() {TreeNode24, TreeNode25, TreeNode26})
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("COM-Port")
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("About")
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("This Utility", New System.Windows.Forms.TreeNode() {TreeNode28, TreeNode29})
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Simple CMDs")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Device Control")
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Commands", New System.Windows.Forms.TreeNode() {TreeNode31, TreeNode32})
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Firmware Generator")
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lorsatec Intern", New System.Windows.Forms.TreeNode() {TreeNode34})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TreeView = New System.Windows.Forms.TreeView()
        Me.DefaultPanel = New System.Windows.Forms.Panel()
        Me.COMLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.stopscroll = New System.Windows.Forms.CheckBox()
        Me.ShellTimerTick = New System.Windows.Forms.Timer(Me.components)
        Me.ShellOut = New System.Windows.Forms.RichTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ShellFileTmer = New System.Windows.Forms.Timer(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Note = New System.Windows.Forms.Label()
        Me.IXDETIXHelp = New System.Windows.Forms.RichTextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeView
        '
        Me.TreeView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView.LineColor = System.Drawing.Color.White
        Me.TreeView.Location = New System.Drawing.Point(12, 38)
        Me.TreeView.Name = "TreeView"
        TreeNode1.Name = "GeneralSettings"
        TreeNode1.Text = "General Settings"
        TreeNode2.Name = "GlobalHWsetting"
        TreeNode2.Text = "Global HW setting"
        TreeNode3.Name = "TimeAndDate"
        TreeNode3.Text = "Time and Date"
        TreeNode4.Name = "WiFi Settings"
        TreeNode4.Text = "WiFi Settings"
        TreeNode5.Name = "Ethernet Settings"
        TreeNode5.Text = "Ethernet Settings"
        TreeNode6.Name = "System Log"
        TreeNode6.Text = "System Log"
        TreeNode7.Name = "Firmware Update"
        TreeNode7.Text = "Firmware Update"
        TreeNode8.Name = "Device Configuration"
        TreeNode8.Text = "Device Configuration"
        TreeNode9.Name = "(1st) RS232 / RS485"
        TreeNode9.Text = "(1st) RS232 / RS485"
        TreeNode10.Name = "(2nd) RS232 / RS485"
        TreeNode10.Text = "(2nd) RS232 / RS485"
        TreeNode11.Name = "(1st) CAN"
        TreeNode11.Text = "(1st) CAN"
        TreeNode12.Name = "(2nd) CAN"
        TreeNode12.Text = "(2nd) CAN"
        TreeNode13.Name = "IMU Settings"
        TreeNode13.Text = "IMU Settings"
        TreeNode14.Name = "ADC Settings"
        TreeNode14.Text = "ADC Settings"
        TreeNode15.Name = "4..20mA / 0..10V"
        TreeNode15.Text = "4..20mA / 0..10V"
        TreeNode16.Name = "Interfaces"
        TreeNode16.Text = "Interfaces"
        TreeNode17.Name = "Serial data (generic)"
        TreeNode17.Text = "Serial data (generic)"
        TreeNode18.Name = "CAN data (generic)"
        TreeNode18.Text = "CAN data (generic)"
        TreeNode19.Name = "Analog data (generic)"
        TreeNode19.Text = "Analog data (generic)"
        TreeNode20.Name = "IXDETIX R117 Logger"
        TreeNode20.Text = "IXDETIX R117 Logger"
        TreeNode21.Name = "DRARERIA Logger"
        TreeNode21.Text = "DRARERIA Logger"
        TreeNode22.Name = "Digital I/O"
        TreeNode22.Text = "Digital I/O"
        TreeNode23.Name = "Data Processing"
        TreeNode23.Text = "Data Processing"
        TreeNode24.Name = "USB Stick"
        TreeNode24.Text = "USB Stick"
        TreeNode25.Name = "Network(IP)"
        TreeNode25.Text = "Network (IP)"
        TreeNode26.Name = "Cloud Settings"
        TreeNode26.Text = "Cloud Settings"
        TreeNode27.Name = "Data Storage"
        TreeNode27.Text = "Data Endpoints"
        TreeNode28.Name = "COM-Port"
        TreeNode28.Text = "COM-Port"
        TreeNode29.Name = "About"
        TreeNode29.Text = "About"
        TreeNode30.Name = "This Utility"
        TreeNode30.Text = "This Utility"
        TreeNode31.Name = "Simple CMDs"
        TreeNode31.Text = "Simple CMDs"
        TreeNode32.Name = "Device Control"
        TreeNode32.Text = "Device Control"
        TreeNode33.Name = "Commands"
        TreeNode33.Text = "Commands"
        TreeNode34.Name = "Firmware Generator"
        TreeNode34.Text = "Firmware Generator"
        TreeNode35.Name = "Lorsatec Intern"
        TreeNode35.Text = "Lorsatec Intern"
        Me.TreeView.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode8, TreeNode16, TreeNode23, TreeNode27, TreeNode30, TreeNode33, TreeNode35})
        Me.TreeView.Size = New System.Drawing.Size(156, 492)
        Me.TreeView.TabIndex = 0
        '
        'DefaultPanel
        '
        Me.DefaultPanel.Location = New System.Drawing.Point(174, 12)
        Me.DefaultPanel.Name = "DefaultPanel"
        Me.DefaultPanel.Size = New System.Drawing.Size(401, 580)
        Me.DefaultPanel.TabIndex = 1
        '
        'COMLabel
        '
        Me.COMLabel.AutoSize = True
        Me.COMLabel.Location = New System.Drawing.Point(137, 602)
        Me.COMLabel.Name = "COMLabel"
        Me.COMLabel.Size = New System.Drawing.Size(31, 13)
        Me.COMLabel.TabIndex = 2
        Me.COMLabel.Text = "COM"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select:"
        '
        'stopscroll
        '
        Me.stopscroll.AutoSize = True
        Me.stopscroll.Location = New System.Drawing.Point(594, 598)
        Me.stopscroll.Name = "stopscroll"
        Me.stopscroll.Size = New System.Drawing.Size(122, 17)
        Me.stopscroll.TabIndex = 5
        Me.stopscroll.Text = "Stop scrolling to end"
        Me.stopscroll.UseVisualStyleBackColor = True
        '
        'ShellTimerTick
        '
        Me.ShellTimerTick.Enabled = True
        '
        'ShellOut
        '
        Me.ShellOut.Location = New System.Drawing.Point(594, 14)
        Me.ShellOut.MaxLength = 100000
        Me.ShellOut.Name = "ShellOut"
        Me.ShellOut.ReadOnly = True
        Me.ShellOut.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.ShellOut.Size = New System.Drawing.Size(689, 578)
        Me.ShellOut.TabIndex = 8
        Me.ShellOut.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1252, 599)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "<clr>"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(472, 596)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(103, 23)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "System News >>"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(590, 623)
        Me.ShapeContainer1.TabIndex = 11
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 12
        Me.LineShape1.X2 = 1281
        Me.LineShape1.Y1 = 593
        Me.LineShape1.Y2 = 593
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 601)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "PCv3.15"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(156, 26)
        Me.Panel1.TabIndex = 13
        '
        'ShellFileTmer
        '
        Me.ShellFileTmer.Enabled = True
        Me.ShellFileTmer.Interval = 1000
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(711, 594)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(103, 23)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "open log file"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(820, 594)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(103, 23)
        Me.Button3.TabIndex = 15
        Me.Button3.Text = "clear log file"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Note
        '
        Me.Note.AutoSize = True
        Me.Note.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Note.ForeColor = System.Drawing.Color.Red
        Me.Note.Location = New System.Drawing.Point(174, 602)
        Me.Note.Name = "Note"
        Me.Note.Size = New System.Drawing.Size(11, 13)
        Me.Note.TabIndex = 16
        Me.Note.Text = "."
        '
        'IXDETIXHelp
        '
        Me.IXDETIXHelp.Location = New System.Drawing.Point(657, 53)
        Me.IXDETIXHelp.MaxLength = 100000
        Me.IXDETIXHelp.Name = "IXDETIXHelp"
        Me.IXDETIXHelp.ReadOnly = True
        Me.IXDETIXHelp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.IXDETIXHelp.Size = New System.Drawing.Size(689, 578)
        Me.IXDETIXHelp.TabIndex = 17
        Me.IXDETIXHelp.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources._20140301_Logo
        Me.PictureBox1.InitialImage = My.Resources.Resources._20140301_Logo___längs
        Me.PictureBox1.Location = New System.Drawing.Point(12, 536)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(156, 56)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 623)
        Me.Controls.Add(Me.IXDETIXHelp)
        Me.Controls.Add(Me.Note)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ShellOut)
        Me.Controls.Add(Me.stopscroll)
        Me.Controls.Add(Me.COMLabel)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.DefaultPanel)
        Me.Controls.Add(Me.TreeView)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(606, 662)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(606, 662)
        Me.Name = "Form1"
        Me.Text = "Lorsatec 4.0 Companion"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TreeView As System.Windows.Forms.TreeView
    Friend WithEvents DefaultPanel As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents COMLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents stopscroll As System.Windows.Forms.CheckBox
    Friend WithEvents ShellTimerTick As System.Windows.Forms.Timer
    Friend WithEvents ShellOut As System.Windows.Forms.RichTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShellFileTmer As System.Windows.Forms.Timer
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Note As System.Windows.Forms.Label
    Friend WithEvents IXDETIXHelp As System.Windows.Forms.RichTextBox

End Class
