' Outcome of an email check, stored as a Byte: Fail = 0, CatchAll = 1, Success = 2.
Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
    Public Enum eValidateEmailResult As Byte
        Fail = 0
        CatchAll = 1
        Success = 2
    End Enum
End Namespace
