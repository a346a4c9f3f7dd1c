''' <summary>
''' Describes a single data feed: its identity, sharing, creation and deletion audit fields, hosting
''' store, and products, both as three read-only IDatafeedProduct arrays and as an
''' IDatafeedProductList reached through Products. Parent ties it back to the IDatafeedList that
''' holds it. ParentSubscription and ParentProduct tie it to subscription and product objects. Clone
''' returns another IDatafeed. The remaining subs and functions act either on a single
''' IDatafeedProduct or on an array of them, and Resync also takes a FullReload flag.
''' </summary>
Public Interface IDatafeed
    Inherits ISingleBase

    Property ID() As Integer
    Property Name() As String
    ReadOnly Property IsShared As Boolean
    Property Sharing As eDatafeedSharing
    Property Description() As String
    Property Notes() As String
    Property CreateDate() As DateTime
    Property CreateBy() As IUser
    Property DeleteDate As DateTime
    Property DeleteBy As IUser
    Property Parent As IDatafeedList
    ReadOnly Property HostStoreID As String
    ReadOnly Property HostCompany As String
    Property ParentSubscription As IProductSubscription
    ReadOnly Property ActiveProducts() As IDatafeedProduct()
    ReadOnly Property DeclinedProducts() As IDatafeedProduct()
    ReadOnly Property AvailableProducts As IDatafeedProduct()
    Property Products() As IDatafeedProductList
    ReadOnly Property AvailableFrom As DateTime
    ReadOnly Property ExpireOn As DateTime
    ReadOnly Property IsProductsLoaded As Boolean
    ReadOnly Property ParentProduct As IProduct
    ReadOnly Property Subscribers As Integer

    Function Clone() As IDatafeed

    ReadOnly Property LastModifyDate() As DateTime
    ReadOnly Property LastApplyDate() As DateTime

    Function SaveDetails() As Boolean
    Sub ActivateProduct(ByVal P As IDatafeedProduct)
    Sub DeativateProduct(ByVal P As IDatafeedProduct)
    Sub MakeProductAvailable(ByVal P As IDatafeedProduct)
    Sub ResetChildProducts()
    Sub ResetHostProducts()
    Sub GetLastApplyDates(ByVal List() As IDatafeedProduct)
    Sub Resync(ByVal List() As IDatafeedProduct, ByVal FullReload As Boolean)
    Sub ResyncPermission()
End Interface
