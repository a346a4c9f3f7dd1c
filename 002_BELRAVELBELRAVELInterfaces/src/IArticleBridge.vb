''' <summary>
''' Declares a provider for the article side. It returns category lists, full article lists,
''' web-facing IArticleWeb lists, vehicle descriptions as a DataSet, and popular search keywords as
''' DataTables. It also manages block templates through get, save and delete calls and accepts a
''' store type with vehicle and wheel support flags. Its APS vehicle, brand and article methods take
''' the same kinds of arguments as the loader methods on IArticleCategoryList and IArticleList.
''' </summary>
Public Interface IArticleBridge
    Function GetArticleCategories() As IArticleCategoryList
    Function GetAPSProductVehicles(ByVal ProductCrawlerURL As String) As IArticleCategoryList
    Function GetAPSCustomVehicles(ByVal AnchorText As String) As IArticleCategoryList
    Function GetAPSCustomVehicles(ByVal AnchorText As String, ByVal Makes As IProductMakeList) As IArticleCategoryList
    Function GetChildArticles(ByVal ParentArticleID As Integer) As List(Of IArticleWeb)
    Function GetChildArticlesFull(ByVal ParentArticleID As Integer) As IArticleList
    Function GetAPSArticles(ByVal Product As IProduct, ByVal AnchorText As String, ByVal ModelsIDs As String(), ByVal DescriptionID As Integer) As IArticleList
    Function GetAPSArticles(ByVal Type As eAPSArticleType, ByVal AnchorText As String, ByVal Makes As IProductMakeList, ByVal DescriptionID As Integer) As IArticleList
    Function GetVehicleDescription(ByVal ModelIDs As String(), ByVal ShowDescription As Integer, ByVal DescID As Integer) As DataSet
    Function LoadAPSBrands(ByVal Brand As IProductBrand, ByVal Products As ArrayList) As IArticleCategoryList
    Function LoadArticles(ByVal apsType As eAPSArticleType, ByVal ID As Integer, ByVal ParentID As Integer, ByVal CategoryID As Integer, ByVal SearchText As String, ByVal AllowedOnly As Boolean, ByVal AnchorText As String, IncludeDeleted As Boolean) As ArrayList
    ''' <summary>
    ''' Returns the article and also writes a status into webResponse, which is ByRef, so the caller
    ''' gets both from one call.
    ''' </summary>
    Function LoadArticle(ByVal AnchorText As String, ByRef webResponse As eWebReturnCode) As IArticle
    Function GetPopularSearchKeywords() As System.Data.DataTable
    Function GetPopularSearchKeywordsRedirects() As System.Data.DataTable
    Function GetBlocksTempatesList() As List(Of IBlocksTemplate)
    Function GetBlocksTempate(id As Integer) As IBlocksTemplate
    Sub SaveBlocksTemplate(template As IBlocksTemplate)
    Sub DeleteBlocksTemplate(id As Integer)
    Sub SetStoreType(StoreType As eStoreType, SupportVehicles As Boolean, SupportWheels As Boolean)
End Interface
