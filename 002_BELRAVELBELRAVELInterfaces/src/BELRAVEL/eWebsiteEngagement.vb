' Website engagement kinds. Unknown is 0 and each later member counts up by one, ending at
' CompanySearch = 24.
Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
    Public Enum eWebsiteEngagement
        Unknown = 0
        LongDuration
        Duration
        ShortDuration
        ManyPageviews
        Pageviews
        ReturnedVisitor
        LongBrowseSearchResult
        BrowseSearchResult
        ''' <summary>
        ''' BrowseProduct (9) and BrowseProducts (15) are separate members with distinct values, so
        ''' take care which one you pick.
        ''' </summary>
        BrowseProduct
        OrderPlaced
        QuoteRequest
        CouponUsed
        AddedToCart
        ShippingEstimate
        BrowseProducts
        LoggedIn
        BrowseSpecials
        OrderAbandon
        Contact
        BrowseContact
        EngageImage
        EngageChoices
        EngageDescription
        CompanySearch
    End Enum
End Namespace
