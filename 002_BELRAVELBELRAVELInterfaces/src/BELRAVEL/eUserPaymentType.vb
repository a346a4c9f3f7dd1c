' Payment methods a user can have, each pinned to an explicit number from None = 0 to 11, so
' stored values don't depend on member order.
Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
    Public Enum eUserPaymentType
        None = 0
        ACH = 1
        PayPal = 2
        oDesk = 3
        WesternUnion = 4
        Cash = 5
        Check = 6
        BankTransfer = 7
        CreditCard = 8
        ChaseQuickPay = 9
        Payoneer = 10
        BitCoin = 11
    End Enum
End Namespace
