''' <summary>
''' Declares the collection of tires under one IProduct. Tires are found by Int64 id or by part
''' number, and two more overloads add exact-match and manufacturer-part-number switches. GetList
''' has three shapes: an untyped ArrayList, a typed array that can leave out deleted tires, and
''' IProductWheelCombo arrays built for an IProductWheelApplication. The list also hands out new ids
''' and offers price ranges and diameter filtering.
''' </summary>
Public Interface IProductTireList
#Region "Properties"

    Property Parent() As IProduct

    ''' <summary>
    ''' Two counts are exposed; which tires each one includes is decided by the implementation.
    ''' </summary>
    Function CountAll() As Int64
    Function Count() As Int64
    Function Delete(ByVal Tire As IProductTire) As Boolean
    ReadOnly Property Item(ByVal id As Int64) As IProductTire
    ReadOnly Property Item(ByVal PartNo As String) As IProductTire
    ReadOnly Property Item(ByVal PartNo As String, ByVal ExactMatch As Boolean) As IProductTire
    ReadOnly Property Item(ByVal PartNo As String, ByVal ExactMatch As Boolean, ByVal CheckManufacturerPartNo As Boolean) As IProductTire

    Function NewTire() As IProductTire

    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean

    Function GetList() As ArrayList
    Function GetList(ByVal ExcludeDeleted As Boolean) As IProductTire()
    Function GetList(ByVal Application As IProductWheelApplication) As IProductWheelCombo()
    Function Clone() As IProductTireList
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProduct) As Boolean

    Function Validate() As ArrayList

    Function NumberOfChildImages() As Integer
    Function GetNewID() As Integer

    ReadOnly Property MinPrice As Double
    ReadOnly Property MaxPrice As Double

    ReadOnly Property MinCost As Double
    ReadOnly Property MaxCost As Double

    ReadOnly Property MinJobber As Double
    ReadOnly Property MaxJobber As Double

    ReadOnly Property MinMSRP As Double
    ReadOnly Property MaxMSRP As Double

    ReadOnly Property AllPartNumbers() As ArrayList
    ReadOnly Property AllManufacturerPartNumbers() As ArrayList

    Function DiameterFilterOptions() As IProductFilterOption()
    ''' <summary>
    ''' Takes an Integer diameter while IProductTire.Diameter is a Single, so callers pass a
    ''' whole-number value here.
    ''' </summary>
    ReadOnly Property IsDiameterExists(ByVal Diameter As Integer) As Boolean

#End Region

End Interface
