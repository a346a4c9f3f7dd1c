''' <summary>
''' Declares an article shaped for web rendering. It holds car make and model names and ids in place
''' of the object references IArticle uses. Years and ChildCount are Short, which caps them at
''' 32767.
''' </summary>
Public Interface IArticleWeb
    Property ArticleProducts() As List(Of IArticleProduct)

    Property CarMakeName() As String
    Property CarModelName() As String
    Property CarMakeID() As Integer
    Property CarModelID() As Integer
    Property CarModelStartYear() As Short
    Property CarModelEndYear() As Short
    Property APSType() As eAPSArticleType

    Property Text() As String
    Property RssTitle() As String
    Property RssURL() As String
    Property ShowProductsAboveText() As Boolean
    Property BottomText() As String
    Property ChildCount() As Short
    Property Children() As List(Of IArticleWeb)
    Property ID() As Integer
    Property Title() As String
    Property AnchorText() As String
    Property Description() As String
    Property Keywords() As String
    Property ShowVehicleSearch() As eArticleVehicleSearch
    Property APSDescriptionID() As Integer
    Property LayoutPageID() As Integer
    Property CategoryID() As Integer
    Property HiddenFlag() As Integer
    Property Author() As String
    Property UpdateDate() As Date
    Property Type() As Integer
    Property SearchTags() As HashSet(Of String)

    Function SideProductsExist() As Boolean
    ''' <summary>
    ''' Takes the IArticleBridge as an argument, so the caller supplies the source from which child
    ''' articles are obtained.
    ''' </summary>
    Function ChildrenArticles(Bridge As IArticleBridge) As List(Of IArticleWeb)
End Interface
