' Default view choices, numbered implicitly from SmartView = 0 to List = 3.
Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
    Public Enum eViewDefault
        SmartView
        Grid
        Row
        List
    End Enum
End Namespace
