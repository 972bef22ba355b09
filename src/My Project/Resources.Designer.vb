Namespace My.Resources

    'The program's images and sounds, read from Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("CalreRo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CircularCloseButton() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CircularCloseButton"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CountDownSounds() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("CountDownSounds")
            End Get
        End Property
    End Module

End Namespace
