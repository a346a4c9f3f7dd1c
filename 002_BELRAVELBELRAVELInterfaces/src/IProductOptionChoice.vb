''' <summary>
''' Defines one choice within a product option. It carries a name and pricing (Price, Cost, MSRP,
''' Jobber, NoPrice, and a Discount whose meaning comes from an eCostRelation type), item and boxed
''' dimensions, identifying codes and dates. It also holds downloadable content and an optionally
''' attached product. Choices can nest: ParentOptionChoice points up, ChildrenOptionChoices lists
''' those below, and GetAvailableParentChoices returns candidates for the parent slot. Each choice
''' links back to its IProductOptionChoiceList through Parent, and ResetLocalStatus takes that list
''' so the link is set together with the status. Dependancies, Specifications and the
''' UpsellProductIDs array, which is edited by AddUpsellProduct and RemoveUpsellProduct, hang off
''' the choice. InventoryQty and ReservedQty are read-only, so stock levels are not set through this
''' interface.
''' </summary>
Public Interface IProductOptionChoice
    Inherits System.IComparable, ISingleBaseValidator


#Region " Field Declarations "

    Property Images() As IProductImageList
    Property ID() As Integer
    Property ParentOptionChoice() As IProductOptionChoice
    ReadOnly Property ChildrenOptionChoices() As IProductOptionChoice()

#End Region

    Property Name() As String
    Property DefaultChoice() As Boolean
    Property Price() As Double
    Property Cost() As Double
    Property MSRP() As Double
    Property Jobber() As Double
    Property NoPrice() As Boolean
    Property DisplayOrder() As Integer
    Property Weight() As Double
    Property Length() As Double
    Property Width() As Double
    Property Height() As Double
    Property WeightBox() As Double
    Property LengthBox() As Double
    Property WidthBox() As Double
    Property HeightBox() As Double
    Property SideNotes() As String
    Property PartNo() As String
    Property ManufacturePartNo() As String
    Property CodeUPC() As String
    Property CodeEAN() As String
    Property CreateDate() As Date
    Property DisconinueDate() As DateTime
    Property DisconinueWarningDate() As DateTime
    Property DeletedDate() As Date
    Property DeletedBy() As IUser
    Property AttachedProduct() As IProduct
    Property AttachedProductFree() As Boolean
    Property DownloadName() As String
    Property DownloadFilename() As String
    Property DownloadURL() As String
    Property Parent() As IProductOptionChoiceList

    'Tracks local changes
    ReadOnly Property IsDirtyLocal() As Boolean

    'Sets local unchanged flags
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductOptionChoiceList) As Boolean

    ReadOnly Property FullName() As String

#Region " Methods "

    Function GetAvailableParentChoices() As IProductOptionChoice()
    Function UploadDownloadableContent() As Boolean
    Property Dependancies() As IProductDependancyList

    Property Specifications() As IProductSpecCatList
    Property UpsellProductIDs() As Integer()
    Property HostStoreID() As String
    Property HostChoiceID() As Integer
    Sub AddUpsellProduct(ByVal ProdID As Integer)
    Sub RemoveUpsellProduct(ByVal ProdID As Integer)

    'Copies Name, Price, Part, etc. into a new option that has not yet been saved
    Function Clone() As IProductOptionChoice

    'Returns a new copy and set copy IsNew to True
    Function Duplicate() As IProductOptionChoice

    Property Discount() As Double
    Property DiscountType() As eCostRelation
    Property DiscountCreated() As Date


    'Physical inventory
    ReadOnly Property InventoryQty() As Integer
    'Reserved inventory
    ReadOnly Property ReservedQty() As Integer

#End Region

End Interface
