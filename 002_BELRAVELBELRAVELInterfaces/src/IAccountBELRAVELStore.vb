''' <summary>
''' Declares a store collection and the store record it holds. The collection can be indexed by Long
''' id or by String through two default Item overloads, creates and deletes stores, has a dirty flag
''' and returns its items as an ArrayList.
''' </summary>
Public Interface IAccountBELRAVELStoreList
    Function Count() As Long
    Function Delete(ByVal Store As IAccountBELRAVELStore) As Boolean
    Default ReadOnly Property Item(ByVal id As Long) As IAccountBELRAVELStore
    Default ReadOnly Property Item(ByVal id As String) As IAccountBELRAVELStore
    Function GetList() As System.Collections.ArrayList
    Function NewStore() As IAccountBELRAVELStore

    ReadOnly Property IsDirty() As Boolean
End Interface

Public Interface IAccountBELRAVELStore
    Property ID() As Integer
    Property StoreID() As String
    Property UpdateDate() As Date
End Interface
