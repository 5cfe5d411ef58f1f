' Strongly typed access to My/Resources.resx: the tile's option state icons (blank placeholder images).
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("DragButtonLib.v8.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Complete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Complete"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Incomplete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Incomplete"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
