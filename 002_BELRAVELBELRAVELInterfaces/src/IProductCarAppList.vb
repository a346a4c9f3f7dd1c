''' <summary>
''' Contract for the car applications owned by one product, with Parent pointing back to that
''' product. Entries are looked up by numeric id or by name through the two Default Item overloads.
''' They are created with NewCarApplication, swapped with Replace and removed with Delete. Two dirty
''' flags, IsDirty and IsDirtyLocal, are exposed. The read-only aggregate members below answer
''' questions about the list as a whole: price ranges, part numbers, the makes present, and
''' existence checks by make, model, year and submodel.
''' </summary>
Public Interface IProductCarAppList
    Property Parent() As IProduct 'reference to the parent product object
    Function Count() As Long
    Function Delete(ByVal CarApp As IProductCarApp) As Boolean
    Default ReadOnly Property Item(ByVal id As Long) As IProductCarApp
    Default ReadOnly Property Item(ByVal Name As String) As IProductCarApp
    Function NewCarApplication() As IProductCarApp

    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean
    ''' <summary>
    ''' The four GetList overloads form a chain that adds one argument at a time: a part number,
    ''' then the ExactMatch flag, then the CheckManufacturerPartNo flag. Each returns an untyped
    ''' ArrayList, so callers cast every element themselves.
    ''' </summary>
    Function GetList() As System.Collections.ArrayList
    Function GetList(ByVal PartNo As String) As System.Collections.ArrayList
    Function GetList(ByVal PartNo As String, ByVal ExactMatch As Boolean) As System.Collections.ArrayList
    Function GetList(ByVal PartNo As String, ByVal ExactMatch As Boolean, ByVal CheckManufacturerPartNo As Boolean) As System.Collections.ArrayList

    Function Clone() As IProductCarAppList

    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProduct) As Boolean
    Function Replace(ByVal OldApplication As IProductCarApp, ByVal NewApplication As IProductCarApp) As Boolean

    Function Validate() As System.Collections.ArrayList


    Function NumberOfChildImages() As Integer

    Function GetNewID() As Integer

    'Enhanced properties
    ReadOnly Property MinPrice() As Double
    ''' <summary>
    ''' Min and Max come in pairs for price, cost, jobber and MSRP. Each is an argument-free
    ''' read-only Double, so it is one figure for the list rather than one per entry.
    ''' </summary>
    ReadOnly Property MaxPrice() As Double
    ReadOnly Property MinCost() As Double
    ReadOnly Property MaxCost() As Double
    ReadOnly Property MinJobber() As Double
    ReadOnly Property MaxJobber() As Double
    ReadOnly Property MinMSRP() As Double
    ReadOnly Property MaxMSRP() As Double
    ReadOnly Property TotalPartNumbers() As Integer
    ReadOnly Property AllPartNumbers() As System.Collections.ArrayList
    ReadOnly Property AllManufacturerPartNumbers() As System.Collections.ArrayList

    'Property to return all Makes in the aggregate list
    ReadOnly Property Makes() As IProductMake()
    ''' <summary>
    ''' Items takes a make ID and a submodel ID together and returns an array, so zero, one or
    ''' several car applications can come back for one pair.
    ''' </summary>
    ReadOnly Property Items(ByVal MakeID As Integer, ByVal SubmodelID As Integer) As IProductCarApp()

    'New properties
    ReadOnly Property IsRestrictionExists(ByVal Type As eProductCarRestriction) As Boolean
    ReadOnly Property IsMakeExists(ByVal MakeID As Integer) As Boolean
    ReadOnly Property IsModelExists(ByVal ModelID As Integer) As Boolean
    ''' <summary>
    ''' IsYearExists pairs the year with a model ID, while IsSubModelExists pairs it with a submodel
    ''' ID; both IDs are Integer, so swapping them still compiles.
    ''' </summary>
    ReadOnly Property IsYearExists(ByVal ModelID As Integer, ByVal Year As Integer) As Boolean
    ReadOnly Property IsSubModelExists(ByVal SubModelID As Integer, ByVal Year As Integer) As Boolean

End Interface
