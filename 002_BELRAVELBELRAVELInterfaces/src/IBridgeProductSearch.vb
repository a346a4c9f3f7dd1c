' Declares the product catalogue query surface: listings by vehicle make, model and year,
' free-form search, lookups by ID or URL tag, supplier, stock and review queries, and
' related-product loading. Several queries come in pairs: one returns an ArrayList, and a twin
' with a DS suffix returns a DataSet, so callers choose between object lists and bindable tables.
' LoadChildren and GlobalSettings are properties of the implementer, and SetStoreType is a Sub.
' None of them belongs to an individual query.
Imports BELRAVEL.DBCommon.DBCommon
Public Interface IBridgeProductSearch
    Function GetNewProducts(ByVal CarMake As Integer, ByVal CarModel As Integer, ByVal CarYear As Integer) As ArrayList
    Function GetNewProductsDS(ByVal CarMake As Integer, ByVal CarModel As Integer, ByVal CarYear As Integer) As DataSet

    ''' <summary>
    ''' The only extra argument compared with GetNewProducts is Shuffle. The vehicle is passed the
    ''' same way, as make, model and year integers.
    ''' </summary>
    Function GetFeaturedProducts(ByVal Shuffle As Boolean, ByVal CarMake As Integer, ByVal CarModel As Integer, ByVal CarYear As Integer) As ArrayList
    Function GetFeaturedProductsDS(ByVal Shuffle As Boolean, ByVal CarMake As Integer, ByVal CarModel As Integer, ByVal CarYear As Integer) As DataSet
    Function GetPopularProducts(ByVal CarMake As Integer, ByVal CarModel As Integer, ByVal CarYear As Integer) As ArrayList
    Function GetDiscounts(ByVal Type As eDiscountSearchType) As IDiscountList
    Function Load() As ArrayList
    ''' <summary>
    ''' Load has a parameterless overload and this one, which is scoped to an IProductBrand and adds
    ''' a LoadCars flag.
    ''' </summary>
    Function Load(ByVal Brand As IProductBrand, ByVal LoadCars As Boolean) As ArrayList
    ''' <summary>
    ''' Brand and Submodels are arrays, so one search can span several brands or submodels.
    ''' WheelDiameter here is a Double, while the per-axle diameters in the DS variant are Single,
    ''' so keep the types apart when adding arguments.
    ''' </summary>
    Function GetProductsBySearch(ByVal IsSearchEngine As Boolean, ByVal Cat1 As IProductCategory, ByVal Cat2 As IProductCategory, ByVal Cat3 As IProductCategory, ByVal Description As String, ByVal PartNo As String, ByVal Type As Integer, ByVal Brand() As IProductBrand, ByVal CarMake As IProductMake, ByVal CarModel As IProductModel, ByVal CarYear As Integer, ByVal Submodels() As Integer, ByVal WheelDiameter As Double, ByVal TireWidth As Integer, ByVal TireHeight As Single, ByVal LoadCars As Boolean, ByVal WdAccountID As Integer) As ArrayList
    ''' <summary>
    ''' The DS variant takes 27 arguments, ten more than the ArrayList version. The extras are a
    ''' related-search flag, wheel submodel and option IDs, F and R suffixed wheel and tire sizes,
    ''' and a CrawlerURL. Order matters because many neighbouring arguments share a type.
    ''' </summary>
    Function GetProductsBySearchDS(ByVal IsSearchEngine As Boolean, ByVal Cat1 As IProductCategory, ByVal Cat2 As IProductCategory, ByVal Cat3 As IProductCategory, ByVal Description As String, ByVal PartNo As String, ByVal Type As Integer, ByVal Brand() As IProductBrand, ByVal CarMake As IProductMake, ByVal CarModel As IProductModel, ByVal CarYear As Integer, ByVal Submodels() As Integer, ByVal WheelDiameter As Double, ByVal TireWidth As Integer, ByVal TireHeight As Single, ByVal LoadCars As Boolean, ByVal IncludeRelatedSearches As Boolean, ByVal WheelSubmodelID As Integer, ByVal WheelOptionID As Integer, ByVal carWheelDiameterF As Single, ByVal carTireWidthF As Integer, ByVal carTireHeightF As Single, ByVal carWheelDiameterR As Single, ByVal carTireWidthR As Integer, ByVal carTireHeightR As Single, ByVal WdAccountID As Integer, ByVal CrawlerURL As String) As DataSet
    Function GetProductsTypesDS(ByVal CategoryID As Integer, ByVal SubcategoryID As Integer, ByVal Section As Integer, ByVal CarMakeID As Integer, ByVal CarModelID As Integer, ByVal CarYear As Integer) As DataSet
    Function GetProductByURLTag(ByVal URLTag As String, ByVal SupportProductFilters As Boolean) As IProduct
    ''' <summary>
    ''' Unlike the short overload, this one also returns an eWebReturnCode through the ByRef
    ''' WebStatus and takes a StackLevel. Callers that need the status must use this overload.
    ''' </summary>
    Function GetProductByURLTag(ByVal URLTag As String, ByRef WebStatus As eWebReturnCode, ByVal StackLevel As Integer, ByVal SupportProductFilters As Boolean) As IProduct
    Function GetProductByID(ByVal ID As Integer) As IProduct
    ''' <summary>
    ''' These three calls return only a Boolean, so no product list comes back from them.
    ''' </summary>
    Function LoadCrossRefProducts(ByVal Prod As IProduct) As Boolean
    Function LoadUpsellProducts(ByVal Prod As IProduct) As Boolean
    Function LoadSuggestedProducts(ByVal Prod As IProduct) As Boolean
    ''' <summary>
    ''' The F and R suffixed sizes pair with FrontWheelId and RearWheelId. The result is an IProduct
    ''' array, not an ArrayList.
    ''' </summary>
    Function GetProductTiresForWheel(ByVal FrontWheelId As Integer, ByVal RearWheelId As Integer, carWheelDiameterF As Single, ByVal carTireWidthF As Integer, carTireHeightF As Single, carWheelDiameterR As Single, ByVal carTireWidthR As Integer, carTireHeightR As Single) As IProduct()
    Function GetSupplierByID(ByVal ID As Integer, ByVal PartialLoad As Boolean) As ISupplier
    ''' <summary>
    ''' PartialLoad appears on both supplier lookups, and GetSuppliers returns an ISupplier array.
    ''' </summary>
    Function GetSuppliers(ByVal Type As eSupplierType, ByVal PartialLoad As Boolean) As ISupplier()
    Function GetKeywordSuggestions(ByVal Phrase As String, ByVal SearchProducts As Boolean, ByVal SearchArticles As Boolean, ByVal SearchInfoPages As Boolean, ByVal IncludeSuggestion As Boolean, ByVal IncludeSuggestReplacement As Boolean, ByVal IncludeApproximateMatch As Boolean) As DataSet
    Function GetWheelApplicationsDS(ByVal ProdID As Integer, ByVal CarModelID As Integer, ByVal CarYear As Integer) As DataSet
    Property LoadChildren() As Boolean
    Property GlobalSettings() As IGlobalSettings

    Function GetVisualizerImages(ByVal Wheel As IProductWheel, ByVal Model As IProductModel, ByVal Year As Integer, ByVal Theme As ITheme) As String()
    ''' <summary>
    ''' Builds an IProduct from an IProductSearchResult together with its source DataRow and an
    ''' explicit IGlobalSettings.
    ''' </summary>
    Function ConvertProduct(ByVal Item As IProductSearchResult, ByVal SourceRow As DataRow, ByVal GlobalSettings As IGlobalSettings) As IProduct

    Function GetTireSpecs(ByVal Relational As Boolean) As DataSet
    Function GetWheelSpecs() As DataSet
    Function GetCategoryList() As IProductCategoryList
    Function GetProductMakes() As IProductMakeList
    Function GetProductBrands() As IProductBrandList
    Function GetProductStockQty(ByVal ProdID As Integer) As DataSet
    Function GetVehicleTypes() As DataTable

    Sub RegisterProductClick(ByVal ID As Integer)

    ''' <summary>
    ''' These parameters have no As clause, so they are typed Object and any argument compiles.
    ''' </summary>
    Function GetStockQtyForWarehouse(ByVal WarehouseIDs, ByVal ProdID, ByVal prodOptID, ByVal destinationPostalCode, ByVal requiredQty) As DataTable
    Function SaveStockReserved(ByVal ProdID As Integer, ByVal Opt As String, ByVal VisitorID As String, ByVal Qty As Integer, ByVal OrderID As Integer, ByVal SupplierID As Integer, ByVal WarehouseID As Integer) As Boolean

    Function GetProductReviews(ByVal ProdID As Integer) As DataTable

    ''' <summary>
    ''' This has the same signature as IConfigBridge.SetStoreType.
    ''' </summary>
    Sub SetStoreType(ByVal StoreType As eStoreType, ByVal SupportVehicles As Boolean, ByVal SupportWheels As Boolean)

    Function GetProductSubmodelYears() As Dictionary(Of String, String)
End Interface
