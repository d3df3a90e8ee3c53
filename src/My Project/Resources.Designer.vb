Namespace My.Resources
    ' The project's images, from Resources.resx.
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("PooQOnly.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property setup1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setup1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sound1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sound1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property vuMeter1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("vuMeter1"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
