Public Interface IProductCarApp
    Inherits BELRAVEL.BELRAVELInterfaces.ISingleBaseValidator, IComparable

    Property Parent() As IProductCarAppList
    Property ID() As Integer

    'Vehicle Spec
    Property Make() As IProductMake
    Property Model() As IProductModel
    Property Engine() As String
    Property InteriorOptions() As String
    Property ExteriorOptions() As String
    Property EngineOptions() As String
    Property Doors() As String
    Property Wheels() As String
    Property Transmission() As String
    Property Aspiration() As String
    Property BedType() As String
    Property BodyType() As String
    Property BrakeABS() As String
    Property BrakeType() As String
    Property CylinderType() As String
    Property EngineVersion() As String
    Property Climate() As String
    Property Navigation() As String
    Property Radio() As String
    Property HeatedSeats() As String
    Property Sunroof() As String

    'Product Spec
    Property Price() As Double
    ''' <summary>
    ''' Price, Cost, MSRP and Jobber are all Double, so misordered assignments between them compile
    ''' without complaint.
    ''' </summary>
    Property Cost() As Double
    Property MSRP() As Double
    Property Jobber() As Double
    Property NoPrice() As Boolean

    ''' <summary>
    ''' Each end of the range is stored as a separate month and year Integer, while Year and
    ''' ShortYear expose only String forms.
    ''' </summary>
    Property StartMonth() As Integer
    Property StartYear() As Integer
    Property EndMonth() As Integer
    Property EndYear() As Integer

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

    Property CreateDate() As Date
    ''' <summary>
    ''' Date is a value type and cannot be Nothing. Assigning Nothing stores Date.MinValue, which is
    ''' how an unset date reads back.
    ''' </summary>
    Property DiscontinuedDate() As Date
    Property DiscontinuedWarning() As Date
    Property DeletedDate() As Date

    Property WarningNote() As String
    Property VehicleDescription() As String

    Property DeletedBy() As IUser
    Property Images() As IProductImageList

    'Submodels
    Property SubModelsFit() As IProductSubModelList
    Property SubModelsNotFit() As IProductSubModelList

    ReadOnly Property IsDirtyLocal() As Boolean

    ReadOnly Property Name() As String
    ReadOnly Property Restrictions() As String
    ReadOnly Property Restrictions(ByVal Delimter As String) As String
    ''' <summary>
    ''' A String argument selects the delimiter overload and an eProductCarRestriction argument
    ''' selects the type overload; both return a String.
    ''' </summary>
    ReadOnly Property Restrictions(ByVal Type As eProductCarRestriction) As String

    ReadOnly Property FullName() As String
    ReadOnly Property FullName(ByVal IncludeRestrictions As Boolean) As String
    ReadOnly Property FullName(ByVal IncludeRestrictions As Boolean, ByVal IncludeNotes As Boolean) As String

    ReadOnly Property Year() As String
    ReadOnly Property ShortYear() As String
    ReadOnly Property SubModels() As String
    Property Dependancies() As IProductDependancyList
    Property Specifications() As IProductSpecCatList

    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductCarAppList) As Boolean

    ''' <summary>Store ID for Host merchant (post production). When syncing from Host side, need to make sure carApp exists in host merchant carApp list</summary>
    Property HostStoreID() As String

    ''' <summary>CarApp ID for Host merchant in Host merchant's own system (post production).</summary>
    Property HostCarAppID() As Integer

    Function Clone() As IProductCarApp
    Function Clone(ByVal ResetID As Boolean) As IProductCarApp

    Function ChangePartNum(ByVal NewPartNo As String) As Boolean

    ''' <summary>Duplicates an application specifying a new part number</summary>
    ''' <param name="NewPartNo">New part number for the duplicated application</param>
    ''' <returns>New IProductCarApp</returns>
    Function Duplicate(ByVal NewPartNo As String) As IProductCarApp

    ''' <summary>
    ''' Discount is read together with DiscountType; the amount alone does not say how it applies.
    ''' </summary>
    Property Discount() As Double
    Property DiscountType() As eCostRelation
    Property DiscountCreated() As Date

    ''' <summary>Used on SearchProductsApplications for delivering a friendlier name, not meant to be updated from interface</summary>
    Property AliasName() As String

    ''' <summary>For applications search, every app has a qtyInventory property</summary>
    ReadOnly Property InventoryQty() As Integer

    ''' <summary>For applications search, every app has a qtyReserved property</summary>
    ReadOnly Property ReservedQty() As Integer

End Interface
