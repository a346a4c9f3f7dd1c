''' <summary>
''' Holds a quote's TotalCharge as Double and its ShipmentID as a String.
''' </summary>
Public Interface IOrderShippingQuote
    Property TotalCharge() As Double
    Property ShipmentID() As String
End Interface
