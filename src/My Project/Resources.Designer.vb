'------------------------------------------------------------------------------
' Strongly typed access to the images in Resources.resx.
'------------------------------------------------------------------------------
Namespace My.Resources
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("PrireVel.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _1save() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_1save"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1update() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_1update"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_1delete"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1cancel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_1cancel"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo_with_words() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo_with_words"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property helpicon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("helpicon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property border() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("border"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PINKbackground() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PINKbackground"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MenuText() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MenuText"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
