''' <summary>
''' Pairs an eSupplierType value with its text.
''' </summary>
Public Interface ISupplierType
    Property ID() As eSupplierType
    Property Type() As String
End Interface
