Namespace My.Resources

    'The status pictures of the slot grid, read from Resources.resx.
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("FileMyster.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property empty() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("empty"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property syncing() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("syncing"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tick() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tick"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Fail() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Fail"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
