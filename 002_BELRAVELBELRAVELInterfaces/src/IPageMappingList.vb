''' <summary>
''' Loads, edits and saves page mappings. Unlike most lists in this group, GetList returns a typed
''' List(Of IPageMapping).
''' </summary>
Public Interface IPageMappingList
    Function [Count]() As Long
    Default ReadOnly Property [Item](ByVal id As Long) As IPageMapping
    Function [Save]() As Boolean
    Function [Load]() As Boolean
    Function [GetList]() As List(Of IPageMapping)
    ReadOnly Property [IsDirty]() As Boolean
    Function NewMapping() As IPageMapping
    Function Delete(ByVal Mapping As IPageMapping) As Boolean
End Interface
