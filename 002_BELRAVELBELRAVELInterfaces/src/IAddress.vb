' Declares an address that can be validated. It holds company, street lines, city, and state, zip
' and country objects, plus name fields and phone, second phone and fax numbers, each paired with
' its own country.
#Region "BELRAVEL 2.00 Extantion"


#Region "Addresses"
Public Interface IAddress
    Inherits ISingleBaseValidator

    Property Company() As String
    Property Address1() As String
    Property Address2() As String
    Property City() As String
    Property State() As IState
    Property Zip() As IZip

    Property Country() As ICountry
    Function FullAddress(ByVal Separator As String) As String
    Function FullAddress(ByVal Separator As String, ByVal IncludeName As Boolean) As String

    Property Phone1() As String
    Property Phone1Country() As ICountry
    Property Phone2() As String
    Property Phone2Country() As ICountry
    Property Fax() As String
    Property FaxCountry() As ICountry


    Property Name() As String
    Property SiteName() As String
    Property CustomerName() As String

    Function Clone() As IAddress
    ''' <summary>
    ''' The IsIdentical overloads add one comparison switch at a time: address only, then
    ''' CheckPhoneNumbers, then CheckName as well.
    ''' </summary>
    Function IsIdentical(ByVal Address As IAddress) As Boolean
    Function IsIdentical(ByVal Address As IAddress, ByVal CheckPhoneNumbers As Boolean) As Boolean
    Function IsIdentical(ByVal Address As IAddress, ByVal CheckPhoneNumbers As Boolean, CheckName As Boolean) As Boolean
    Property IsClientUsable() As Boolean
    Property Quality() As String
End Interface
#End Region


#End Region
