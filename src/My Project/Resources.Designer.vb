Namespace My.Resources

    ''' <summary>
    ''' Strongly-typed access to the images in Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property logo_about() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo_about"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tsslogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tsslogo"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
