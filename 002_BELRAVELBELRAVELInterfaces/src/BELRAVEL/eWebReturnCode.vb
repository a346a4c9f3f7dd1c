' Web outcome codes, numbered implicitly from Success = 0 to Ignored = 4.
Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
    Public Enum eWebReturnCode
        Success
        Fail301
        Fail404
        Fail410
        Ignored
    End Enum
End Namespace
