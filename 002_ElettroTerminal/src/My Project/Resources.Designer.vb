Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ElettroTerminal.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _002() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_002"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _005() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_005"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
