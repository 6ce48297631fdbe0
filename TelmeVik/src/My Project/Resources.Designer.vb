' The strongly typed resources of TelmeVik (My.Resources), over "My Project/Resources.resx".
Namespace My.Resources
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("TelmeVik.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property RightArrow1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RightArrow1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NoArrow() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NoArrow"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SplashScreen() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SplashScreen"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
