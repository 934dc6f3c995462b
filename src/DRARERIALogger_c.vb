''' <summary>
''' A settings panel that hands its read and write buttons, and being selected, to the IXDETIXLogger
''' of a Form1, and copies its protocol choice into that logger's ComboProt text.
''' </summary>
Public Class DRARERIALogger_c
    Inherits UserControl

    Public localCMD As COMPortConfig_c.BinaryCMD_s
    ''' <summary>
    ''' Set only by the constructor; the read and write paths go through it.
    ''' </summary>
    Private _form1 As Form1

    Public Sub New(form1 As Form1)
        InitializeComponent()
        _form1 = form1
    End Sub

    ''' <summary>
    ''' Reloads the settings on selection, the same call ReadConfig makes.
    ''' </summary>
    Public Sub FormSelected()
        _form1.IXDETIXLogger.Read_IXDETIX_1Settings()
    End Sub

    Private Sub ReadConfig_Click(sender As Object, e As EventArgs) Handles ReadConfig.Click
        _form1.IXDETIXLogger.Read_IXDETIX_1Settings()
    End Sub

    Private Sub TextLoggerID_TextChanged(sender As Object, e As EventArgs) Handles TextLoggerID.TextChanged

    End Sub

    Private Sub WriteConfig_Click(sender As Object, e As EventArgs) Handles WriteConfig.Click
        _form1.IXDETIXLogger.Write_IXDETIX_1Settings()
    End Sub

    Private Sub ComboProt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboProt.SelectedIndexChanged
        Form1.IXDETIXLogger.ComboProt.Text = ComboProt.Text

    End Sub

End Class
