Namespace My.Resources

    ''' <summary>
    ''' Typed access to My Project\Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Tallavo._0___Companion.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _20140301_Logo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_20140301_Logo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _20140301_Logo___längs() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_20140301_Logo___längs"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
