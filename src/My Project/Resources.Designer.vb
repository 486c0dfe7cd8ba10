Namespace My.Resources

    ''' <summary>
    ''' The program's images and strings.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Teldalor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Button_OK() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_OK"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_OK_Enter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_OK_Enter"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_OK_Select() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_OK_Select"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
