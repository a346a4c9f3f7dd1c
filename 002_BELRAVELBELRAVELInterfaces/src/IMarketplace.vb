' Declares one sales marketplace: its product set, feed file format, FTP upload, update schedule,
' statistics and sync actions, plus channel-specific settings. Products are added as IProduct and
' read back as IMarketplaceProduct, and feed generation reports through
' FeedGenerationStatusChanged and FeedGenerationError and can be stopped with
' CancelFeedGeneration. Exclude filters, suppliers and submitted products hang off the same
' object, which can Clone itself and move products in from another marketplace.
Imports System.Collections.Generic

Public Interface IMarketplace
    Inherits ISingleBase

    ReadOnly Property Service() As Integer
    ''' <summary>
    ''' Products is read-only and typed IMarketplaceProduct, while AddProducts and AddProduct take
    ''' IProduct, so the added type and the read type differ.
    ''' </summary>
    ReadOnly Property Products() As IMarketplaceProduct()
    ReadOnly Property IsProductsLoaded() As Boolean
    Function LoadProducts() As Boolean
    ReadOnly Property ProductCount() As Integer
    ReadOnly Property Product(ByVal ID As Integer) As IMarketplaceProduct
    ''' <summary>
    ''' AddProducts takes an array and AddProduct a single item; RemoveProduct takes the
    ''' IMarketplaceProduct type instead.
    ''' </summary>
    Sub AddProducts(ByVal Prods() As IProduct)
    Sub AddProduct(ByVal Prod As IProduct)
    Sub ClearProducts()
    ''' <summary>
    ''' AllProductsValid and AllProductsReady are read-only Booleans over the current product set.
    ''' </summary>
    ReadOnly Property AllProductsValid() As Boolean
    ReadOnly Property AllProductsReady() As Boolean
    Sub RemoveProduct(ByVal Prod As IMarketplaceProduct)
    ''' <summary>
    ''' AvailableTemplates takes a folder path and returns an array; LoadTemplate takes a single
    ''' file name.
    ''' </summary>
    Function AvailableTemplates(ByVal Path As String) As IMarketplaceTemplate()
    Function LoadTemplate(ByVal Filename As String) As IMarketplaceTemplate

    ReadOnly Property FeedExportFolder() As String
    ReadOnly Property FeedTemplate() As IMarketplaceTemplate

    ''' <summary>
    ''' The header, extension and separators are read-only, while FeedFileName and ItemsPerFile
    ''' below are settable.
    ''' </summary>
    ReadOnly Property FeedHeader() As String
    ReadOnly Property FeedExtention() As String
    ReadOnly Property FeedValueSeparator() As String
    ReadOnly Property FeedEntitySeparator() As String
    ReadOnly Property ColumnsCount() As Integer
    Property FeedFileName() As String
    Property ItemsPerFile() As Integer

    'File Generationreporting
    Sub CancelFeedGeneration()

    ''' <summary>
    ''' Reports the current product with two progress counts, one for products and one for
    ''' applications.
    ''' </summary>
    Event FeedGenerationStatusChanged(ByVal Product As IMarketplaceProduct, ByVal CompletedProducts As Integer, ByVal CompletedApplications As Integer)
    ''' <summary>
    ''' Errors arrive as a plain message string, not as an exception object.
    ''' </summary>
    Event FeedGenerationError(ByVal Message As String)

    Property ID() As Int32
    Property Name() As String

    Property FTPServer() As String
    Property FTPUsername() As String
    Property FTPPassword() As String


    ''' <summary>
    ''' Separate timestamps are kept for full and inventory generation, matching the InventoryOnly
    ''' flag.
    ''' </summary>
    Property LastGenerateDate() As DateTime
    Property LastInvGenerateDate() As DateTime

    Property UpdateDate() As DateTime
    ReadOnly Property ProdUpdateDate() As DateTime
    Property InventoryOnly() As Boolean
    ''' <summary>
    ''' UpdateInterval and ForceUpdate are Byte, so each holds 0 to 255.
    ''' </summary>
    Property UpdateInterval() As Byte
    Property ForceUpdate() As Byte

    '__dup_opts as int,
    Property DuplicateOptions() As Boolean
    '__dup_use as int,
    Property DuplicateVehicle() As Boolean

    '1.0.0.2
    Property SubmitAllProducts As Boolean

    '__ftp_file
    Property FTPFilename() As String
    '__ftp_upload 
    Property SendFTP() As Boolean

    ''' <summary>
    ''' Statistics and Errors are read-only DataTables; CleanStatistics is the member declared to
    ''' act on the statistics.
    ''' </summary>
    ReadOnly Property Statistics() As DataTable
    ReadOnly Property Errors() As DataTable

    ReadOnly Property DatafeedTemplate() As IDatafeedTemplate

    Property Parent() As IMarketplaceList

    Sub CleanStatistics()
    ''' <summary>
    ''' Settable, and it sits beside ProcessNow and StopNow.
    ''' </summary>
    Property ActivityStatus() As eMarketplaceActivityStatus

    ''' <summary>
    ''' ProcessNow, StopNow, InventorySyncNow and ProductSyncNow each return a Boolean, and
    ''' GetProcessNowStatus returns a String.
    ''' </summary>
    Function ProcessNow() As Boolean
    Function GetProcessNowStatus() As String
    Function StopNow() As Boolean
    Function InventorySyncNow() As Boolean
    Function ProductSyncNow() As Boolean

    ''' <summary>
    ''' Title and description come in pairs for universal, options, vehicle, wheels and tires
    ''' products.
    ''' </summary>
    Property UniversalTitle() As String
    Property UniversalDescription() As String
    Property OptionsTitle() As String
    Property OptionsDescription() As String
    Property VehicleTitle() As String
    Property VehicleDescription() As String
    Property WheelsTitle() As String
    Property WheelsDescription() As String
    Property TiresTitle() As String
    Property TiresDescription() As String

    'Filters
    ReadOnly Property ExcludeFilters() As List(Of IMarketplaceExcludeFilter)
    ''' <summary>
    ''' Creates a filter of the given type; ExcludeFilters itself is read-only.
    ''' </summary>
    Function NewExcludeFilters(ByVal Type As eMarketplaceExcludeFilterType) As IMarketplaceExcludeFilter

#Region "EBAY PROPERTIES"
    'Ebay Site Properties
    Property EbayApiUrl() As String
    Property EbayApiToken() As String
    ''' <summary>
    ''' SiteID, ListingType and GalleryType are Bytes, so each is limited to 0 to 255.
    ''' </summary>
    Property EbaySiteID() As Byte
    Property EbayListingType() As Byte
    Property EbayDuration() As String
    Property EbayGalleryType() As Byte

    'BestOfferInfo
    Property EbayBestOfferEnabled As Boolean
    ''' <summary>
    ''' AutoAccept and AutoDecline are Bytes, limited to 0 to 255.
    ''' </summary>
    Property EbayAutoAccept As Byte
    Property EbayAutoDecline As Byte
    'Buy now
    Property EbayBuyItNow As Boolean
    Property EbayBuyItNowIncrease As Boolean
    Property EbayBuyItNowDecrease As Boolean

    'Tax
    'TaxTable
    Property EbayShippingInTax As Boolean
    Property EbaySalesTaxState As String
    Property EbayUseTaxTable As Boolean
    ''' <summary>
    ''' VAT is a Double, while the other tax settings are Boolean or String.
    ''' </summary>
    Property EbayVATPercent As Double

    'PayPal
    Property EbayImmediatePayRequired As Boolean
    Property EbayPayPalEmailAddress As String
    Property EbayPaymentInstructions As String
    Property EbayPaymentMethodDiscover As Boolean
    Property EbayPaymentMethodVisaMC As Boolean
    Property EbayPaymentMethodAmEx As Boolean
    Property EbayPaymentMethodPayPal As Boolean

    'Seller contact number
    Property EbaySellerDetailsPrimaryPhone As String
    Property EbaySellerDetailsSecondaryPhone As String

    'Skype
    Property EbaySkypeID As String
    Property EbaySkypeEnabled As Boolean
    Property EbaySkypeContactChat As Boolean
    Property EbaySkypeContactVoice As Boolean

    'Buyer requirement
    Property EbayBuyerRequirementsShipToRegCountry As Boolean
    Property EbayBuyerRequirementsZeroFeedbackScore As Boolean
    Property EbayBuyerRequirementsLinkedPayPalAccount As Boolean
    ''' <summary>
    ''' Int32 and Integer are the same type in VB, so the mixed declarations in this group do not
    ''' differ.
    ''' </summary>
    Property EbayBuyerRequirementsMaxItemCount As Int32
    Property EbayBuyerRequirementsMaxUnpaidItemsCount As Integer
    Property EbayBuyerRequirementsMaxUnpaidItemsPeriod As Byte
    Property EbayBuyerRequirementsMaxItemMinFeedback As Integer
    Property EbayBuyerRequirementsVerifiedUser As Boolean
    Property EbayBuyerRequirementsMinFeedbackScore As Integer

    'TemplateInfo
    Property EbayTemplateID As Int32
    Property EbayThemeID As Int32
    Property EbayHeaderImageUrl As String
    Property EbayFooterImageUrl As String
    Property EbayAboutUsUrl As String
    Property EbayStoreUrl As String
    Property EbayCustomerService As String
    Property EbayTollFree As String
    Property ebayAboutUsInformation() As String
    Property ebayContactUsInformation() As String
    Property EbayReturnPolicyDescription As String
    Property EbayAdditionalInformation As String
    Property EbayShippingInformation As String
    Property EbayBullet1 As String
    Property EbayBullet2 As String
    Property EbayBullet3 As String
    Property EbayBullet4 As String
    Property EbayBullet5 As String

    Property EbayFeedback As String

    Property EbayPaypalUserID() As String
    Property EbayPaypalpassword() As String
    Property EbayPaypalSignature() As String
    ''' <summary>
    ''' CostLevel is an Integer, while BidCost is a Double.
    ''' </summary>
    Property CostLevel() As Integer
    Property BidCost() As Double

    'FreeShipping
    Property FreeShipping() As Boolean

    'Global
    Property EbayAllowSubTitle As Boolean

    'To use in sandbox
    Property EbaySandBoxuserName() As String
    Property EbaySandBoxPassword() As String
    Property EbayDefaultInventory() As Integer
    Property EbaySandBoxApiToken() As String

    'ReturnPolicy
    Property EbayReturnPolicy() As String
    Property EbayRefundWinthInOption() As String
    Property EbayRefundOption() As String
    Property EbayShippingCostPaidByOption() As String
    Property EbayShippingOverride() As String
    ''' <summary>
    ''' Int16 holds -32768 to 32767, narrower than the Integer fields around it.
    ''' </summary>
    Property EbayHideOrEndListing() As Int16

#End Region
    Property AmazonSellerID() As String
    Property AmazonCategory() As String
    Property AmazonAccessKeyID() As String
    Property AmazonSecretKey() As String
    Property AmazonASINCloning() As Boolean

    ''' <summary>
    ''' A single String, while AmazonCategory beside it is also a single String.
    ''' </summary>
    Property AmazonMarketplaces() As String

    Property ProcessOrders() As Boolean
    Property AutoSyncProductInfo() As Boolean
    Property AutoSyncPrice() As Boolean

    Property AutoSyncInventory() As Boolean

    ReadOnly Property SubmittedProducts() As DataSet
    ''' <summary>
    ''' The overload with a Refresh flag sits beside the parameterless form.
    ''' </summary>
    ReadOnly Property SubmittedProducts(ByVal Refresh As Boolean) As DataSet

    ''' <summary>
    ''' Max and min inventory are separate Int32 values with no type-level ordering between them.
    ''' </summary>
    Property MaxAmountInventory As Int32
    Property MinAmountInventory As Int32

    Property ShipStationLogin As String
    Property ShipStationPassword As String
    Property ShipStationStoreId As Int32
    ''' <summary>
    ''' Int64, wider than the other Int32 ids in this group.
    ''' </summary>
    Property LastSyncTimestamp As Int64

    Property DoNotCreateCustomProduct As Boolean
    Property EmptyCustomerId As Int32
    Property EmptyCustomerEmail As String

    Property TestMode As Boolean
    Property UseCurrentDateForOrders As Boolean

    Property OrderTypeId As Int32

    Property RakutenSellerID As Integer

    Property eBayGlobalShipping As Boolean

    Property SSApiKey As String
    Property SSApiSecret As String


    Property ProductNamingType As Integer

    Property Suppliers() As List(Of IMarketplaceSupplier)

    ''' <summary>
    ''' Returns IMarketplace, so a copy can be used wherever the original is.
    ''' </summary>
    Function Clone() As IMarketplace

    ''' <summary>
    ''' Both arguments are ByRef, so the callee may reassign the caller's variables, not only change
    ''' the objects they refer to.
    ''' </summary>
    Function MoveProducts(ByRef srcMarketplace As IMarketplace, ByRef products As List(Of IMarketplaceProduct)) As Boolean

    ''' <summary>
    ''' Takes raw HTML and returns a String, with no template id.
    ''' </summary>
    Function PreviewMarketplaceHTMLTemplate(ByVal RawHTML As String) As String

    Property EbayAllowMPN As Boolean
    ''' <summary>
    ''' Boolean, while ForceUpdate above is a Byte.
    ''' </summary>
    Property forceUpdateParent() As Boolean
    Property eBayTrackFeedID As Boolean
End Interface
