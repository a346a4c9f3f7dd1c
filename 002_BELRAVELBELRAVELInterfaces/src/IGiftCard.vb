''' <summary>
''' One gift card with an id, name and price; DependantOrders is read-only.
''' </summary>
Public Interface IGiftCard

    Property ID() As Integer
    Property Name() As String
    Property Price() As Double
    ReadOnly Property DependantOrders() As Integer
    Property Parent() As IGiftCardList

End Interface
