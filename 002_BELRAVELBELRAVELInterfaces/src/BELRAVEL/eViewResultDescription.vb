' Byte-sized choice of what a result shows: description (0), specs (1) or both (2).
Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
    Public Enum eViewResultDescription As Byte
        Description = 0
        Specs = 1
        DescriptionAndSpec = 2
    End Enum
End Namespace
