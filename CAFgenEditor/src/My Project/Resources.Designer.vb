Namespace My.Resources

    ''' <summary>The part's own resources (My Project/Resources.resx): the crests the forms show.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("CAFgenEditor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property brirovio_crest() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brirovio_crest"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property riba_crest() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("riba_crest"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
