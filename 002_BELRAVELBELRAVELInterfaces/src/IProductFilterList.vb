''' <summary>
''' The filters of one filter category, reached back through Parent. Filters are found by name or
''' ID, created with NewFilter and removed with Delete. SortAZ is a Sub with no result, so it
''' reorders this list itself.
''' </summary>
Public Interface IProductFilterList
    Function Count() As Long
    Function Delete(ByVal Filter As IProductFilter) As Boolean
    Default ReadOnly Property Item(ByVal Name As String) As IProductFilter
    Default ReadOnly Property Item(ByVal Id As Long) As IProductFilter
    Function Load() As Boolean
    Function GetList() As System.Collections.ArrayList
    Function NewFilter() As IProductFilter

    'parent reference to the respective Category
    Property Parent() As IProductFilterCat
    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductFilterCat) As Boolean
    Function ResetStatus(ByVal NewState As eStatus, ByVal Parent As IProductFilterCat) As Boolean

    'Product Filter List Enhanced functions
    Sub SortAZ()


End Interface
