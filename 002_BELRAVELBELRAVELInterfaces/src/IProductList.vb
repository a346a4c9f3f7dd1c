' Contract for a set of products, together with the queries that fill such a set. Most Get
' functions return an untyped ArrayList, so callers cast each element. A few return IProduct
' arrays, a DataTable or a DataSet. GetProductByURLTag returns only an eWebReturnCode. Besides the
' queries, the list manages its items through Count, Delete, DeleteAll, RecoverAll, NewProduct,
' Save and the dirty and reset members, and Parent ties it to one IProductCategory.
Imports System.Web

Public Interface IProductList

    ''' <summary>
    ''' GetAGProducts and GetWDProducts take an IAccount, while GetWDLevelProducts takes an
    ''' IAccountWdLevel.
    ''' </summary>
    Function GetAGProducts(ByVal Account As IAccount) As System.Collections.ArrayList
    Function GetWDLevelProducts(ByVal Level As IAccountWdLevel) As System.Collections.ArrayList
    Function GetWDProducts(ByVal Account As IAccount) As System.Collections.ArrayList

    Function GetProductsByCategory(ByVal Cat1 As IProductCategory, ByVal Cat2 As IProductCategory, ByVal Cat3 As IProductCategory, ByVal LoadCars As Boolean) As System.Collections.ArrayList
    Function GetProductsByCategory(ByVal Cat1 As IProductCategory, ByVal Cat2 As IProductCategory, ByVal Cat3 As IProductCategory, ByVal ApprovedOnly As Boolean, ByVal LoadCars As Boolean) As System.Collections.ArrayList
    ''' <summary>
    ''' GetProductsBySearch grows from six to nineteen arguments across five overloads. The later
    ''' forms replace the single Brand with an IProductBrand array and add submodels, wheel and tire
    ''' sizes and PartialLoad. The last form also adds SupplierID, SearchAdditionalCategory and a
    ''' ProductIDs string. Several positions share a type, so a misordered call can still compile;
    ''' passing named arguments guards against that.
    ''' </summary>
    Function GetProductsBySearch(ByVal Cat1 As IProductCategory, ByVal Cat2 As IProductCategory, ByVal Cat3 As IProductCategory, ByVal Description As String, ByVal PartNo As String, ByVal LoadCars As Boolean) As System.Collections.ArrayList

    Function GetProductsBySearch(ByVal Cat1 As IProductCategory, ByVal Cat2 As IProductCategory, ByVal Cat3 As IProductCategory, ByVal Description As String, ByVal PartNo As String, ByVal Type As eProductType, ByVal Brand As IProductBrand, ByVal CarMake As IProductMake, ByVal CarModel As IProductModel, ByVal CarYear As Integer, ByVal LoadCars As Boolean) As System.Collections.ArrayList
    Function GetProductsBySearch(ByVal Cat1 As IProductCategory, ByVal Cat2 As IProductCategory, ByVal Cat3 As IProductCategory, ByVal Description As String, ByVal PartNo As String, ByVal Type As eProductType, ByVal Brand As IProductBrand(), ByVal CarMake As IProductMake, ByVal CarModel As IProductModel, ByVal CarYear As Integer, ByVal Submodels As Integer(), ByVal LoadCars As Boolean) As System.Collections.ArrayList
    Function GetProductsBySearch(ByVal Cat1 As IProductCategory, ByVal Cat2 As IProductCategory, ByVal Cat3 As IProductCategory, ByVal Description As String, ByVal PartNo As String, ByVal Type As eProductType, ByVal Brand As IProductBrand(), ByVal CarMake As IProductMake, ByVal CarModel As IProductModel, ByVal CarYear As Integer, ByVal Submodels As Integer(), ByVal WheelDiameter As Double, ByVal TireWidth As Integer, ByVal TireHeight As Integer, ByVal LoadCars As Boolean, ByVal PartialLoad As Boolean) As System.Collections.ArrayList
    Function GetProductsBySearch(ByVal Cat1 As IProductCategory, ByVal Cat2 As IProductCategory, ByVal Cat3 As IProductCategory, ByVal Description As String, ByVal PartNos As String, ByVal Type As eProductType, ByVal Brand As IProductBrand(), ByVal CarMake As IProductMake, ByVal CarModel As IProductModel, ByVal CarYear As Integer, ByVal Submodels As Integer(), ByVal WheelDiameter As Double, ByVal TireWidth As Integer, ByVal TireHeight As Integer, ByVal LoadCars As Boolean, ByVal PartialLoad As Boolean, ByVal SupplierID As Integer, ByVal SearchAdditionalCategory As Boolean, ByVal ProductIDs As String) As System.Collections.ArrayList

    Function GetProductsByMappedBrand(ByVal Brand As IProductBrand, ByVal LoadCars As Boolean) As System.Collections.ArrayList
    Function GetRelatedProducts(ByVal CrossRefProd As IProduct) As System.Collections.ArrayList
    Function GetUpsellProducts(ByVal CrossRefProd As IProduct) As System.Collections.ArrayList
    ''' <summary>
    ''' GetLocalProducts returns many products from a path, and GetLocalProduct returns one by
    ''' licenseID and path. Both take the RefreshInternalIDs and PartialLoad flags.
    ''' </summary>
    Function GetLocalProducts(ByVal Path As String, ByVal RefreshInternalIDs As Boolean, ByVal PartialLoad As Boolean) As System.Collections.ArrayList
    Function GetLocalProduct(ByVal licenseID As String, ByVal Path As String, ByVal RefreshInternalIDs As Boolean, ByVal PartialLoad As Boolean) As IProduct
    Function GetProductsByID(ByVal IDs As Integer(), ByVal LoadImages As Boolean) As System.Collections.ArrayList
    Function GetProductsByID(ByVal IDs As Integer(), ByVal LoadImages As Boolean, ByVal ApprovedOnly As Boolean) As System.Collections.ArrayList
    ''' <summary>
    ''' The return value is an eWebReturnCode, not a product, so the outcome has to be read from
    ''' that code.
    ''' </summary>
    Function GetProductByURLTag(ByVal URLTag As String, ByVal CategoryPath As String) As eWebReturnCode
    Function GetProductsForPriceControl() As System.Collections.ArrayList
    Function GetProductsForApproval() As System.Collections.ArrayList
    Function GetProductsForRecovery() As System.Collections.ArrayList
    Function GetNewProducts() As System.Collections.ArrayList
    Function GetFeaturedProducts() As System.Collections.ArrayList
    Function GetFeaturedProducts(ByVal Shuffle As Boolean) As System.Collections.ArrayList
    Function GetProductsByKeyword(ByVal Keyword As String, ByVal LoadCars As Boolean) As System.Collections.ArrayList
    Function GetProductsByCar(ByVal CarMake As IProductMake, ByVal CarModel As IProductModel, ByVal Year As Integer, ByVal LoadCars As Boolean) As System.Collections.ArrayList
    Function GetProductChanges() As System.Data.DataTable
    Function GetProductTiresByWheels(ByVal FrontWheel As IProductWheel, ByVal RearWheel As IProductWheel) As System.Collections.ArrayList
    ''' <summary>
    ''' These three return IProduct arrays rather than ArrayLists; FindNotMatchingProducts takes a
    ''' second IProductList to compare against.
    ''' </summary>
    Function GetProductsByRelevancy(ByVal Text As String) As IProduct()
    Function FindNotMatchingProducts(ByVal List As IProductList) As IProduct()
    Function FindProductByCategory(ByVal Cat1 As IProductCategory, ByVal Cat2 As IProductCategory, ByVal Cat3 As IProductCategory) As IProduct()

    Function Count() As Long
    ''' <summary>
    ''' This Count form takes an eStatus argument besides the plain Count above.
    ''' </summary>
    Function Count(ByVal Status As eStatus) As Long
    Function Delete(ByVal prod As IProduct) As Boolean
    Function DeleteAll() As Boolean
    Function RecoverAll() As Boolean
    Default ReadOnly Property Item(ByVal id As Long) As IProduct
    Function Save() As Boolean
    ''' <summary>
    ''' GetList is a read-write Property here, not a Function as in the other list contracts, so an
    ''' ArrayList can be assigned to it.
    ''' </summary>
    Property GetList() As System.Collections.ArrayList
    Function NewProduct() As IProduct
    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean
    Property Parent() As IProductCategory
    Function ResetLocalStatus(ByVal NewState As eStatus) As Boolean
    Function ResetStatus(ByVal NewState As eStatus) As Boolean

    Function IsSpiderURLUnique(ByVal Product As IProduct) As Boolean
    Function IsSpiderTitleUnique(ByVal Product As IProduct) As Boolean
    Function IsSpiderDescriptionUnique(ByVal Product As IProduct) As Boolean

    Function Clone() As IProductList

    Function ExpireGoogleProducts() As Boolean
    Function ExpireBingProducts() As Boolean

    ''' <summary>
    ''' ParseImportData returns an ArrayList and InjectImportData accepts one, so the parsed result
    ''' can be passed straight on. Headers is a String array and Content a single String.
    ''' </summary>
    Function ParseImportData(ByVal Headers As String(), ByVal Content As String) As System.Collections.ArrayList
    Sub InjectImportData(ByVal subjects As System.Collections.ArrayList)

    Function SaveOutOfStockRule(ByVal Rule As eOutOfStockRule) As Boolean

    Function GetProductOverview() As System.Data.DataSet

End Interface
