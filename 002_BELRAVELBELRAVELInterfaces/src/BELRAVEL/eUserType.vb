' Kinds of user, pinned to explicit numbers from None = 0 to Training = 5.
Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
    Public Enum eUserType
        None = 0
        Temporary = 1
        PartTime = 2
        FullTime = 3
        Consultant = 4
        Training = 5
    End Enum
End Namespace
