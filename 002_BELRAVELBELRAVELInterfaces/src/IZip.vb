' Declares a postal code record with coordinates, country code, state and cities, written to and
' read from binary streams through WriteTo and ReadFrom.
Imports System.IO

Public Interface IZip
    Property Zip As String

    Property Lat As Double
    Property Lng As Double

    Property countryCode As String

    Property State As IState

    Property Cities As ArrayList

    ReadOnly Property hasGeoCoordinates As Boolean

    Sub WriteTo(ByVal bw As BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As BinaryReader, ByVal country As ICountry, ByVal state As IState)

End Interface
