' Declares a country record with a currency rate and symbols, tax settings, a phone format, a
' shipping restriction, a continent and state lists. It adds lookups for states and cities by
' postal code, abbreviation or name, and binary WriteTo and ReadFrom. Clone takes a DeepClone
' flag. ICountryGeoData is a separate read-only shape holding a name, state geo data and points.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
Public Interface ICountry
    Property countryCode() As String
    Property countryName() As String
    Property rate() As Double
    Property frontSymbol() As String
    Property backSymbol() As String
    Property updateDate() As Date
    ReadOnly Property States() As ArrayList
    ReadOnly Property DefaultStates() As ArrayList
    Property Tax() As Double
    Property TaxShipping() As Boolean
    Property PhoneMask() As String
    Property PhoneCountryCode() As String
    Property ShippingRestriction() As IShippingRule
    Property Continent() As IContinent

    ReadOnly Property hasGeoCoordinates() As Boolean
    ReadOnly Property FlagImage() As Bitmap
    ReadOnly Property FlagImageExists() As Boolean
    Function FindStateByPostalCode(ByVal PostalCode As String) As IState
    Function FindCitiesByPostalCode(ByVal PostalCode As String) As String()
    Function FindeStatebyAbbr(ByVal StateAbbriviation As String) As IState
    Function FindeState(ByVal State As String) As IState
    ''' <summary>
    ''' Credentials is typed Object, so any value compiles here.
    ''' </summary>
    Function LoadCountryValues(ByVal Credentials As Object) As Boolean
    Function LoadZipCodes() As Boolean
    Function Clone(ByVal DeepClone As Boolean) As ICountry

    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As System.IO.BinaryReader)
End Interface

Public Interface ICountryGeoData

    ReadOnly Property Name() As String
    ReadOnly Property States() As List(Of IStateGeoData)
    ReadOnly Property Points() As List(Of IGeoPoint)

End Interface
