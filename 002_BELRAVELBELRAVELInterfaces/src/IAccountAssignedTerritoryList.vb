''' <summary>
''' A load/save list of IZip entries for one parent account, indexed by a String id, with Delete and
''' a dirty flag.
''' </summary>
Public Interface IAccountAssignedTerritoryList
    Function Count() As Long
    ReadOnly Property Item(ByVal id As String) As IZip
    Function Delete(ByVal Territory As IZip) As Boolean
    Property Parent() As IAccount
    Function Load() As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
End Interface
