Imports BELRAVEL

Namespace Business
    ''' <summary>
    ''' The client's tracked item: WCFData's status tracking, plus the phone rule callable on the type.
    ''' </summary>
    <Serializable()> _
    Public MustInherit Class SingleBase
        Inherits WCFData.SingleBase

        ''' <summary>
        ''' WCFData's rule (empty passes, else at least three distinct characters), reached through an item.
        ''' </summary>
        Public Shared Shadows Function ValidatePhoneNumber(ByVal Phone As String) As Boolean
            Return CType(New Marketplace.MarketplaceSupplier, ISingleBase).ValidatePhoneNumber(Phone)
        End Function
    End Class
End Namespace
