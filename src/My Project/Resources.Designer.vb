Namespace My.Resources
    '''<summary>Strongly typed access to the images in Resources.resx.</summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("ixvizo.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property addhua0() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("addhua0"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property addhuo1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("addhuo1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bor4bg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bor4bg"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property exl() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exl"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gouyin() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gouyin"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hui1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("hui1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property huopin() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("huopin"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property images2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("images2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property images3() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("images3"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ixvizo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ixvizo"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property jinnian() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("jinnian"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property kehu() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("kehu"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property key() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("key"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property liucheng() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("liucheng"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property login() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("login"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ncaiwu() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ncaiwu"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setup() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setup"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property show() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("show"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property softimg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("softimg"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sx() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sx"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property yun() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("yun"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zc2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zc2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 白底() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("白底"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 货单icologo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("货单icologo"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
