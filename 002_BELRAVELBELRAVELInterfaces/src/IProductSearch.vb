' Imports HashSet and List and defines the storefront product search. It is a stateful object
' loaded through one of the Load overloads (category path, brand, keyword, vehicle, wheel diameter
' or tire size), then narrowed with filters, sorted and paged, and read back as
' IProductSearchResult rows. The search criteria are exposed read-only. Vehicle context can be set
' or removed separately through SetCar and RemoveCar, and ClearResults and ClearResultList reset
' state. IProductSearchResult is a flat, read-only record of one hit, with pricing, category,
' brand, review and inventory figures, plus links to the matched choice, tire, wheel or vehicle
' application.
Imports System.Collections.Generic

Public Interface IProductSearch

    ReadOnly Property Products() As IProductSearchResult()
    ''' <summary>
    ''' The paged overload takes a page number and a page size, while PageCount, ProductCount and
    ''' ItemsPerPage report the paging figures.
    ''' </summary>
    ReadOnly Property Products(ByVal PageNumber As Integer, ByVal ItemsPerPage As Integer) As IProductSearchResult()

    ''' <summary>
    ''' Lookups by ID or URL tag return a full IProduct rather than a search result row.
    ''' </summary>
    ReadOnly Property FindProductByID(ByVal ID As Integer) As IProduct
    ReadOnly Property FindProductByURL(ByVal URLTag As String) As IProduct

    ReadOnly Property IsLoaded() As Boolean
    ''' <summary>
    ''' Each Load overload returns a Boolean and takes a different criterion, and the category
    ''' overloads go one, two or three levels deep.
    ''' </summary>
    Function Load() As Boolean
    Function Load(ByVal Category As IProductCategory) As Boolean
    Function Load(ByVal Category As IProductCategory, ByVal SubCategory As IProductCategory) As Boolean
    Function Load(ByVal Category As IProductCategory, ByVal SubCategory As IProductCategory, ByVal Section As IProductCategory) As Boolean
    Function Load(ByVal Brand As IProductBrand) As Boolean
    Function Load(ByVal Keyword As String) As Boolean
    ''' <summary>
    ''' The widest overload combines keyword, vehicle make, model, year and submodel, main category
    ''' and a crawler URL, with flags for including related searches and for resetting required
    ''' choices.
    ''' </summary>
    Function Load(ByVal Keyword As String, ByVal CarMake As IProductMake, ByVal CarModel As IProductModel, ByVal CarYear As Integer, ByVal Submodel As IProductSubModel, ByVal MainCategory As IProductCategory, ByVal CrawlerURL As String, ByVal IncludeRelatedSearches As Boolean, ByVal ResetRequiredChoices As Boolean) As Boolean
    Function Load(ByVal CarMake As IProductMake, ByVal CarModel As IProductModel, ByVal Year As Integer, ByVal Submodel As IProductSubModel) As Boolean
    ''' <summary>
    ''' The wheel and tire overloads pair a Double diameter or a tire size string with a brand.
    ''' </summary>
    Function Load(ByVal WheelDiameter As Double, ByVal Brand As IProductBrand) As Boolean
    Function Load(ByVal TireSize As String, ByVal Brand As IProductBrand) As Boolean

    Function LoadNewProducts() As Boolean
    Function LoadFeaturedProducts() As Boolean

    ''' <summary>
    ''' SetWheelApplications accepts an untyped Object, while WheelApplications returns a typed
    ''' IProductWheelApplication array.
    ''' </summary>
    Sub SetWheelApplications(ByVal List As Object)
    ReadOnly Property WheelApplications() As IProductWheelApplication()

    ReadOnly Property IsSearchMade() As Boolean
    ReadOnly Property IsRetrievalMade1() As Boolean

    ''' <summary>
    ''' SetCar takes the same make, model, year and submodel as the vehicle Load overload.
    ''' </summary>
    Sub SetCar(ByVal Make As IProductMake, ByVal Model As IProductModel, ByVal Year As Integer, ByVal Submodel As IProductSubModel)
    Sub RemoveCar()

    ''' <summary>
    ''' ClearResults has separate flags for the vehicle and for the required choices, so either can
    ''' be kept through a reset.
    ''' </summary>
    Sub ClearResults(ByVal ResetVehicle As Boolean, ByVal ResetRequiredChoices As Boolean)
    Sub ClearResultList()

    Property IsDirty() As Boolean

    ''' <summary>
    ''' Sorting needs an IConfigMgr alongside the new eProductSort, and GetSortFilter returns the
    ''' current sort.
    ''' </summary>
    Sub SetSortFilter(ByVal NewSort As eProductSort, ByVal Config As IConfigMgr)
    Sub SetBridge(ByVal Bridge As IBridgeProductSearch)
    ''' <summary>
    ''' Credentials are passed as an untyped Object.
    ''' </summary>
    Sub SetCredentials(ByVal Cred As Object)
    Property WdAccountID() As Integer


    Function GetSortFilter() As eProductSort

    ''' <summary>
    ''' The AddFilter overload is picked by argument type: a category, a brand, a price range as two
    ''' Doubles, a single Double rating, or a custom filter ID string.
    ''' </summary>
    Sub AddFilter(ByVal Category As IProductCategory)
    Sub AddFilter(ByVal Brand As IProductBrand)
    Sub AddFilter(ByVal MinPrice As Double, ByVal MaxPrice As Double)
    Sub AddFilter(ByVal Rating As Double)
    Sub AddFilter(ByVal CustomFilterID As String)

    ''' <summary>
    ''' Removal comes per item and per kind: each category level and the brand have one overload
    ''' that takes the item and one that takes nothing, and RemoveFilter has a variant whose flag
    ''' keeps startup filters.
    ''' </summary>
    Sub RemoveFilterCategory(ByVal Category As IProductCategory)
    Sub RemoveFilterSubCategory(ByVal Category As IProductCategory)
    Sub RemoveFilterSecCategory(ByVal Category As IProductCategory)
    Sub RemoveFilterBrand(ByVal Brand As IProductBrand)
    Sub RemoveFilter(ByVal CustomFilterID As String)
    Sub RemoveFilterPrice()
    Sub RemoveFilterRating()
    Sub RemoveFilterCategory()
    Sub RemoveFilterSubCategory()
    Sub RemoveFilterSecCategory()
    Sub RemoveFilterBrand()
    Sub RemoveFilter()
    Sub RemoveFilter(ByVal KeepStartupFilters As Boolean)

    Sub PrepareFilters(ByVal ProductList As ArrayList)

    ''' <summary>
    ''' Active and Available properties come in matching sets per filter kind: category levels,
    ''' brands, custom filters, and a minimum and maximum price. Available prices also come as an
    ''' Integer array.
    ''' </summary>
    ReadOnly Property ActiveFilterCategories() As IProductCategory()
    ReadOnly Property ActiveFilterSubCategories() As IProductCategory()
    ReadOnly Property ActiveFilterSecCategories() As IProductCategory()
    ReadOnly Property ActiveFilterBrands() As IProductBrand()
    ReadOnly Property ActiveFilterCustomFilters() As IProductFilterOption()
    ReadOnly Property ActiveFilterMinimumPrice() As Double
    ReadOnly Property ActiveFilterMaximumPrice() As Double

    ReadOnly Property AvailableFilterCategories() As IProductCategory()
    ReadOnly Property AvailableFilterSubCategories() As IProductCategory()
    ReadOnly Property AvailableFilterSecCategories() As IProductCategory()
    ReadOnly Property AvailableAllFilterCategories() As IProductCategory()
    ReadOnly Property AvailableFilterBrands() As IProductBrand()
    ReadOnly Property AvailableFilterPrices() As Integer()
    ReadOnly Property AvailableFilterCustomFilters() As IProductFilter()
    ReadOnly Property AvaialbleMinimumPrice() As Double
    ReadOnly Property AvailableMaximumPrice() As Double

    ReadOnly Property PageCount() As Integer
    ReadOnly Property ProductCount() As Integer
    ReadOnly Property ItemsPerPage() As Integer

    ''' <summary>
    ''' Read-only search criteria: keyword, crawler URL, category levels, brand, vehicle and wheel
    ''' diameter. TireSize and TireSize2 are the only writable members in this group.
    ''' </summary>
    ReadOnly Property Keyword() As String
    ReadOnly Property CrawlerURL() As String
    ReadOnly Property MainCategory() As IProductCategory
    ReadOnly Property SubCategory() As IProductCategory
    ReadOnly Property Section() As IProductCategory
    ReadOnly Property Brand() As IProductBrand
    ReadOnly Property IsCarOnlyProducts() As Boolean
    ReadOnly Property CarMake() As IProductMake
    ReadOnly Property CarModel() As IProductModel
    ReadOnly Property CarModelID() As Integer
    ReadOnly Property CarYear() As Integer
    ReadOnly Property CarSubModel() As IProductSubModel
    ReadOnly Property CarSubModelID() As Integer
    ReadOnly Property WheelDiameter() As Double
    Property TireSize() As String
    Property TireSize2() As String
    ReadOnly Property InitialSearch() As String
    ReadOnly Property InitialSearchHash() As String
    ReadOnly Property InitialSearchRestrictions() As String


    ''' <summary>
    ''' LoadChildren is writable, unlike the read-only flags that follow it.
    ''' </summary>
    Property LoadChildren() As Boolean
    ReadOnly Property IsAllWheelsTires() As Boolean
    ReadOnly Property IsAllTires() As Boolean
    ReadOnly Property IsSubModelUsed() As Boolean
    ReadOnly Property CarUniqueID() As String

    'SearchRule ID
    Property SearchRule() As eSearchRuleID()
    ''' <summary>
    ''' ProdTypes is a HashSet, so each product type number appears once. ProdTypeNeeded and
    ''' WheelTypeNeeded pair with the writable ProdTypeSelected and WheelTypeSelected.
    ''' </summary>
    ReadOnly Property ProdTypes() As HashSet(Of Integer)
    ReadOnly Property ProdTypeNeeded() As Boolean
    Property ProdTypeSelected() As Integer
    ReadOnly Property WheelTypeNeeded() As Boolean
    Property WheelTypeSelected() As IProductFilterOption
    ReadOnly Property WheelsCarTypeFilterOptions() As IProductFilterOption()
    ''' <summary>
    ''' A Decimal, unlike the Double price filters.
    ''' </summary>
    Property PriceTheashold() As Decimal
    ReadOnly Property ProductSearchMode() As eProductSearchMode

#Region "Methods"
    Sub ClearFilters()

#End Region

End Interface


''' <summary>
''' One row of a result set. Every member is read-only, so callers only read rows and never fill
''' them.
''' </summary>
Public Interface IProductSearchResult
    ReadOnly Property IsPartSpecific() As Boolean
    ReadOnly Property Name() As String
    ReadOnly Property FormattedName() As String
    ReadOnly Property Image() As IProductImage
    ReadOnly Property Images() As IProductImage()
    ReadOnly Property Price() As Double
    ReadOnly Property MSRP() As Double
    ReadOnly Property DesinationID() As String
    ReadOnly Property Ranking() As Integer
    ReadOnly Property ReviewTotal() As Integer
    ReadOnly Property ReviewAvg() As Single
    ReadOnly Property ReviewScore() As Single
    ReadOnly Property ReviewStars() As String
    ReadOnly Property ProductName() As String
    ReadOnly Property SoldIn4Months() As Integer
    ReadOnly Property Cat1ID() As Integer
    ReadOnly Property Cat2ID() As Integer
    ReadOnly Property Cat3ID() As Integer
    ReadOnly Property Cat1Order() As Integer
    ReadOnly Property Cat2Order() As Integer
    ReadOnly Property Cat3Order() As Integer
    ReadOnly Property Cat1Name() As String
    ReadOnly Property Cat2Name() As String
    ReadOnly Property Cat3Name() As String
    ReadOnly Property BrandID() As Integer
    ReadOnly Property BrandName() As String
    ReadOnly Property ProductType() As eProductType
    ReadOnly Property ProductMainType() As eProductMainType
    ReadOnly Property ProductID() As Integer
    ReadOnly Property ProductExtras() As String
    ReadOnly Property ProductSpecs() As String
    ReadOnly Property ProductCrawlerURL() As String
    ReadOnly Property ProductFilters() As List(Of IProductFilter)
    ReadOnly Property MinPrice() As Double
    ReadOnly Property MaxPrice() As Double
    ReadOnly Property MinMSRP() As Double
    ReadOnly Property MinProfitMargin() As Double
    ReadOnly Property ProductCrawlerTitle() As String
    ReadOnly Property ProductDescription() As String
    ReadOnly Property ProductBulletsHTML() As String
    ReadOnly Property ProductAdditionalInfo() As String
    ReadOnly Property CheckoutRule() As eProductCheckoutRule
    ReadOnly Property DiscountCodes() As String
    ReadOnly Property IsOnSale() As Boolean
    ReadOnly Property IsFeatured() As Boolean
    ReadOnly Property Clicks() As Integer
    ReadOnly Property ReleatedSearches() As String()
    ReadOnly Property OnlineDate() As Date
    ReadOnly Property InventoryQty() As Integer
    ReadOnly Property InventoryFeed() As Boolean
    ReadOnly Property NumberOfVideos() As Integer
    ReadOnly Property IsFreeShipping() As Boolean

    ReadOnly Property WheelOffset() As Single
    ReadOnly Property WheelDiameter() As Single
    ReadOnly Property Note() As String

    'Checkout related fields
    ReadOnly Property PartNo() As String

    ReadOnly Property AppID() As Integer
    ReadOnly Property CarApp() As IProductCarApp
    ReadOnly Property Choice() As IProductOptionChoice
    ReadOnly Property Tire() As IProductTire
    ReadOnly Property Wheel() As IProductWheel
    ReadOnly Property Parent() As IProduct

End Interface
