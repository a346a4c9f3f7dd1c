''' <summary>
''' A read-only folder with an ID, a name and an array of categories.
''' </summary>
Public Interface IProductLookupCategoryFolder
    ReadOnly Property ID() As Integer
    ReadOnly Property Name() As String
    ReadOnly Property Categories() As IProductCategory()
End Interface
