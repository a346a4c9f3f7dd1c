''' <summary>
''' One option value of a model, with a read-only eDataColumnLookup type.
''' </summary>
Public Interface IProductModelOption
    Property Parent As IProductModelOptionList
    Property ID As Integer
    Property Value As String
    ReadOnly Property Type As eDataColumnLookup
End Interface
