''' <summary>
''' Holds override settings for card charges. Each condition (different shipping address, high
''' total, fraud, area restriction and IP origin mismatch) has an eCreditCardCharge setting and a
''' Boolean flag. High totals add two Double amounts, and area restriction keeps an ArrayList
''' searched by FindRestrictionCountryByCode.
''' </summary>
Public Interface IPaymentChargeOverride
    Property DifferentShippingAddress() As eCreditCardCharge
    Property HighTotal() As eCreditCardCharge
    Property HighTotalAmount() As Double
    Property HighTotalAuthorizationAmount() As Double
    Property Fraud() As eCreditCardCharge
    Property AreaRestriction() As eCreditCardCharge
    Property AreaRestrictionCountryStates() As ArrayList
    Property IsDirty() As Boolean
    Function Clone() As IPaymentChargeOverride
    Function FindRestrictionCountryByCode(ByVal CountryCode As String) As ICountry
    Property IPOriginMismatch() As eCreditCardCharge
    Property DifferentShippingAddressFlag() As Boolean
    Property HighTotalFlag() As Boolean
    Property FraudFlag() As Boolean
    Property AreaRestrictionFlag() As Boolean
    Property IPOriginMismatchFlag() As Boolean
End Interface
