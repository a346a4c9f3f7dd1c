''' <summary>
''' Declares the collection of wheels under one IProduct and follows IProductTireList. It has id and
''' part-number lookups with exact-match and manufacturer-part-number switches, three GetList shapes
''' including IProductWheelCombo arrays for an application, and new-id allocation. It also gives
''' price, cost, jobber and MSRP ranges. On top of that it adds finish filtering and a diameter
''' filter overload that takes an array of applications.
''' </summary>
Public Interface IProductWheelList
#Region "Properties"

    Property Parent() As IProduct

    Function Count() As Int64
    Function CountAll() As Int64
    Function Delete(ByVal Wheel As IProductWheel) As Boolean
    ReadOnly Property Item(ByVal id As Int64) As IProductWheel
    ReadOnly Property Item(ByVal PartNo As String) As IProductWheel
    ReadOnly Property Item(ByVal PartNo As String, ByVal ExactMatch As Boolean) As IProductWheel
    ReadOnly Property Item(ByVal PartNo As String, ByVal ExactMatch As Boolean, ByVal CheckManufacturerPartNo As Boolean) As IProductWheel

    Function NewWheel() As IProductWheel

    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean

    Function GetList() As ArrayList
    Function GetList(ByVal ExcludeDeleted As Boolean) As IProductWheel()
    Function GetList(ByVal Application As IProductWheelApplication) As IProductWheelCombo()
    Function Clone() As IProductWheelList
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProduct) As Boolean

    Function Validate() As ArrayList

    Function NumberOfChildImages() As Integer
    ''' <summary>
    ''' Returns an Integer while Item looks up by Int64, so the ids handed out here fit the narrower
    ''' type.
    ''' </summary>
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
    ''' This overload builds diameter options for several IProductWheelApplication fitments in one
    ''' call. The parameterless form takes no fitment at all.
    ''' </summary>
    Function DiameterFilterOptions(ByVal AppList As IProductWheelApplication()) As IProductFilterOption()
    Function FinishFilterOptions() As IProductFilterOption()
    ReadOnly Property IsDiameterExists(ByVal Diameter As Integer) As Boolean
    ''' <summary>
    ''' Takes an integer that matches IProductWheelFinish.ID, not the finish object or its name.
    ''' </summary>
    ReadOnly Property IsFinishExists(ByVal FinishID As Integer) As Boolean

#End Region

End Interface
