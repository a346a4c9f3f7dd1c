''' <summary>
''' Product dependency for a discount: product ID, quantity and product name.
''' </summary>
Public Interface IDiscountProduct

    Property ProdID() As Integer
    Property Qty() As Integer
    Property ProdName() As String

End Interface
