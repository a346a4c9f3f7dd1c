''' <summary>
''' Declares a product entry shown in an article: image, minimum price, link, title and side flag.
''' </summary>
Public Interface IArticleProduct
    Property ImgFilename() As String
    Property MinPrice() As Double
    Property CrawlerURL() As String
    Property CrawlerTitle() As String
    Property SideProduct() As Boolean
End Interface
