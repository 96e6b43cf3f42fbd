Namespace My.Resources
    'Strongly typed access to My Project\Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("HP2GUI.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        'The save preview shown while a slot has no Save0.bmp.
        Friend ReadOnly Property HP2GUIImageLowRes() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("HP2GUIImageLowRes"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
