Namespace My.Resources

    'The strongly-typed resources of Resources.resx, in the form Visual Basic generates.
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("W7ABT.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property dev() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("dev"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dwm() As Byte()
            Get
                Return CType(ResourceManager.GetObject("dwm"), Byte())
            End Get
        End Property

        Friend ReadOnly Property udwm() As Byte()
            Get
                Return CType(ResourceManager.GetObject("udwm"), Byte())
            End Get
        End Property
    End Module
End Namespace
