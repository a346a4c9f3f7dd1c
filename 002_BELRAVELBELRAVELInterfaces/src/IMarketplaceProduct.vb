' Describes one product as offered on a marketplace: the underlying IProduct, price adjustments,
' quantities, listing text, per-service listing settings and the vehicle applications attached to
' it. It inherits ISingleBaseValidator and points back to its owning IMarketplace through
' ParentMarketplace. Applications change only through the add, remove, refresh and reset members.
' Separate read-only views expose the attached and the available applications.
Imports BELRAVEL.LegacyEnums
Imports BELRAVEL.CartEnums

Public Interface IMarketplaceProduct
    Inherits ISingleBaseValidator

    ReadOnly Property Product() As IProduct

    Property HandlingCharge() As Double
    Property PriceChange() As Double
    Property PriceChangeDollar() As Boolean

    Property Qty() As Integer
    Property SetQty() As Integer

    Property ID() As Integer

    Property ParentMarketplace() As IMarketplace

    Property CostWdLevelID() As Integer
    Property EbayProductConditionID() As Integer
    Property EbayProductConditionDescription() As String
    Property UpdateDate() As Date
    Property BidCost() As Double
    Property FreeShipping() As Boolean
    Property MarketPlaceStatus() As eMarketplaceProdStatus
    Property AuctionTitle() As String
    Property AuctionTitleVehicle() As eAuctionTitleVehicle
    Property AuctionTitleIncludePartNum() As Boolean
    Property AuctionSubTitle() As String
    Property AuctionUseSubTitle() As Boolean
    Property AuctionImage() As String
    Property IncludeOptionImage() As Boolean
    Property AuctionCategory() As String
    Property AuctionEbayStoreCategory() As String
    Property AuctionEbayDuration() As Integer
    Property AuctionEbayListingFormat() As Integer
    Property AuctionEbayBuyNow() As Boolean
    Property AuctionEbayBuyNowPriceRule() As eEbayBuyNowPriceRule
    Property AuctionEbayBestOfferDiscount() As Integer
    Property AuctionEbayAcceptOfferDiscount() As Integer
    Property AuctionAmazonBullet1() As String
    Property AuctionAmazonBullet2() As String
    Property AuctionAmazonBullet3() As String
    Property AuctionAmazonBullet4() As String
    Property AuctionAmazonBullet5() As String
    Property AuctionDescription() As String
    Property AuctionAdditionalInfo() As String

    Property IncludeShippingIntoPrice() As Boolean

    Property OptionChoice() As IProductOptionChoice

    Property WheelChoice() As IProductWheel
    Property TireChoice() As IProductTire

    Property Duplication() As Int32
    Property Filter() As Int32

    ReadOnly Property IsAuctionDefaultSet() As Boolean
    ''' <summary>
    ''' SetAuctionDefaults is paired with the read-only IsAuctionDefaultSet flag above it.
    ''' </summary>
    Sub SetAuctionDefaults()

    ReadOnly Property AppliationsCount() As Integer
    ReadOnly Property Appliations() As IMarketplaceApplication()
    ReadOnly Property AvailableApplications() As IMarketplaceApplication()
    ReadOnly Property ContainsCarApplications() As Boolean
    ''' <summary>
    ''' There are two AddApplication overloads. One builds an entry from a car application and an
    ''' option choice, and the other takes an existing IMarketplaceApplication. Both return an
    ''' IMarketplaceApplication that the caller can keep.
    ''' </summary>
    Function AddApplication(ByVal Car As IProductCarApp, ByVal Choice As IProductOptionChoice) As IMarketplaceApplication
    Function AddApplication(ByVal App As IMarketplaceApplication) As IMarketplaceApplication

    Sub RemoveApplication(ByVal App As IMarketplaceApplication)
    Sub RefreshApplications()
    Sub ResetApplications()

    ''' <summary>
    ''' The whole set comes back as an untyped ArrayList, while the indexed property below answers
    ''' for one eProductCarRestriction value at a time.
    ''' </summary>
    ReadOnly Property ApplicationRestrictions() As ArrayList
    ReadOnly Property IsApplicationRestrictionIncluded(ByVal Type As eProductCarRestriction) As Boolean

    ''' <summary>
    ''' CopyFrom reports its outcome as a Boolean, so callers must check the result.
    ''' </summary>
    Function CopyFrom(ByVal Source As IMarketplaceProduct) As Boolean

    ''' <summary>
    ''' Takes a title template and a description template as strings and returns a single string.
    ''' </summary>
    Function GetPreview(ByVal tplTitle As String, tplDescription As String) As String

    Property EbayGlobalShipping() As Boolean
    Property EbayGlobalShippingOverride() As Boolean

#Region " Errors "

#End Region


End Interface
