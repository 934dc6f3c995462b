<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Peripherals_c
    Inherits System.Windows.Forms.UserControl

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        PeripheralPanel = New Panel()
        SuspendLayout()
        ' 
        ' PeripheralPanel
        ' 
        PeripheralPanel.Location = New Point(20, 12)
        PeripheralPanel.Name = "PeripheralPanel"
        PeripheralPanel.Size = New Size(445, 586)
        PeripheralPanel.TabIndex = 0
        ' 
        ' Peripherals
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(PeripheralPanel)
        Name = "Peripherals"
        Size = New Size(494, 625)
        ResumeLayout(False)
    End Sub
    Friend WithEvents PeripheralPanel As Panel

End Class
