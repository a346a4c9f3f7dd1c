''' <summary>
''' Defines the set of options belonging to one IProduct, with a Parent link to it and option
''' lookups by id or name. The default property ChoiceItem reaches past the options straight to a
''' choice by ChoiceID. The GetProductOptionChoice overloads search by ID or part number, adding
''' flags for exact matching and for also checking manufacturer part numbers. IsDirty and
''' IsDirtyLocal report changes, and ResetLocalStatus sets a new eStatus while relinking the list to
''' a product. Read-only Min and Max pairs for price, cost, Jobber and MSRP, along with
''' TotalPartNumbers and two part-number ArrayLists, give list-wide figures.
''' </summary>
Public Interface IProductOptionList

    Property Parent() As IProduct

    Function Count() As Long
    Default ReadOnly Property ChoiceItem(ByVal ChoiceID As Integer) As IProductOptionChoice
    Function Delete(ByVal Opt As IProductOption) As Boolean
    ReadOnly Property Item(ByVal id As Long) As IProductOption
    ReadOnly Property Item(ByVal Name As String) As IProductOption
    ReadOnly Property PrimaryOption() As IProductOption
    Function NewOption() As IProductOption
    ReadOnly Property IsDirty() As Boolean

    'Tracks local changes
    ReadOnly Property IsDirtyLocal() As Boolean

    Function GetList() As ArrayList
    Function GetList(ByVal ExcludeDeleted As Boolean) As IProductOption()

    Function GetProductOptionChoice(ByVal ID As Integer) As IProductOptionChoice
    Function GetProductOptionChoice(ByVal PartNo As String) As IProductOptionChoice
    Function GetProductOptionChoice(ByVal PartNo As String, ByVal ExactMatch As Boolean) As IProductOptionChoice

    Function GetProductOptionChoice(ByVal PartNo As String, ByVal ExactMatch As Boolean, ByVal CheckManufacturerPartNo As Boolean) As IProductOptionChoice

    Function Clone() As IProductOptionList

    'Sets local unchanged flags
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProduct) As Boolean

    ReadOnly Property IsPopulatedList() As Boolean

    Function Validate() As ArrayList

    Function NumberOfChildImages() As Integer

    ' Added to pick up price info when this option has children options
    ReadOnly Property MinPrice() As Double
    ReadOnly Property MaxPrice() As Double
    ReadOnly Property MinCost() As Double
    ReadOnly Property MaxCost() As Double
    ReadOnly Property MinJobber() As Double
    ReadOnly Property MaxJobber() As Double
    ReadOnly Property MinMSRP() As Double
    ReadOnly Property MaxMSRP() As Double

    ReadOnly Property TotalPartNumbers() As Integer
    ReadOnly Property AllPartNumbers() As ArrayList
    ReadOnly Property AllManufacturerPartNumbers() As ArrayList

End Interface
