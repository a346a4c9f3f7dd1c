''' <summary>
''' Declares one wheel variant of a product: dimensions, finish, offset, hub bore, pricing, item and
''' box measurements, codes, lifecycle dates, and child image, specification and dependency lists.
''' Bolt patterns and tire brands can be replaced in full through SetBoltPatterns and SetTireBrands,
''' or changed one item at a time with the Add and Remove functions. Read-only array properties
''' expose the current contents. IsValidWheel tests the wheel against an IProductWheelApplication
''' with a CheckFront flag, in the same form as IProductTire.IsValidTire.
''' </summary>
Public Interface IProductWheel
    Inherits ISingleBaseValidator, IComparable

#Region "Properties"
    Property ID() As Integer
    ''' <summary>
    ''' WheelDiameter is a Double while WheelWidth and HubBore are Single, so arithmetic that mixes
    ''' them widens to Double.
    ''' </summary>
    Property WheelDiameter() As Double
    Property WheelWidth() As Single
    Property Finish() As IProductWheelFinish
    Property Offset() As Integer
    Property xFactor() As Integer
    Property HubBore() As Single

    ''' <summary>
    ''' These are returned as typed arrays, but the Set methods take an ArrayList. Callers therefore
    ''' build an ArrayList to replace the contents and read them back as an array.
    ''' </summary>
    ReadOnly Property BoltPatterns() As IProductWheelBoltPattern()
    ReadOnly Property TireBrands() As IProductBrand()
    ReadOnly Property AllBoltPatterns() As String
    ''' <summary>
    ''' Takes an IProductWheelBoltPattern object. The interface does not say whether a match is by
    ''' reference or by the Lugs and Circle values.
    ''' </summary>
    ReadOnly Property BoltPatternExists(ByVal Pattern As IProductWheelBoltPattern) As Boolean

    Sub SetBoltPatterns(ByVal List As ArrayList)
    Sub SetTireBrands(ByVal List As ArrayList)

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
    Property HostWheelID() As Integer
    Property GoogleID() As String
    Property GoogleUpdateDate() As DateTime
    Property Parent() As IProductWheelList
    Property Dependancies() As IProductDependancyList

#End Region

#Region "Methods"
    Function AddTireBrand(ByVal B As IProductBrand) As Boolean
    Function RemoveTireBrand(ByVal B As IProductBrand) As Boolean
    Function AddBoltPattern(ByVal B As IProductWheelBoltPattern) As Boolean
    Function RemoveBoltPattern(ByVal B As IProductWheelBoltPattern) As Boolean

    Function Clone() As IProductWheel
    Function Duplicate() As IProductWheel

    Property Discount() As Double
    Property DiscountType() As eCostRelation
    Property DiscountCreated() As DateTime

    ReadOnly Property IsDirtyLocal() As Boolean
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductWheelList) As Boolean

    ReadOnly Property IsValidWheel(ByVal App As IProductWheelApplication, ByVal CheckFront As Boolean) As Boolean

    ReadOnly Property FullName() As String

    ReadOnly Property InventoryQty() As Int32
    ReadOnly Property ReservedQty() As Int32

#End Region

End Interface
