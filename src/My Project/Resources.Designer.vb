Namespace My.Resources

    'The images of Form1's browser buttons, read from My Project\Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ART.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property print() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("print"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _stop() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_stop"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property forward1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("forward1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property back() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("back"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btn_go() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btn_go"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
