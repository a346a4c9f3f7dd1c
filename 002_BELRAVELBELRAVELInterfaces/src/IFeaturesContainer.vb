''' <summary>
''' Configures one featured block on a page: which kind of feature it is, its title and position,
''' and how many items it shows and how they are laid out.
''' </summary>
Public Interface IFeaturesContainer

    ''' <summary>
    ''' Stored as a Byte, so None is 0 and PopularProducts is 6; an unset Key reads as None.
    ''' </summary>
    Enum eFeaturesType As Byte
        None
        FeaturedProducts
        NewProducts
        FeaturedCategories
        Specials
        FeaturedBrands
        PopularProducts
    End Enum

    Property Key() As eFeaturesType
    ReadOnly Property Name() As String
    Property CustomTitle() As String
    Property DisplayOrder() As Integer

    Property Items() As Integer
    Property ViewAll() As Boolean
    Property Slider() As Boolean
    Property ItemsPerLine() As Integer
    Property ShowMSRP() As Boolean
End Interface
