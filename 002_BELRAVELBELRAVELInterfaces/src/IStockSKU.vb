''' <summary>
''' One SKU entry with a lot quantity, linked back to its owning list.
''' </summary>
Public Interface IStockSKU
    Inherits ISingleBase

    Property ID() As Integer
    Property LotQTY() As Integer
    Property SKU() As String
    Property Parent() As IStockSKUList
End Interface
