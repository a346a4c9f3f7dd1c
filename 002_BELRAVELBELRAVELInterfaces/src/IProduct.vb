' Declares the contract for a catalogue product: identity, categories, prices, shipping, crawler
' and marketplace text, inventory, and child lists of images, options, vehicle applications,
' wheels and tires. Several values can be read through a property but changed only through a
' paired Set method, such as the price range, averages, price sync, origin address and search
' applications. Several child collections have a read-only Loaded flag beside them. The generic
' import supplies List(Of IRelatedProduct) and HashSet(Of String).
Imports System.Collections.Generic
''' <summary>
''' Inheriting ISingleBaseValidator means any implementation must also provide that interface's
''' members, so a product can be passed wherever that type is expected.
''' </summary>
Public Interface IProduct
    Inherits BELRAVEL.BELRAVELInterfaces.ISingleBaseValidator

    ''' <summary>
    ''' Reviews are reached through a method rather than a settable property, so callers cannot
    ''' assign a review list to a product.
    ''' </summary>
    Function GetReviews() As IProductReviewList

    Property Images() As IProductImageList
    Property Videos() As IProductVideoList
    Property Options() As IProductOptionList
    Property CarApps() As IProductCarAppList
    Property Subscriptions() As IProductSubscriptionList
    Property Wheels() As IProductWheelList
    Property Tires() As IProductTireList

    ''' <summary>
    ''' The Save overloads are told apart by the type of their second argument. Save(path) binds
    ''' here, Save("a", "b") binds to the String, String form, and Save("a", True) binds to the form
    ''' whose first parameter is Filename rather than TempPath.
    ''' </summary>
    Function Save(ByVal TempPath As String) As Boolean
    Function Save(ByVal TempPath As String, ByVal Filename As String) As Boolean
    Function Save(ByVal Filename As String, ByVal KeepSystemSettings As Boolean) As Boolean
    Function Upload() As Boolean
    Function Upload(ByVal Approved As Boolean, ByVal GeneralInfoOnly As Boolean) As Boolean
    Function ChangeApprovalState(ByVal Approved As Boolean) As Boolean
    Function SaveToServer() As Boolean

    ''' <summary>
    ''' Takes both a status and an IProductList, the same type as Parent, so the owning list is
    ''' passed in along with the new state.
    ''' </summary>
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductList)
    Sub RefreshChildCount()

    ''' <summary>
    ''' Attribute lookups take a string selector Opt and return ISingleBase arrays. The next
    ''' overload adds PrimaryOnly, and GetAttributesNameByID returns one String for the same
    ''' selector.
    ''' </summary>
    Function GetAttributesByID(ByVal Opt As String) As ISingleBase()
    Function GetAttributesByID(ByVal Opt As String, ByVal PrimaryOnly As Boolean) As ISingleBase()
    Function GetAttributesNameByID(ByVal Opt As String) As String

    ''' <summary>
    ''' Has the same signature as the one-argument GetAttributesByID, so callers choose between the
    ''' two by name alone.
    ''' </summary>
    Function RetrieveAttributesByID(ByVal Opt As String) As ISingleBase()

    Property ID() As Integer
    Property Name() As String
    ReadOnly Property FormattedName() As String
    Property Parent() As IProductList
    ''' <summary>
    ''' ParentOrderItem links the product to an IOrderItem, separate from Parent, which links it to
    ''' an IProductList.
    ''' </summary>
    Property ParentOrderItem As IOrderItem

    ReadOnly Property LocalFileName() As String
    Function DeleteLocalFile() As Boolean


    ''' <summary>
    ''' These category objects have Integer counterparts in cat1ID, cat2ID and cat3ID below. Nothing
    ''' here ties the two forms together, so check how an implementation keeps them in step before
    ''' setting only one.
    ''' </summary>
    Property MainCategory() As IProductCategory
    Property SubCategory() As IProductCategory
    Property Section() As IProductCategory
    ReadOnly Property FullCategoryPath() As String
    ReadOnly Property FullCategoryPath(ByVal CatList As IProductCategoryList) As String

    Property RelatedProducts() As IProductList
    Property UpsellProducts() As IProductList

    ''' <summary>
    ''' These flags let callers test RelatedProducts and UpsellProducts without reading the lists
    ''' themselves.
    ''' </summary>
    ReadOnly Property UpsellProductsLoaded() As Boolean
    ReadOnly Property RelatedProductsLoaded() As Boolean

    ''' <summary>
    ''' The counts and the List(Of IRelatedProduct) members are separate settable properties from
    ''' the IProductList ones above.
    ''' </summary>
    Property RelatedProductsCount() As Integer
    Property UpsellProductsCount() As Integer
    Property RelatedProductsWeb() As List(Of IRelatedProduct)
    Property UpsellProductssWeb() As List(Of IRelatedProduct)

    Property TotalCarApps() As Integer
    Property TotalOptions() As Integer
    Property TotalSubscriptions() As Integer
    Property TotalWheels() As Integer
    Property TotalTires() As Integer
    ''' <summary>
    ''' Deletion details are settable, but NotRecoverable is read-only and cannot be set through
    ''' this interface.
    ''' </summary>
    Property DeletedBy() As IUser
    Property DeletedDate() As Date
    ReadOnly Property NotRecoverable() As Boolean
    Property ApprovedBy() As IUser
    Property ApprovedDate() As Date

	''' <summary>
	''' DiscountType uses eCostRelation, the same enum UpdatePrice takes as its Relation argument.
	''' </summary>
	Property Discount() As Double
    Property DiscountType() As eCostRelation
    Property DiscountCreated() As Date

    Property Brand() As IProductBrand

    Property cat1ID() As Integer
    Property cat2ID() As Integer
    Property cat3ID() As Integer
    Property WebsiteID() As Integer
    Property WarehouseID() As Integer
    Property Floor() As Integer
    Property Aisle() As String

    Property Description() As String
    Property Extras() As String
    Property SpinnedTitle() As String
    Property SpinnedExtras() As String
    ''' <summary>
    ''' SpinTitle and SpinExtras have no setters, so only the Spinned pair can be assigned.
    ''' </summary>
    ReadOnly Property SpinTitle() As String
    ReadOnly Property SpinExtras() As String
    Property Bullets() As String
    ''' <summary>
    ''' BulletsHTML has no setter, so Bullets is the only writable member of the pair.
    ''' </summary>
    ReadOnly Property BulletsHTML() As String


    Property Price() As Double
    Property Cost() As Double
    Property MSRP() As Double
    Property Jobber() As Double
    Property NoPrice() As Boolean
    Property MinimumDeposit() As Double
    ''' <summary>
    ''' MinimumDepositType uses eDiscountType, the same enum as PromotionType and
    ''' RecurringDiscountType.
    ''' </summary>
    Property MinimumDepositType() As eDiscountType

    Property DynPic() As Boolean
    Property DisplayOrder() As Double
    Property SearchTerm() As String

    Property AddSearchTermsToTitle() As Boolean
    ''' <summary>
    ''' SearchTerms and CompareSearchTerms are read-only arrays, so SearchTerm and CompareSearchTerm
    ''' are the only writable members of these pairs.
    ''' </summary>
    ReadOnly Property SearchTerms() As String()
    Property CompareSearchTerm() As String
    ReadOnly Property CompareSearchTerms() As String()

    Property VehicleMapping() As eProdModelType
    Property CreateDate() As Date
    Property PromotionLabel() As Boolean

    Property CrawlerTitle() As String
    Property CrawlerDescription() As String
    Property CrawlerRestriction() As eProductCrawlerRule
    Property CrawlerUnavailDate() As Date
    Property CrawlerURL() As String
    Property CrawlerKeywords() As String

    Property Weight() As Double
    Property Length() As Double
    Property Width() As Double
    Property Height() As Double
    Property WeightBox() As Double
    Property LengthBox() As Double
    Property WidthBox() As Double
    Property HeightBox() As Double

    Property ListItemNum() As Boolean
    Property ShippingPeriod() As Integer
    Property ShippingPeriodExpedited() As Integer
    Property ShippingPeriodExpeditedFee() As Double
    Property ShippingPeriodUrgent() As Integer
    Property ShippingPeriodUrgentFee() As Double
    Property CheckoutRule() As eProductCheckoutRule
    Property DiscountCodes() As String
    Property AddCartOverride() As ISiteButton
    Property BackorderEta() As Date
    Property GoogleAds() As Boolean
    Property AuctionProgram() As Boolean
    Property DiscontinuedDate() As Date
    Property DiscontinuedWarning() As Date
    Property AuctionHotProd() As Boolean
    Property InventoryFeed() As Boolean
    Property OutOfStockRule() As eOutOfStockRule
    Property AddCartStayOnPage() As Boolean
    Property Hidden() As Boolean
    Property Featured() As Boolean

    Property DisclaimerBefore() As String
    Property DisclaimerAfter() As String
    Property AmazonCategory() As String

    Property DefaultSupplierID() As Integer
    Property ReorderDefaultSupplierID() As Integer
    ''' <summary>
    ''' Holds supplier IDs as strings, while ShippingSuppliers below holds ISupplier objects and has
    ''' its own Loaded flag.
    ''' </summary>
    Property ShippingSupplierIDs() As String()
    Property InternalUse() As Boolean
    Property ShowCustomField() As Boolean
    Property GiftWrapAvail() As Boolean

    Property PartNo() As String
    Property ManufacturePartNo() As String
    Property CodeUPC() As String
    Property CodeEAN() As String
    Property ReleaseDate() As Date

    Property OptimizationKeyword1() As String
    Property OptimizationKeyword2() As String
    Property OptimizationKeyword3() As String

    Property AllowPersonalLabel() As Boolean
    Property AllowPickup() As Boolean
    Property AddToSitemap() As Boolean
    ReadOnly Property ProductType() As eProductType
    Property ProductMainType() As eProductMainType
    Property Specifications() As IProductSpecCatList
    Property AdditionalInfo() As String
    Property AdditionalInfo2() As String
    Property AdditionalInfo3() As String
    Property AdditionalInfo4() As String
    Property EbayTitle() As String
    Property AmazonTitle() As String

    Property EbayExtras() As String
    Property AmazonExtras() As String

    Property SupportTicketBoardID() As Integer
    Property SupportTicketTaskID() As Integer
    Property SupportTicketBody() As String
    Property DonationsOnly() As Boolean
    Property ResidenceExtraShipping() As Double

    Property PopularityRating() As IPopularityRating
    Property MaximumQtyPerBox() As Integer
    Property MinimumQty() As Integer
    Property MaximumQty() As Integer
    Property QtyIncrement() As Integer
    Property QtyDiscounts() As IProductQtyList
    Property ShowPriceRule() As ePriceDisplayRule
    Property Taxable() As Boolean
    Property MustLoginToView() As Boolean

    Property PromotionType() As eDiscountType
    Property PromotionAmount() As Double

    Property CartReplamentText() As String
    Property DisplayRelatedItemsMaxNumber() As Integer
    Property UseSmartRelate() As Boolean
    Property CreatedBy() As IUser

    Property CartHTMLBottom() As String
    Property ProdHTMLTop() As String
    Property ProdHTMLBottom() As String
    Property UpsellHTMLTop() As String
    Property PriceHTMLTop() As String
    Property QtyHTMLTop() As String
    Property ProdHTMLMiddle() As String
    Property ChoiceHTMLTop() As String

    Property ResponderCampaignID() As Integer
    Property ScreenTitle() As String
    Property RestrictPayPal() As Boolean
    Property PriceDimension() As Boolean
    Property PriceDimensionMinW() As Integer
    Property PriceDimensionMaxW() As Integer
    Property PriceDimensionMinH() As Integer
    Property PriceDimensionMaxH() As Integer
    ''' <summary>
    ''' As a Byte, this accepts only 0 through 255, unlike the Integer width and height limits above
    ''' it.
    ''' </summary>
    Property PriceDimensionFraction() As Byte

    Property Warehouse() As IWarehouse
    Property DefaultSupplier() As ISupplier
    ''' <summary>
    ''' DefaultSupplier has a Loaded flag, but ReorderSupplier and DefaultWorkflow do not.
    ''' </summary>
    ReadOnly Property IsDefaultSupplierLoaded() As Boolean
    Property ReorderSupplier() As ISupplier
    Property DefaultWorkflow() As IWorkflow
    Property DefaultWorkflowID() As Integer
    Property ShippingSuppliers() As ISupplier()
    ReadOnly Property IsShippingSuppliersLoaded() As Boolean

    Property ShippingType() As eProductShipType
    ''' <summary>
    ''' There is one flat amount per service level and region code. SetFlatShippingCost below takes
    ''' a ship type and destination country instead of naming one of these properties.
    ''' </summary>
    Property FlatSHGround() As Double
    Property FlatSH3day() As Double
    Property FlatSH2day() As Double
    Property FlatSHNextDay() As Double
    Property FlatSHInternationalAF() As Double
    Property FlatSHInternationalAN() As Double
    Property FlatSHInternationalAS() As Double
    Property FlatSHInternationalEU() As Double
    Property FlatSHInternationalNA() As Double
    Property FlatSHInternationalOC() As Double
    Property FlatSHInternationalSA() As Double

    Property ShippingRule() As IShippingRule

    Property FilterDT() As DataTable
    Property Filters() As IProductFilterCatList
    Property DependancySubscriptionRule() As ISubscriptionRule

    ''' <summary>
    ''' Each copy method returns an IProduct. Duplicate(True) binds to the one-argument form, and
    ''' Duplicate(True, True) binds to the form that also takes UploadIncludedImages.
    ''' </summary>
    Function Clone() As IProduct
    Function CloneShallow() As IProduct
    Function Duplicate(ByVal IncludeImages As Boolean) As IProduct
    Function Duplicate(ByVal IncludeImages As Boolean, ByVal UploadIncludedImages As Boolean) As IProduct 'Duplicate()
    Function ServerDuplicate() As IProduct
    ''' <summary>
    ''' The price rule argument is an IProductCostRelation, the same type that LastPrefill exposes
    ''' read-only below.
    ''' </summary>
    Function SyncronizeApplications(ByVal SourceProduct As IProduct, ByVal PriceRule As IProductCostRelation) As Boolean

    Function UploadImages() As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean

    ''' <summary>
    ''' FreeShipping and ShippingCost are read-only properties keyed by ship type and destination
    ''' country. The two Set methods take the same pair of arguments plus a Cost.
    ''' </summary>
    ReadOnly Property FreeShipping(ByVal ShipType As eOrderShipType, ByVal DestinationCountry As ICountry) As Boolean
    ReadOnly Property ShippingCost(ByVal ShipType As eOrderShipType, ByVal DestinationCountry As ICountry) As Double
    Sub SetFlatShippingCost(ByVal ShipType As eOrderShipType, ByVal DestinationCountry As ICountry, ByVal Cost As Double)
    Sub SetCustomShippingCost(ByVal ShipType As eOrderShipType, ByVal DestinationCountry As ICountry, ByVal Cost As Double)

    Property Attachments() As IAttachmentList

    Property Dependancies() As IProductDependancyList
    ''' <summary>
    ''' Takes the same kind of string selector as GetAttributesByID and returns a dependency list
    ''' that is separate from the settable Dependancies property.
    ''' </summary>
    Function GetDependancyList(ByVal Opt As String) As IProductDependancyList

    ''' <summary>
    ''' Only MinPrice and MaxPrice match SetPriceRange's arguments. The cost, jobber and MSRP bounds
    ''' below have no setter in this interface.
    ''' </summary>
    Sub SetPriceRange(ByVal MinPrice As Double, ByVal MaxPrice As Double)
    ReadOnly Property MinPrice() As Double
    ReadOnly Property MaxPrice() As Double
    ReadOnly Property MinCost() As Double
    ReadOnly Property MaxCost() As Double
    ReadOnly Property MinJobber() As Double
    ReadOnly Property MaxJobber() As Double
    ReadOnly Property MinMSRP() As Double
    ReadOnly Property MaxMSRP() As Double

    ReadOnly Property LastPrefill() As IProductCostRelation

    ''' <summary>
    ''' Sets all three category levels in one call, with a flag that decides whether the change is
    ''' also saved to the server.
    ''' </summary>
    Function ReassignCategory(ByVal MainCategory As IProductCategory, _
                              ByVal SubCategory As IProductCategory, _
                              ByVal Section As IProductCategory, _
                              ByVal SaveChangesToServer As Boolean) As Boolean

    Property HostStoreID() As String
    Property HostProdID() As Integer
    Property HostDatafeedID() As Integer

    Property HostDatafeedApplyDate() As Date

    ReadOnly Property HostShareAllowed() As Boolean

    ''' <summary>
    ''' HostPriceSync is read-only, so SetPriceSync is the only member here that takes a new value
    ''' for it.
    ''' </summary>
    ReadOnly Property HostPriceSync() As Boolean
    Sub SetPriceSync(ByVal Value As Boolean)

    Property CombinableShipping() As Boolean
    Property ConsolidatableShipping() As Boolean
    Property BarcodeInventory() As Boolean
    Property ProfitSurcharge() As Double
    Property FuelSurcharge() As Double
    Property HandlingSurcharge() As Double
    Property DropshipSurcharge() As Double

    Property RecurringDiscountAmount() As Double
    Property RecurringDiscountType() As eDiscountType
    Property RecurringIntervalID() As Integer

    ''' <summary>
    ''' OriginShippingAddress is read-only and is given its value through SetOriginShippingAddress.
    ''' </summary>
    ReadOnly Property OriginShippingAddress() As IAddress
    Sub SetOriginShippingAddress(ByVal Addr As IAddress)
    Property AuthorizeOnly() As Boolean
    Property DisallowTaxExempt() As Boolean

    Property AffiliateType() As eProductAffiliate
    Property AffiliateID() As String
    Property AffiliateMarket() As String
    Property AffiliateMessage() As String
    Property AffiliateTerm() As String
    Property AffiliateSystemTerm() As String
    Property AffiliateIndex() As String
    Property AffiliateSellers() As String
    Property AffiliateCategories() As String

    ''' <summary>
    ''' SetAverages takes Msrp, Jobber and Cost in an order that differs from the declared order of
    ''' these properties. Arguments bind by position, so SetAverages(30, 20, 10) passes 30 as Msrp
    ''' and 10 as Cost.
    ''' </summary>
    ReadOnly Property AverageCost() As Double
    ReadOnly Property AverageMSRP() As Double
    ReadOnly Property AverageJobber() As Double
    Sub SetAverages(ByVal Msrp As Double, ByVal Jobber As Double, ByVal Cost As Double)

    ReadOnly Property TotalPartNumbers() As Integer
    ''' <summary>
    ''' These return untyped ArrayList values, so callers must cast each element.
    ''' </summary>
    ReadOnly Property AllPartNumbers() As ArrayList
    ReadOnly Property AllManufacturerPartNumbers() As ArrayList

    ''' <summary>
    ''' Each part-number lookup has a one-argument form and an ExactMatch form and returns an array.
    ''' ApplicationByPartNo below returns a single ISingleBase instead.
    ''' </summary>
    Function ItemByPartNumber(ByVal PartNo As String) As ISingleBase()
    Function ItemByPartNumber(ByVal PartNo As String, ByVal ExactMatch As Boolean) As ISingleBase()
    Function ItemByManufacturerPartNumber(ByVal PartNo As String) As ISingleBase()
    Function ItemByManufacturerPartNumber(ByVal PartNo As String, ByVal ExactMatch As Boolean) As ISingleBase()

    ReadOnly Property IsCarAppsLoaded() As Boolean
    ReadOnly Property IsOptionsLoaded() As Boolean
    ReadOnly Property IsWheelsLoaded() As Boolean
    ReadOnly Property IsTiresLoaded() As Boolean

    Property QuickEditMode() As Boolean
    Property LicenseID() As String
    Property SideProduct() As Boolean

    Function SyncPrefillPrices() As Boolean

    Function ReloadProduct() As Boolean

    Property PriceControlSearchRules() As IProductPriceControlSearchRuleList
    Property PriceControl() As IProductPriceControl

    Function ApplicationByPartNo(ByVal PartNo As String) As ISingleBase

    ''' <summary>
    ''' UpdatePrice takes an eCostRelation, while UpdateMSRPPrice takes a separate eMSRPRelation
    ''' enum, so their relation values are not interchangeable.
    ''' </summary>
    Function UpdatePrice(ByVal Target As eProductPriceType, ByVal Relation As eCostRelation, ByVal Amount As Double) As Boolean
    Function UpdateMSRPPrice(ByVal Relation As eMSRPRelation, ByVal Amount As Double) As Boolean

    ''' <summary>
    ''' This delegate is declared inside the interface, so outside code refers to it as
    ''' IProduct.WheelApplicationsLoadHelper. It takes a product ID plus the model, year and
    ''' submodel IDs and returns Object.
    ''' </summary>
    Delegate Function WheelApplicationsLoadHelper(ByVal ProdID As Integer, ByVal CarModelID As Integer, ByVal Year As Integer, ByVal SubmodeID As Integer) As Object

    ''' <summary>
    ''' The first two overloads return arrays, while the UniqueKey form returns one
    ''' IProductWheelApplication. Only the last two accept a LoadHelper.
    ''' </summary>
    Function WheelApplications(ByVal CarModelID As Integer, ByVal Year As Integer, ByVal SubmodeID As Integer) As IProductWheelApplication()
    Function WheelApplications(ByVal CarModelID As Integer, ByVal Year As Integer, ByVal SubmodeID As Integer, ByVal ExistingOnly As Boolean, ByVal LoadHelper As WheelApplicationsLoadHelper) As IProductWheelApplication()
    Function WheelApplications(ByVal CarModelID As Integer, ByVal Year As Integer, ByVal SubmodeID As Integer, ByVal UniqueKey As String, ByVal LoadHelper As WheelApplicationsLoadHelper) As IProductWheelApplication

    ''' <summary>
    ''' Returns the same element type as the wheel lookups but takes no LoadHelper.
    ''' </summary>
    Function TireApplications(ByVal CarModelID As Integer, ByVal Year As Integer, ByVal SubmodeID As Integer, ByVal ExistingOnly As Boolean) As IProductWheelApplication()

    Property IsShippingChanged() As Boolean

    ''' <summary>
    ''' Returns an IValidationError for the given candidates rather than a Boolean.
    ''' </summary>
    Function ValidateUpsellProducts(ByVal Items() As IProduct) As IValidationError

    ReadOnly Property EbayVehicleFitment() As DataTable
    ''' <summary>
    ''' A read-only property keyed by an Integer Range, so each Range value reads its own DataTable.
    ''' </summary>
    ReadOnly Property SalesData(ByVal Range As Integer) As DataTable

    ''' <summary>
    ''' SearchApplications is read-only as IProductSearchResult objects, and its setter,
    ''' SetSearchApplications, takes a DataTable.
    ''' </summary>
    ReadOnly Property SearchApplications() As IProductSearchResult()
    Sub SetSearchApplications(ByVal Apps As DataTable)

    ''' <summary>
    ''' Additional category IDs are held as strings, but AdditionalCategory looks one up by Integer
    ''' ID and level, and the Add and Remove methods take category objects.
    ''' </summary>
    Property AdditionalCategoriesIDs() As String()

    ReadOnly Property AdditionalCategory(ByVal ID As Integer, ByVal Level As eProductCategoryLevel) As IProductCategory
    ReadOnly Property AdditionalCategories() As IProductCategory()
    Sub AddAdditionalCategory(ByVal Cat As IProductCategory)
    Sub RemoveAdditionalCategory(ByVal Cat As IProductCategory)

    ''' <summary>
    ''' FillInventory has a DataTable overload and a parameterless one. InventoryQty, ReservedQty
    ''' and LastInventoryFill have no setters here.
    ''' </summary>
    Sub FillInventory(ByVal DT As DataTable)
    Sub FillInventory()
    ReadOnly Property LastInventoryFill() As Date
    ReadOnly Property InventoryQty() As Integer
    ReadOnly Property ReservedQty() As Integer

    Property WarrantyString() As String
    Property WarrantyTitle() As String
    Property WarrantyPerQty() As Boolean
    ''' <summary>
    ''' Warranty is a read-only array, while the three Warranty values above it are settable.
    ''' </summary>
    ReadOnly Property Warranty() As IProductWarranty()

    Property AllowSample() As Boolean
    Property SamplePrice() As Double
    Property SampleSufix() As String
    Property SampleShippingGround() As Double
    Property SampleShippingInter() As Double
    Function CreateSampleProduct(ByVal newPartNo As String) As IProduct
    Property ForceUpsell() As Boolean
    Property MatchUpsellQty() As Boolean
    Property ShowUpsellIImages() As Boolean
    Property QtyLabel() As String
    Property ReviewTotal() As Integer
    Property ReviewAvg() As Single

    Property SuggestionsBoughtTogether() As IProductSearchResult()
    Property SuggestionsAlsoBought() As IProductSearchResult()

    ReadOnly Property SearchIndexCompleteDt() As DateTime
    Property SoldCount() As Integer
    Property ClicksCount() As Integer
    ''' <summary>
    ''' As a HashSet(Of String), adding the same string twice keeps one entry, and Add returns False
    ''' on the second call.
    ''' </summary>
    Property RelatedArticles() As HashSet(Of String)

    Property MarketplaceFieldDT() As DataTable
    ''' <summary>
    ''' Takes a template ID and a DataTable and reports success as a Boolean, next to the settable
    ''' MarketplaceFieldDT.
    ''' </summary>
    Function SaveMarketplaceField(ByVal TemplateID As Integer, ByVal DT As DataTable) As Boolean

End Interface
