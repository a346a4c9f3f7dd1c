Namespace My.Resources

    ''' <summary>
    '''  The program's images, read from Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("elraRen.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property _next() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_next", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property account_info() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("account_info", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_down", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BELRAVEL_Login() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BELRAVEL_Login", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BELRAVEL_Login_C() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BELRAVEL_Login_C", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BELRAVEL_Update2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BELRAVEL_Update2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Connection() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Connection", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cross() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cross", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cross2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cross2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dialog_error() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("dialog_error", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property information() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("information", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock_edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock_edit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Password() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Password", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property previous() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("previous", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property remove() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("remove", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property section_bullet() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("section_bullet", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property section_bullet_red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("section_bullet_red", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property star_yellow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("star_yellow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property step1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("step1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property step1_gray() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("step1_gray", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property step2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("step2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property step2_gray() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("step2_gray", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property step3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("step3", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property step3_gray() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("step3_gray", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property step4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("step4", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property step4_gray() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("step4_gray", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property verify() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("verify", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
