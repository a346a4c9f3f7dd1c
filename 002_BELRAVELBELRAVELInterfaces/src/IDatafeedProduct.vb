''' <summary>
''' One product entry in a feed, holding an IProduct together with its settings: an image rule,
''' flags for copying descriptions and videos, and cost and price, each given as an eCostRelation
''' plus an amount with a text form. It also carries accept, reject, last-modified and last-apply
''' dates, a ChildProduct, and price sync flags. Excluded part numbers are managed through the add,
''' remove and check members.
''' </summary>
Public Interface IDatafeedProduct
    Inherits ISingleBase

    Property Product() As IProduct
    Property ImageRule As eDatafeedRule
    Property CopyDescription As Boolean
    Property CopyVideos As Boolean
    Property CostType As eCostRelation
    Property CostAmount As Double
    Property PriceType As eCostRelation
    Property PriceAmount() As Double
    ReadOnly Property PriceTypeText As String
    ReadOnly Property CostTypeText As String

    ReadOnly Property LastModifiedDate As DateTime
    ReadOnly Property LastApplyDate As DateTime
    ReadOnly Property RestrictedBySettings As Boolean

    Property ChildProduct As IProduct
    Property AcceptDate As DateTime
    Property RejectDate As DateTime

    Property SyncPrice As Boolean
    ReadOnly Property SyncPricesDefined As Boolean

    Function AssignCategory(ByVal Cat1 As IProductCategory, ByVal Cat2 As IProductCategory, ByVal Cat3 As IProductCategory) As Boolean

    Property Parent() As IDatafeedProductList

    ReadOnly Property ExcludedPartNumbers() As String()
    Sub AddExludePartNumber(ByVal PartNo As String)
    Sub RemoveExludePartNumber(ByVal PartNo As String)
    ReadOnly Property IsPartNumberExluded(ByVal PartNo As String) As Boolean

End Interface
