' Wireless carriers numbered implicitly from None = 0 up to 17, so inserting a member mid-list
' shifts every later stored value.
Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
    Public Enum eWirelessCarrier
        None
        ATT
        Verizon
        AllTel
        Sprint
        TMobile
        VirginMobile
        O2
        Orange
        USCellular
        Powertel
        MetroPCS
        BoostMobile
        CenternnialWireless
        Cricket
        MobiPCS
        Rogers
        SouthernLinc
    End Enum
End Namespace
