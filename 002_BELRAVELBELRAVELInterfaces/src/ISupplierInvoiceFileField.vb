''' <summary>
''' Invoice-file column definition with a name, an alias and a display order.
''' </summary>
Public Interface ISupplierInvoiceFileField
    Property ID() As Integer
    Property Name() As String
    Property AliasName() As String
    Property DisplayOrder() As Integer
End Interface
