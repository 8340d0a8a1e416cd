Namespace My.Resources

    ''' <summary>
    '''   The images of src/My/Resources.resx, looked up by name.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Form_tt() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Form_tt", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MouseOver() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MouseOver", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Shadow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Shadow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btn_close_bg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btn_close_bg", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btn_close_highlight() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btn_close_highlight", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btn_close_highlight_mask() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btn_close_highlight_mask", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btn_max_bg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btn_max_bg", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btn_max_highlight() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btn_max_highlight", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btn_max_highlight_mask() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btn_max_highlight_mask", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btn_mini_bg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btn_mini_bg", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btn_mini_highlight() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btn_mini_highlight", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btn_mini_highlight_mask() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btn_mini_highlight_mask", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fbx_bg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fbx_bg", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property register_btn_close() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("register_btn_close", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property register_btn_closefocus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("register_btn_closefocus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
