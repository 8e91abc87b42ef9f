' Strongly typed access to My Project\Resources.resx, as the resource designer writes it.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("ChordsPictureMaker.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property O() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("O"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cross() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cross"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Filled() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Filled"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Frets_6() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Frets_6"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property frets_4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("frets_4"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
