''' <summary>
''' A read-only map coordinate exposing Latitude, Lat, Longitude and Lng, plus an Equals declared on
''' the interface.
''' </summary>
Public Interface IGeoPoint
    ReadOnly Property Latitude() As Double
    ReadOnly Property Lat() As Double
    ReadOnly Property Longitude() As Double
    ReadOnly Property Lng() As Double

    Function Equals(ByVal x As Object) As Boolean
End Interface
