' The strongly typed resources of ZentaLio (My.Resources), over "My Project/Resources.resx".
Namespace My.Resources
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ZentaLio.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property guidance_txt() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("guidance_txt"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property support_txt() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("support_txt"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
