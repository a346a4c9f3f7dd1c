' Weight units numbered implicitly: None = 0, Lb = 1, Km = 2.
Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
    Public Enum eWeightUnit
        None
        Lb
        Km
    End Enum
End Namespace
