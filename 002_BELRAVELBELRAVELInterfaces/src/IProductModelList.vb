''' <summary>
''' The models of one make, or of an alias through ParentAlias. Lookup by ID gives one model, while
''' lookup by name, optionally ignoring special characters, gives an array.
''' </summary>
Public Interface IProductModelList
    Function Count() As Long
    Function Delete(ByVal Model As IProductModel) As Boolean
    Default ReadOnly Property Item(ByVal id As Long) As IProductModel
    Default ReadOnly Property Item(ByVal Name As String) As IProductModel()
    Default ReadOnly Property Item(ByVal Name As String, ByVal IgnoreSpecialCharacters As Boolean) As IProductModel()
    Function GetList() As System.Collections.ArrayList
    Function Load(ByVal MakeID As Integer) As Boolean
    Function NewModel() As IProductModel
    Property Parent() As IProductMake

    Property ParentAlias() As IProductModelAlias
    ReadOnly Property IsDirty() As Boolean

End Interface
