''' <summary>
''' Declares one marketplace exclude filter: type, condition, string value and owning marketplace
''' id.
''' </summary>
Public Interface IMarketplaceExcludeFilter
    Inherits ISingleBase

    Property ID() As Integer
    Property FilterType() As eMarketplaceExcludeFilterType
    Property Condition() As eMarketplaceExcludeFilterCondition
    Property Value() As String
    Property MarketplaceID() As Integer

End Interface
