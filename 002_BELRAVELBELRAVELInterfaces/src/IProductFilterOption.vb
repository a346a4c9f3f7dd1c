''' <summary>
''' One selectable value of a filter, with a product count and a back link to its option list.
''' ParentFilterID and ParentFilterName give the owning filter's identity without walking Parent by
''' hand. Tag and SupportObject are untyped Object slots, so callers cast whatever they stored.
''' </summary>
Public Interface IProductFilterOption
    Inherits ISingleBase
    Property ID() As Integer
    Property Name() As String
    Property ProductCount() As Integer
    Property Parent() As IProductFilterOptionList
    ReadOnly Property ParentFilterID() As Integer
    ReadOnly Property ParentFilterName() As String
    ReadOnly Property IsDirtyLocal() As Boolean
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductFilterOptionList)
    Function ResetStatus(ByVal NewState As eStatus, ByVal Parent As IProductFilterOptionList)
    Property Tag() As Object
    Property SupportObject() As Object

    'Enhanced Property
    Function Clone() As IProductFilterOption
End Interface
