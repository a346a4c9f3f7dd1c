''' <summary>
''' Third-party shipping account details: carrier, account numbers, postal code and country.
''' </summary>
Public Interface IThirdPartyShipper
    Property AccountNo As Integer
    Property CarrierID As eShippingProvider
    Property Zip As String
    Property Country As String
    Property ThirdPartyAccount As String

End Interface
