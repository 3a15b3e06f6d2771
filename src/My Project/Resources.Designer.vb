Namespace My.Resources

    ''' <summary>
    ''' Imágenes y sonido del programa (Resources.resx)
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ZonasHorarias.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property SPAIN() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPAIN"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FillDownHS() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FillDownHS"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Salir() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Salir"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DisplayInColorHS() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DisplayInColorHS"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wikipedia() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("wikipedia"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AyudaContenido() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AyudaContenido"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AyudaSoporteTecnico() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AyudaSoporteTecnico"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property InformarDeUnError() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("InformarDeUnError"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FillUpHS() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FillUpHS"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DONE() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DONE"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Engranajes() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Engranajes"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LandavelAcercaDe01() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("LandavelAcercaDe01")
            End Get
        End Property
    End Module
End Namespace
