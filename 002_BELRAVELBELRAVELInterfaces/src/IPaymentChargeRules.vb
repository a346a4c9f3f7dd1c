''' <summary>
''' Sets card charge handling separately for domestic and international cards and attaches an
''' override set.
''' </summary>
Public Interface IPaymentChargeRules
    Property CreditCardDomestic() As eCreditCardCharge
    Property CreditCardInternational() As eCreditCardCharge
    Property Override() As IPaymentChargeOverride
    Property IsDirty() As Boolean
End Interface
