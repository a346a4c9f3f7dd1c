''' <summary>
''' Declares a named group of IRedirectURL items returned by GroupURLs. It can be matched against a
''' product list or an article category list passed in, and exposes a matched title and an HTML
''' preview string.
''' </summary>
Public Interface IRedirectURLGroup

    ReadOnly Property Items() As IRedirectURL()
    Property Name() As String
    ReadOnly Property MatchingProducts(ByVal ProductList As IProductList) As IProduct()
    ReadOnly Property MatchingArticles(ByVal ArticleCatList As IArticleCategoryList) As IArticle()
    ReadOnly Property MatchedTitle() As String

    Function PreviewHTML() As String

End Interface
