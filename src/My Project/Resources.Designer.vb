Namespace My.Resources
    ' The images of My Project/Resources.resx.
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("SaveSession.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property de() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("de"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property es() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("es"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gb() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gb"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
