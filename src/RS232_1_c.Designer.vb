<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RS232_1_c
    Inherits RS232_2

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LoggerGroup = New System.Windows.Forms.GroupBox()
        Me.CMDText = New System.Windows.Forms.TextBox()
        Me.LabelCMDText = New System.Windows.Forms.Label()
        Me.BridetixStartChar = New System.Windows.Forms.TextBox()
        Me.LabelBridetixStartChar = New System.Windows.Forms.Label()
        Me.BridetixEndChar = New System.Windows.Forms.TextBox()
        Me.LabelBridetixEndChar = New System.Windows.Forms.Label()
        Me.CMDtime = New System.Windows.Forms.TextBox()
        Me.LabelCMDtime = New System.Windows.Forms.Label()
        Me.FirstCMDTime = New System.Windows.Forms.TextBox()
        Me.LabelFirstCMDTime = New System.Windows.Forms.Label()
        Me.CMDTextCR = New System.Windows.Forms.CheckBox()
        Me.CMDTextLF = New System.Windows.Forms.CheckBox()
        Me.LoggerGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'LoggerGroup
        '
        Me.LoggerGroup.Controls.Add(Me.LabelCMDText)
        Me.LoggerGroup.Controls.Add(Me.CMDText)
        Me.LoggerGroup.Controls.Add(Me.LabelBridetixStartChar)
        Me.LoggerGroup.Controls.Add(Me.BridetixStartChar)
        Me.LoggerGroup.Controls.Add(Me.LabelBridetixEndChar)
        Me.LoggerGroup.Controls.Add(Me.BridetixEndChar)
        Me.LoggerGroup.Controls.Add(Me.LabelCMDtime)
        Me.LoggerGroup.Controls.Add(Me.CMDtime)
        Me.LoggerGroup.Controls.Add(Me.LabelFirstCMDTime)
        Me.LoggerGroup.Controls.Add(Me.FirstCMDTime)
        Me.LoggerGroup.Controls.Add(Me.CMDTextCR)
        Me.LoggerGroup.Controls.Add(Me.CMDTextLF)
        Me.LoggerGroup.Location = New System.Drawing.Point(212, 40)
        Me.LoggerGroup.Name = "LoggerGroup"
        Me.LoggerGroup.Size = New System.Drawing.Size(165, 165)
        Me.LoggerGroup.TabStop = False
        Me.LoggerGroup.Text = "IXDETIX logger"
        '
        'LabelCMDText
        '
        Me.LabelCMDText.AutoSize = True
        Me.LabelCMDText.Location = New System.Drawing.Point(6, 21)
        Me.LabelCMDText.Name = "LabelCMDText"
        Me.LabelCMDText.Text = "ID"
        '
        'CMDText
        '
        Me.CMDText.Location = New System.Drawing.Point(94, 18)
        Me.CMDText.Name = "CMDText"
        Me.CMDText.Size = New System.Drawing.Size(65, 20)
        '
        'LabelBridetixStartChar
        '
        Me.LabelBridetixStartChar.AutoSize = True
        Me.LabelBridetixStartChar.Location = New System.Drawing.Point(6, 69)
        Me.LabelBridetixStartChar.Name = "LabelBridetixStartChar"
        Me.LabelBridetixStartChar.Text = "Start chars"
        '
        'BridetixStartChar
        '
        Me.BridetixStartChar.Location = New System.Drawing.Point(94, 66)
        Me.BridetixStartChar.Name = "BridetixStartChar"
        Me.BridetixStartChar.Size = New System.Drawing.Size(65, 20)
        '
        'LabelBridetixEndChar
        '
        Me.LabelBridetixEndChar.AutoSize = True
        Me.LabelBridetixEndChar.Location = New System.Drawing.Point(6, 93)
        Me.LabelBridetixEndChar.Name = "LabelBridetixEndChar"
        Me.LabelBridetixEndChar.Text = "End chars"
        '
        'BridetixEndChar
        '
        Me.BridetixEndChar.Location = New System.Drawing.Point(94, 90)
        Me.BridetixEndChar.Name = "BridetixEndChar"
        Me.BridetixEndChar.Size = New System.Drawing.Size(65, 20)
        '
        'LabelCMDtime
        '
        Me.LabelCMDtime.AutoSize = True
        Me.LabelCMDtime.Location = New System.Drawing.Point(6, 117)
        Me.LabelCMDtime.Name = "LabelCMDtime"
        Me.LabelCMDtime.Text = "CMD time"
        '
        'CMDtime
        '
        Me.CMDtime.Location = New System.Drawing.Point(94, 114)
        Me.CMDtime.Name = "CMDtime"
        Me.CMDtime.Size = New System.Drawing.Size(65, 20)
        '
        'LabelFirstCMDTime
        '
        Me.LabelFirstCMDTime.AutoSize = True
        Me.LabelFirstCMDTime.Location = New System.Drawing.Point(6, 141)
        Me.LabelFirstCMDTime.Name = "LabelFirstCMDTime"
        Me.LabelFirstCMDTime.Text = "First CMD time"
        '
        'FirstCMDTime
        '
        Me.FirstCMDTime.Location = New System.Drawing.Point(94, 138)
        Me.FirstCMDTime.Name = "FirstCMDTime"
        Me.FirstCMDTime.Size = New System.Drawing.Size(65, 20)
        '
        'CMDTextCR
        '
        Me.CMDTextCR.AutoSize = True
        Me.CMDTextCR.Location = New System.Drawing.Point(94, 42)
        Me.CMDTextCR.Name = "CMDTextCR"
        Me.CMDTextCR.Text = "CR"
        '
        'CMDTextLF
        '
        Me.CMDTextLF.AutoSize = True
        Me.CMDTextLF.Location = New System.Drawing.Point(130, 42)
        Me.CMDTextLF.Name = "CMDTextLF"
        Me.CMDTextLF.Text = "LF"
        '
        'RS232_1_c
        '
        Me.RS232_2_Panel.Controls.Add(Me.LoggerGroup)
        Me.headline.Text = "1st RS232 - Settings"
        Me.Name = "RS232_1_c"
        Me.LoggerGroup.ResumeLayout(False)
        Me.LoggerGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LoggerGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CMDText As System.Windows.Forms.TextBox
    Friend WithEvents LabelCMDText As System.Windows.Forms.Label
    Friend WithEvents BridetixStartChar As System.Windows.Forms.TextBox
    Friend WithEvents LabelBridetixStartChar As System.Windows.Forms.Label
    Friend WithEvents BridetixEndChar As System.Windows.Forms.TextBox
    Friend WithEvents LabelBridetixEndChar As System.Windows.Forms.Label
    Friend WithEvents CMDtime As System.Windows.Forms.TextBox
    Friend WithEvents LabelCMDtime As System.Windows.Forms.Label
    Friend WithEvents FirstCMDTime As System.Windows.Forms.TextBox
    Friend WithEvents LabelFirstCMDTime As System.Windows.Forms.Label
    Friend WithEvents CMDTextCR As System.Windows.Forms.CheckBox
    Friend WithEvents CMDTextLF As System.Windows.Forms.CheckBox
End Class
