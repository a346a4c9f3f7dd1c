''' <summary>
''' Declares the list of META tags, with Load, Save, NewTag and Delete plus IsDirty. Tags can be
''' found by name or by Int64 id.
''' </summary>
Public Interface IMETAtagList
    Function Count() As Int64
    ReadOnly Property [Item](ByVal Name As String) As IMETAtag
    ReadOnly Property [Item](ByVal id As Int64) As IMETAtag

    Function Save() As Boolean
    Function Load() As Boolean
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

    Function NewTag() As IMETAtag

    Function Delete(ByVal Tag As IMETAtag) As Boolean

End Interface
