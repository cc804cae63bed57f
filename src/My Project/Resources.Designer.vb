Namespace My.Resources

    'The project's resources, read from Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Priroria.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        'The image of btnSwapLang.
        Friend ReadOnly Property swap_62_457876() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("swap_62_457876"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
