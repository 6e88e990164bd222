Namespace My.Resources

    ''' <summary>
    ''' The program's images, read from Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("UMP.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property media_play() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("media_play"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property media_play_dis() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("media_play_dis"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property media_pause48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("media_pause48"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property media_stop() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("media_stop"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property media_stop_dis() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("media_stop_dis"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property media_next() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("media_next"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property media_next_dis() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("media_next_dis"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property media_prev() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("media_prev"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property media_prev_dis() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("media_prev_dis"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property refresh() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("refresh"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property refreshDis() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("refreshDis"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property repeat() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("repeat"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property X() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("X"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property trash24() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("trash24"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cart3() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cart3"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Info() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Info"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property config() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("config"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property favorite() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("favorite"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property filter() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("filter"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property find() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("find"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property library24() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("library24"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property proceed_to_checkout_Smaller() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("proceed_to_checkout_Smaller"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NoImage() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NoImage"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
