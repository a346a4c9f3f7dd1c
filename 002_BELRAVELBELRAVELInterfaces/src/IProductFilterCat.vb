''' <summary>
''' A named filter category that owns an IProductFilterList through the read-only Filters property
''' and points back to its IProductFilterCatList; this contract offers no way to replace the Filters
''' list object.
''' </summary>
Public Interface IProductFilterCat
    Inherits ISingleBase

    Property ID() As Integer
    Property Name() As String
    ReadOnly Property Filters() As IProductFilterList
    Property Parent() As IProductFilterCatList 'parent reference to the correct Filter list
    ReadOnly Property IsDirtyLocal() As Boolean
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductFilterCatList) As Boolean
    Function ResetStatus(ByVal NewState As eStatus, ByVal Parent As IProductFilterCatList) As Boolean

    'Enhanced Product Spec Property
    Property AutoSorting() As Boolean
End Interface
