''' <summary>
''' Settings panel for the first serial port. It works as RS232_2 does, on its own block
''' (CMD_SD2settings, CONFBLOCK_RS232_1), and also shows the IXDETIX logger's ID, start and end
''' characters and command times, which IXDETIXLogger_c fills from the logger block.
''' </summary>
Public Class RS232_1_c
    Inherits RS232_2

    Public Sub New(ByVal form1 As Form1)
        MyBase.New(form1)
        ' This call is required by the designer.
        InitializeComponent()
        SettingsType = form1.ComPortConfig.CMD_SD2settings
        BlockId = Form1.CONFBLOCK_RS232_1
    End Sub

    Public ReadOnly Property RS232_1_Panel As Panel
        Get
            Return RS232_2_Panel
        End Get
    End Property

    Public Sub Read_RS232_1Settings()
        Read_RS232_2Settings()
    End Sub

    Public Function AviRS232_1_Answer(ByRef CMD As COMPortConfig_c.BinaryCMD_s) As COMPortConfig_c.BinaryCMD_s
        Return AviRS232_2_Answer(CMD)
    End Function
End Class
