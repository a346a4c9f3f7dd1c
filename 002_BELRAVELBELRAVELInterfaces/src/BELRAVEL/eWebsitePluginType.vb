' Plugin kinds, numbered implicitly from None = 0 to PopupBox = 4.
Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
    Public Enum eWebsitePluginType
        None
        CSS
        Javascript
        HTML
        PopupBox
    End Enum
End Namespace
