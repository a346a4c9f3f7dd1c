' Byte-sized plugin target: None = 0, All = 1, Desktop = 2, Mobile = 3.
Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
    Public Enum eWebsitePluginVersion As Byte
        None
        All
        Desktop
        Mobile
    End Enum
End Namespace
