''' <summary>
''' Declares the contract for one tire variant of a product: its size fields, ratings, prices, item
''' and box dimensions, identifying codes, lifecycle dates, and child lists for images,
''' specifications and dependencies. Each tire points back to an IProductTireList through Parent.
''' IsValidTire tests the tire against an IProductWheelApplication and takes a CheckFront flag.
''' Implementers also satisfy ISingleBaseValidator and IComparable.
''' </summary>
Public Interface IProductTire
    Inherits ISingleBaseValidator, IComparable

#Region "Properties"
    Property ID() As Integer
    Property SectionWidth() As Integer
    Property AspectRatio() As Single
    Property Diameter() As Single
    Property SpeedRating() As String
    Property LoadIndex() As Integer
    Property TireType() As String
    Property LoadRange() As String
    Property SideWall() As IProductTireSideWall
    Property Price() As Double
    Property Cost() As Double
    Property Msrp() As Double
    Property Jobber() As Double
    Property noPrice() As Boolean
    Property SideNote() As String
    Property Weight() As Double
    Property Length() As Double
    Property Width() As Double
    Property Height() As Double
    Property WeightBox() As Double
    Property LengthBox() As Double
    Property WidthBox() As Double
    Property HeightBox() As Double
    Property PartNo() As String
    Property ManufacturePartNo() As String
    Property CodeUPC() As String
    Property CodeEAN() As String
    Property CreateDate() As DateTime
    Property DiscontinuedDate() As DateTime
    Property DiscontinuedWarning() As DateTime
    Property DeletedDate() As DateTime
    Property DeletedBy() As IUser
    Property Images() As IProductImageList
    Property Specifications() As IProductSpecCatList
    Property HostStoreID() As String
    Property HostTireID() As Integer
    Property Parent() As IProductTireList
    Property Dependancies() As IProductDependancyList

#End Region

#Region "Methods"
    Function Clone() As IProductTire
    Function Duplicate() As IProductTire

    Property Discount() As Double
    Property DiscountType() As eCostRelation
    Property DiscountCreated() As DateTime

    ReadOnly Property IsDirtyLocal() As Boolean
    ''' <summary>
    ''' Takes the owning IProductTireList alongside the new eStatus. Unlike IProductSubscription,
    ''' this contract has no ResetStatus companion.
    ''' </summary>
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductTireList) As Boolean

    ReadOnly Property IsValidTire(ByVal App As IProductWheelApplication, ByVal CheckFront As Boolean) As Boolean

    ''' <summary>
    ''' InventoryQty and ReservedQty are read-only Int32 values, so the stock figures come from the
    ''' implementation and cannot be assigned through this interface.
    ''' </summary>
    ReadOnly Property InventoryQty() As Int32
    ReadOnly Property ReservedQty() As Int32

    ReadOnly Property TireCode() As String

#End Region

End Interface
