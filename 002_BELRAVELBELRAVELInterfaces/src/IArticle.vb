' Declares the article model: button target codes, feed source kinds, category lists, categories,
' articles and article lists. A category list holds categories reachable by id, name or URL, and
' each category carries its own IArticleList. An article has a category, a parent list, optional
' child articles, products, car models, feed settings and an image. It can run SEO validation that
' reports through events. An article list loads articles by id, anchor text, category or search
' text, and exports and imports them.
Imports System.Drawing

#Region "Articles"

''' <summary>
''' Product1 through Product10 run consecutively from 65600 to 65609, so ProductN equals 65599 plus
''' N; for example, Product5 is 65604. MainProduct takes 65599, just below Product1.
''' </summary>
Public Enum eSiteButtonTarget
    NoLink_ConfirmButton = 65500
    Site = 65550
    Category = 65551
    MainProduct = 65599
    Product1 = 65600
    Product2 = 65601
    Product3 = 65602
    Product4 = 65603
    Product5 = 65604
    Product6 = 65605
    Product7 = 65606
    Product8 = 65607
    Product9 = 65608
    Product10 = 65609
End Enum

''' <summary>
''' Amazon is 0, so an uninitialized field of this enum type reads as Amazon.
''' </summary>
Public Enum eArticleFeedSource
    Amazon = 0  '' amazon products
    Video = 1 '' video articles
    News = 2 ''News from external feed
End Enum


Public Interface IArticleCategoryList
    Function Count() As Long


    Function Delete(ByVal Item As IArticleCategory) As Boolean
    ''' <summary>
    ''' The two default Item overloads are chosen by the argument's compile-time type. An Integer
    ''' argument widens to Long and so selects the id overload, not the name one.
    ''' </summary>
    Default ReadOnly Property Item(ByVal Id As Long) As IArticleCategory
    Default ReadOnly Property Item(ByVal Name As String) As IArticleCategory
    ReadOnly Property ItemByURL(ByVal URL As String) As IArticleCategory


    Function Load(ByVal IncludeArticles As Boolean) As Boolean
    Function LoadAPSCustomVehicles1(ByVal AnchorText As String, ByVal Makes As IProductMakeList) As Boolean
    Function LoadAPSProductVehicles1(ByVal ProductCrawlerURL As String) As Boolean
    Function LoadAPSBrands1(ByVal Brand As IProductBrand) As Boolean

    Function GetList() As System.Collections.ArrayList
    Function GetArticleList() As System.Collections.ArrayList
    Function NewCategory() As IArticleCategory
    ReadOnly Property IsDirty() As Boolean

    Function LoadByUserID(ByVal type As eBackOfficeSupplierType, ByVal UserID As Integer, ByVal IncludeArticles As Boolean) As ArrayList

#Region "search"
    ''' <summary>
    ''' VB identifiers ignore case, so the iarticle array here is an array of IArticle.
    ''' </summary>
    Function GetArticleByRelevancy(ByVal Text As String) As iarticle()
    ReadOnly Property LastUpdateDate() As DateTime


#End Region

End Interface

''' <summary>
''' Categories implement IComparable, so an ArrayList or array of them can be sorted without
''' supplying a comparer.
''' </summary>
Public Interface IArticleCategory
    Inherits ISingleBase
    Inherits IComparable

    Property ID() As Integer

    Property Name() As String
    Property GenerateSideMenu() As Boolean
    Property ExpandAllChildren() As Boolean
    Property Hide() As Boolean
    Property ScriptTop() As String
    Property ScriptBottom() As String
    Property CrawlerURL() As String

    ''' <summary>
    ''' Tags are held in a HashSet with the default case-sensitive string comparison. Adding the
    ''' same tag twice keeps one entry, while "Tag" and "tag" stay distinct.
    ''' </summary>
    Property SearchTags() As HashSet(Of String)
    ReadOnly Property AvailableSearchTags() As HashSet(Of String)


    Property Parent() As IArticleCategoryList
    Property Articles() As IArticleList
    Property APSType() As eAPSArticleType
    Function ShallowClone() As IArticleCategory

End Interface

Public Interface IArticle
    Inherits ISingleBaseValidator

    Property ID() As Integer
    'Category is no longer parent ID. Now we support assignment of the article to multiple categories
    Property Category() As IArticleCategory

    Property Title() As String
    Property AnchorText() As String
    Property Description() As String
    Property Keywords() As String
    Property Text() As String
    ReadOnly Property SpinText() As String
    'In Build Area use DB Model (GetText!). In Render Area use Text
    Property BottomText() As String

    Property PlainText() As String

    Property CreateDate() As Date
    Property UpdateDate() As Date

    Property ShowGoogleAds() As Boolean

    Property CarModel() As IProductModel
    Property CarMake() As IProductMake
    Property APSDescriptionID() As Integer
    Property ShowAPSvehicleDescription() As Boolean
    Property IgnoreCarYears() As Boolean
    Property Prefix() As String
    Property Suffix() As String
    Property RemovePhrase() As String
    Property OptimizeKeyword() As String
    Property OptimizeKeyword2() As String
    Property OptimizeKeyword3() As String

    Property Products() As IProductList
    Property ArticleProducts As List(Of IArticleProduct)
    Property Parent() As IArticleList

    ''' <summary>
    ''' ChildrenLoaded and Children have no setters, so SetChildren is the only member declared here
    ''' that supplies the child list.
    ''' </summary>
    ReadOnly Property ChildrenLoaded() As Boolean
    Property ChildCount() As Integer ' this number indicates how many children exists for the article
    ReadOnly Property Children() As IArticleList
    Sub SetChildren(ByVal List As IArticleList)
    ReadOnly Property WordCount() As Integer
    Property ShowProductsAboveText() As Boolean
    Property RssURL() As String
    Property RssTitle() As String
    ReadOnly Property SecondaryRSSURL() As System.Collections.ArrayList
    Property ShowVehicleSearch() As eArticleVehicleSearch

    'Get products that should appear above the content
    ReadOnly Property BodyProducts() As IProduct()
    'Get products that should appear on then right side
    ReadOnly Property SideProducts() As IProduct()
    Function Clone() As IArticle

    ''' <summary>
    ''' The model array is read-only, so changes go through AddAPSCarModel and RemoveAPSCarModel.
    ''' IsAPSCarExists is a parameterized property that takes an Integer ModelID rather than a model
    ''' object.
    ''' </summary>
    ReadOnly Property APSCarModels() As IProductModel()
    Sub AddAPSCarModel(ByVal Model As IProductModel)
    Sub RemoveAPSCarModel(ByVal Model As IProductModel)
    ReadOnly Property IsAPSCarExists(ByVal ModelID As Integer) As Boolean

    ReadOnly Property PrimaryKeywordDensity() As Double
    ReadOnly Property SecondaryKeywordDensity() As Double
    ReadOnly Property TertiaryKeywordDensity() As Double
    Event ValidationComplete(ByVal Errors As IValidationError(), ByVal Warnings As IValidationError())
    Event ValidationStarted()
    ''' <summary>
    ''' The parameterless Sub and the Function differ only in arguments. The Function returns a
    ''' Boolean and hands back the error and warning counts through its ByRef parameters, so callers
    ''' must pass variables to read them.
    ''' </summary>
    Sub ValidateSEO()
    Function ValidateSEO(ByRef ErrorCount As Integer, ByRef WarningCount As Integer) As Boolean
    Sub StopValidation()
    ReadOnly Property OptimizeKeywordDensity() As Double
    ReadOnly Property OptimizeKeywordDensity2() As Double
    ReadOnly Property OptimizeKeywordDensity3() As Double
    ReadOnly Property TotalWords() As Integer
    ReadOnly Property Keyword1Needed() As Integer
    ReadOnly Property Keyword2Needed() As Integer
    ReadOnly Property Keyword3Needed() As Integer
    Function Export(ByVal Type As eExportType) As String

    Property APSType() As eAPSArticleType
    Property DeleteDate() As Date
    Property DisplayOrder() As Integer
    Property LayoutPageID() As Integer
    Property HiddenFlag() As Integer

    Property Author() As String


#Region "feeds"
    ReadOnly Property IsFeedTemplate() As Boolean
    ReadOnly Property FeedApproved() As DateTime
    Property FeedMailbox() As IMailbox
    Property FeedKeywords() As String
    Property FeedArticlesPerDay() As Integer
    Property feedSource() As eArticleFeedSource
    Property FeedSenderEmail() As String

#End Region

#Region "Search"

    Property Type() As eArticleType

    Property SearchTags() As HashSet(Of String)

#End Region

    Property Image() As Bitmap
    ReadOnly Property IsImageDirty As Boolean

    Function Save(ByVal Filename As String) As Boolean
End Interface

Public Interface IArticleList
    Function Count() As Long

    Event ExportStatusChanged(ByVal ArticleTitle As String, ByVal ArticlePosition As Integer, ByVal TotalArticles As Integer)

    Function Delete(ByVal Item As IArticle) As Boolean
    Default ReadOnly Property Item(ByVal Id As Long) As IArticle
    Default ReadOnly Property Item(ByVal Title As String) As IArticle
    Function ReplaceItem(ByVal ID As Integer, ByVal NewItem As IArticle) As IArticle


    ''' <summary>
    ''' The five Load overloads are told apart by argument: Integer ID, String AnchorText, a
    ''' category with or without SearchText, and none. Only the AnchorText form returns
    ''' eWebReturnCode instead of Boolean.
    ''' </summary>
    Function Load(ByVal ID As Integer) As Boolean
    Function Load(ByVal AnchorText As String) As eWebReturnCode
    Function Load(ByVal Category As IArticleCategory, ByVal SearchText As String) As Boolean
    Function Load(ByVal Category As IArticleCategory) As Boolean
    Function Load() As Boolean

    Function LoadFeedArticles() As Boolean
    Function LoadAPSArticles(ByVal Type As eAPSArticleType) As Boolean
    Function LoadAPSArticles(ByVal Type As eAPSArticleType, ByVal AnchorText As String, ByVal Makes As IProductMakeList, ByVal DescriptionID As Integer) As Boolean
    Function LoadAPSArticles(ByVal Product As IProduct, ByVal AnchorText As String, ByVal ModelsIDs As String(), ByVal DescriptionID As Integer) As Boolean
    Function GetList() As System.Collections.ArrayList
    Function GetList(ByVal Category As IArticleCategory) As System.Collections.ArrayList
    Function NewArticle(ByVal Type As eArticleType) As IArticle
    Function NewArticle(ByVal SourceArtice As IArticle) As IArticle
    Function NewFeedArticle() As IArticle
    ReadOnly Property IsDirty() As Boolean
    Function Save(ByVal AdditialCategores As IArticleCategoryList) As Boolean

    Property Parent() As IArticle
    ReadOnly Property Categories As IArticleCategory()
    Function MoveArticle(ByVal Article As IArticle, ByVal ParentCategory As IArticleCategory, ByVal ParentArticle As IArticle)

    ''' <summary>
    ''' Export returns its output as a string for the chosen type, while Import reads from a file
    ''' and also takes the category list Cats.
    ''' </summary>
    Function Export(ByVal Type As eExportType) As String
    Function Import(ByVal Filename As String, Cats As IArticleCategoryList) As Boolean
End Interface
#End Region
