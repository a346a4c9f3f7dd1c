''' <summary>
''' The aliases under one make, looked up by ID or by name. A third Default Item form takes an
''' IProductCarApp and returns another one.
''' </summary>
Public Interface IProductModelAliasList
    Function Count() As Long
    Function Delete(ByVal Model As IProductModelAlias) As Boolean
    Default ReadOnly Property Item(ByVal id As Long) As IProductModelAlias
    Default ReadOnly Property Item(ByVal Name As String) As IProductModelAlias
    Default ReadOnly Property Item(ByVal CarApp As IProductCarApp) As IProductCarApp
    Function GetList() As System.Collections.ArrayList
    Property Parent() As IProductMake

    ReadOnly Property IsDirty() As Boolean
End Interface
