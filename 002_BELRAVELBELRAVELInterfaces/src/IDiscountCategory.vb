''' <summary>
''' Category reference for discounts: a category ID, its eProductCategoryLevel and a name.
''' </summary>
Public Interface IDiscountCategory

    Property CategoryID() As Integer
    Property Level() As eProductCategoryLevel
    Property Name() As String

End Interface
