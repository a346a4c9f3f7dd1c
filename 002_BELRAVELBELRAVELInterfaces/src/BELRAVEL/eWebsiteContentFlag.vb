' Website content flags. None is 0 and each later member counts up by one, ending at
' RegistrationError = 21.
Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
    Public Enum eWebsiteContentFlag
        ''' <summary>
        ''' These values are not powers of two, so they can't be combined as bit flags: Price (2) Or
        ''' PoorProductSelection (1) gives 3, which is PoorSalesCopy.
        ''' </summary>
        None = 0
        PoorProductSelection
        Price
        PoorSalesCopy
        AbandonedCart
        AbandonedCartAfterShipping
        AbandonedRegistration
        AbandonedCheckoutStep1
        AbandonedCheckoutStep2
        AbandonedCheckoutStep3
        AbandonedCheckout
        WindowShopping
        TriedtoContact
        BouncedonHomepage
        BouncedonCategory
        BouncedonProduct
        BouncedonOther
        MissingInventory
        MultipleLogins
        MultipleCheckouts
        Dashboard
        RegistrationError
    End Enum
End Namespace
