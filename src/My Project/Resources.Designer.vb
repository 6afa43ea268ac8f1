Namespace My.Resources

    ''' <summary>
    ''' The project's own resources, from My Project\Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ZalviBex.Pos.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property appicon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("appicon"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
