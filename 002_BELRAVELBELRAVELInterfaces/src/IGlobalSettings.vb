''' -----------------------------------------------------------------------------
''' <summary>
''' 	Configuration data for whole database. It reads data only (no dirty).
''' </summary>
''' -----------------------------------------------------------------------------
Public Interface IGlobalSettings

    ''' <summary>
    ''' Every member is read-only except FraudChecksMade, and RegeneratePublicPassword is the only
    ''' method, so callers can change nothing through this interface apart from those two.
    ''' </summary>
    ReadOnly Property StoreID() As String
    ReadOnly Property DnnID() As Integer
    ReadOnly Property PublicStoreID() As String
    ReadOnly Property PublicPassword() As String

    ReadOnly Property CreditCardAuthorization() As ICreditCardAuthorization
    ReadOnly Property ShippingSettings() As IShippingSettings


    ''' <summary>
    ''' These plan switches are plain Booleans; adding one means adding a member here and
    ''' implementing it in every implementing class, since VB requires each interface member to be
    ''' implemented.
    ''' </summary>
    ReadOnly Property AllowAutomotive() As Boolean
    ReadOnly Property AllowWheels() As Boolean
    ReadOnly Property AllowTires() As Boolean
    ReadOnly Property AllowAuctions() As Boolean
    ReadOnly Property AllowFloorAisle() As Boolean
    ReadOnly Property AllowLiveInvenotry() As Boolean
    ReadOnly Property AllowListAllParts() As Boolean
    ReadOnly Property AllowFilters() As Boolean
    ReadOnly Property AllowSEOTool() As Boolean
    ''' <summary>
    ''' These are numeric limits rather than switches; AttachmentBytesLimit is a Double, so it can
    ''' hold sizes above 2,147,483,647, the Integer maximum that NumberOfProductsAllowed is bound
    ''' by.
    ''' </summary>
    ReadOnly Property NumberOfProductsAllowed() As Integer
    ReadOnly Property AttachmentBytesLimit() As Double
    ReadOnly Property AllowProductExport() As Boolean
    ReadOnly Property AllowProductExportACES() As Boolean
    ReadOnly Property AllowArticleExport() As Boolean
    ReadOnly Property AllowWholesale() As Boolean
    ReadOnly Property AllowLinkExport() As Boolean
    ReadOnly Property AllowLinkImport() As Boolean
    ReadOnly Property AllowClickToCall() As Boolean
    ReadOnly Property SSLenabled() As Boolean
    ReadOnly Property UniqueSSL() As Boolean
    ReadOnly Property AllowCustomerExport() As Boolean
    ReadOnly Property AllowDataMapExport() As Boolean
    ReadOnly Property AllowDataMapRules() As Boolean
    ReadOnly Property AllowDataFeedCreation() As Boolean
    ReadOnly Property AllowSearchAutoComplete() As Boolean
    ReadOnly Property AllowMarketplaceEbay() As Boolean
    ReadOnly Property AllowMarketplaceGoogle() As Boolean
    ReadOnly Property AllowMarketplaceTheFind() As Boolean
    ReadOnly Property AllowMarketplaceAmazon() As Boolean
    ReadOnly Property AllowMarketplaceCraigList() As Boolean
    ReadOnly Property AllowMarketplaceOverstock() As Boolean
    ReadOnly Property AllowMarketplaceIOffer() As Boolean
    ReadOnly Property AllowMarketplaceDropShipDesign() As Boolean
    ReadOnly Property AllowMarketplaceBing() As Boolean
    ReadOnly Property AllowAPSControl() As Boolean
    ReadOnly Property AllowFroogleDuplication() As Boolean
    ReadOnly Property AllowUPSshipping() As Boolean

    ''' <summary>
    ''' This is an enum rather than a Boolean, so it picks one value of eGoogleAdsType instead of
    ''' switching a single feature on or off.
    ''' </summary>
    ReadOnly Property GoogleAdsType() As eGoogleAdsType

    ReadOnly Property AdsHomepage() As Boolean
    ReadOnly Property AdsCategory() As Boolean
    ReadOnly Property AdsProduct() As Boolean
    ReadOnly Property AdsAmazonStoreLink() As Boolean

    ReadOnly Property ShowHomeBanner() As Boolean

    ''' <summary>
    ''' These location strings come back as stored, and the contract doesn't say whether they end
    ''' with a separator, so code that joins paths shouldn't assume either way.
    ''' </summary>
    ReadOnly Property AttachmentFolder() As String
    ReadOnly Property EmailContentPath() As String
    ReadOnly Property ReportFolder() As String
    ReadOnly Property ProductFolder() As String
    ReadOnly Property HTMLEditorURL() As String
    ReadOnly Property ImagesURL() As String
    ReadOnly Property FooterLine() As String
    ReadOnly Property FooterLine2() As String
    ReadOnly Property ParnterLinks() As String
    ReadOnly Property eFaxUsername() As String

    ReadOnly Property WebsiteURL() As String
    ReadOnly Property WebsiteID() As Integer
    ReadOnly Property IsFrozen() As Boolean

    ReadOnly Property ftpServer() As String
    ReadOnly Property ftpUsername() As String
    ReadOnly Property ftpPassword() As String
    ReadOnly Property ftpFolder() As String

    ReadOnly Property ShowProdSearchInArticles() As Boolean
    ReadOnly Property ShowShoppingCart() As Boolean
    ReadOnly Property ForcePriceQuote() As Boolean
    ReadOnly Property AllowAdSense() As Boolean

    ReadOnly Property SideLinks() As String

    ''' <summary>
    ''' CustomSearchKeywordsAllowed and LocalSEORegions are counts, not switches.
    ''' </summary>
    ReadOnly Property CustomSearchKeywordsAllowed() As Integer
    ReadOnly Property AllowCrawlerURLSubmission() As Boolean
    ''' <summary>
    ''' This is the one settable property, so a count can be written back through this interface
    ''' while every other value stays read-only.
    ''' </summary>
    Property FraudChecksMade() As Integer
    ReadOnly Property AllowFraudCheck() As Boolean
    ReadOnly Property AllowACESModification() As Boolean
    ReadOnly Property AllowKeywordMonitorWebsites() As Boolean
    ReadOnly Property AllowInventoryFeedInterval() As Boolean
    ReadOnly Property AllowArticleFeed() As Boolean
    ReadOnly Property LocalSEORegions() As Integer
    ReadOnly Property AllowMarketingResearch() As Boolean
    ReadOnly Property AdvancedAnalytics() As Boolean

    ''' <summary>
    ''' The plan level is an Integer and StoreType is an enum; IsSupportVehicles and IsSupportWheels
    ''' are separate members from AllowAutomotive and AllowWheels, so each can be read on its own.
    ''' </summary>
    ReadOnly Property TemplatePlanLevel() As Integer
    ReadOnly Property StoreType() As eStoreType
    ReadOnly Property IsSupportVehicles() As Boolean
    ReadOnly Property IsSupportWheels() As Boolean

    ReadOnly Property IsMobileAllowed() As Boolean
    ''' <summary>
    ''' If an implementation backs these members with plain fields, an unloaded object reads False
    ''' and 0, which look like real settings; IsLoaded tells the two apart.
    ''' </summary>
    ReadOnly Property IsLoaded() As Boolean

    ''' <summary>
    ''' Returns the new value as a String, since PublicPassword itself has no setter.
    ''' </summary>
    Function RegeneratePublicPassword() As String
End Interface
