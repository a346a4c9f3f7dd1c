Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
    ''' <summary>
    ''' Plugin positions numbered from None = 0. Head is 8, after AfterBody, so numeric order does
    ''' not follow page order.
    ''' </summary>
    Public Enum eWebsitePluginPosition
        None = 0
        BeforeBody
        BodyStart
        BodyEnd
        AfterBody
        SidemenuTop
        SidemenuBottom
        BelowAddToCart
        Head
    End Enum
End Namespace
