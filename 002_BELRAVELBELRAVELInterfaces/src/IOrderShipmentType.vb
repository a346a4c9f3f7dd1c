''' <summary>
''' Pairs an eOrderShipType value with a String Type.
''' </summary>
Public Interface IOrderShipmentType
    Property shipTypeID() As eOrderShipType
    Property Type() As String
End Interface
