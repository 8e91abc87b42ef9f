' Strongly typed access to My Project\Resources.resx, as the resource designer writes it.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("LyricsEditor.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Start_lang() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Start_lang"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Stop_lang() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Stop_lang"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pause_lang() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pause_lang"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Restart_lang() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Restart_lang"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Knop_min_10_sec() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Knop_min_10_sec"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Knop_Plus_10_sec() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Knop_Plus_10_sec"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _Return() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Return"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
