''' <summary>
''' Declares the settable fields of a redirect entry (ID, URL, product, article, keyword search,
''' custom URL and the ABRedirect flag), while its e404RedirectURLType stays read-only here.
''' </summary>
Public Interface IRedirectURL

#Region "Properties"
    Property ID() As Integer
    Property URL() As String
    Property ProdID() As Integer
    Property ProdName() As String
    Property ArticleID() As Integer
    Property ArticleName() As String
    Property KeywordSearch() As String
    Property CustomURL() As String
    Property ABRedirect() As Boolean
    ''' <summary>
    ''' Type cannot be assigned through this interface.
    ''' </summary>
    ReadOnly Property Type As e404RedirectURLType

#End Region

End Interface
