''' <summary>
''' Defines one quantity entry of a product: a Qty paired with a discount Amount whose meaning is
''' set by an eCostRelation DiscountType, plus Notes and an Opt string that
''' IProductQtyList.ItemsByOpt selects by. Both ResetLocalStatus and ResetStatus take the owning
''' IProductQtyList.
''' </summary>
Public Interface IProductQty
    Inherits System.IComparable, ISingleBaseValidator

#Region " Field Declarations "

    Property ID() As Integer
    Property Qty() As Integer
    Property DiscountType() As eCostRelation
    Property Amount() As Double
    Property Notes() As String

#End Region

    Property Parent() As IProductQtyList

    'Tracks local changes
    ReadOnly Property IsDirtyLocal() As Boolean

    'Sets local unchanged flags
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductQtyList) As Boolean

    Function ResetStatus(ByVal NewState As eStatus, ByVal Parent As IProductQtyList) As Boolean

    Function Clone() As IProductQty


#Region "Read only properties"

    ReadOnly Property DiscountText() As String

#End Region

    Property Opt() As String
End Interface
