' Loads geographic data and exposes it as a list of per-country entries.
Imports System.Collections.Generic

Public Interface IGeoData
    Sub Load()
    ReadOnly Property Countries() As List(Of ICountryGeoData)
End Interface
