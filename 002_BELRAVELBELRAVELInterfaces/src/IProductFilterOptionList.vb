''' <summary>
''' The options of one filter, reached back through Parent. SortOptions is a Sub with no result, so
''' it reorders this list itself; its second overload takes a Wheels Boolean.
''' </summary>
Public Interface IProductFilterOptionList
    Function Count() As Long
    Function Delete(ByVal Opt As IProductFilterOption) As Boolean
    Default ReadOnly Property Item(ByVal Name As String) As IProductFilterOption
    Default ReadOnly Property Item(ByVal Id As Long) As IProductFilterOption
    Function Load() As Boolean
    Function GetList() As System.Collections.ArrayList
    Function NewOption() As IProductFilterOption

    Property Parent() As IProductFilter
    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductFilter) As Boolean
    Function ResetStatus(ByVal NewState As eStatus, ByVal Parent As IProductFilter) As Boolean

    Sub SortOptions()
    Sub SortOptions(ByVal Wheels As Boolean)
End Interface
