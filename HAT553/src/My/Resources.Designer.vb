Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  强类型资源类：页面和指示灯用的图片（占位的纯色小图）
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("HAT553.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property c1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("c1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("c2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Gray_ULight() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Gray_ULight", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LED亮() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LED亮", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 开关_合() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("开关_合", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 开关_断() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("开关_断", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _man() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_man", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _man_click() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_man_click", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _auto() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_auto", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _auto_click() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_auto_click", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _reset() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_reset", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _reset_click() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_reset_click", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("L1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("L2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Lx1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Lx1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Lx2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Lx2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Lx3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Lx3", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Lx4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Lx4", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
