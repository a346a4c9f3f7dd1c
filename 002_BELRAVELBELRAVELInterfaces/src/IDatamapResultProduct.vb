''' <summary>
''' A parsed product grouping IDatamapResultApp rows under an anchor column and anchor text. Rows
''' can be looked up by name or ID, sorted by a column, duplicated, or added empty. The product also
''' manages images: selection, similar-result filtering, removal of bad images, and conversion
''' between images and URLs. An upload is started by StartImageUpload, with IsImagesUploading,
''' progress, error and cancel members and the ImageUploadProgressChanged event. IsValid and
''' IsValidated are read-only state flags.
''' </summary>
Public Interface IDatamapResultProduct

    ReadOnly Property Columns() As ArrayList
    ReadOnly Property ColumnList() As IDatamapColumnList

    ReadOnly Property AnchorText() As String
    ReadOnly Property AnchorColumn As IDatamapColumn

    ReadOnly Property Results() As ArrayList
    ReadOnly Property Results(ByVal Unique As Boolean) As ArrayList
    ReadOnly Property Item(ByVal Name As String) As IDatamapResultApp
    ReadOnly Property Item(ByVal ID As Integer) As IDatamapResultApp

    Property ProductType() As eProductType
    Property BELRAVELProduct() As IProduct
    Function SortApplications(ByVal Column As IDatamapColumn) As Boolean
    Function DuplicateApplication(ByVal App As IDatamapResultApp) As IDatamapResultApp
    ReadOnly Property DuplicateApplications() As IDatamapResultApp()

    'Images
    ReadOnly Property AvailableImages(ByVal IncludeSimilarResult As Boolean) As IDatamapImage()
    ReadOnly Property SelectedImages() As IDatamapImage()
    ReadOnly Property AllImages(ByVal IncludeSimilarResult As Boolean) As IDatamapImage()
    Function ImageByName(ByVal Name As String) As IDatamapImage

    Sub AddImage(ByVal NewImage As IDatamapImage)
    Sub ClearImages()
    Sub RemoveImage(ByVal Image As IDatamapImage)

    Sub StartImageUpload()

    ReadOnly Property IsCleaningImages As Boolean
    ReadOnly Property IsImagesUploading As Boolean
    ReadOnly Property ImageUploadProgress As Integer
    Sub CancelImageUpload()

    ''' <summary>
    ''' The event passes the product itself as sender, so a handler subscribed to several products
    ''' can tell which one raised it.
    ''' </summary>
    Event ImageUploadProgressChanged(ByVal sender As IDatamapResultProduct)

    ReadOnly Property ImageUploadError As Exception

    Function CleanBadImages() As Integer

    Function EmptyApplication() As IDatamapResultApp

    Function Clone() As IDatamapResultProduct

    Function CreateImagesFromURLs() As Boolean
    Function CreateURLsFromImages() As Boolean

    ReadOnly Property IsValid As Boolean
    ReadOnly Property IsValidated As Boolean

End Interface
