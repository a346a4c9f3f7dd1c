''' <summary>
''' Names an order type by ID and text and lists its child types in an untyped ArrayList.
''' </summary>
Public Interface IOrderType
    Property TypeID() As Integer
    Property Type() As String
    ReadOnly Property ChildTypes() As ArrayList
End Interface
