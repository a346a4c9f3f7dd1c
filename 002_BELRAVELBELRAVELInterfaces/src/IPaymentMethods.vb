' Holds a store's payment configuration: gateway choice and credentials for cards, settings for
' several other payment channels, and fee and surcharge amounts for each. It also has card-type
' acceptance switches, CVV retention settings and the charge rules. The Accept flags are
' read-only, so acceptance cannot be set through them.
Imports System

Public Interface IPaymentMethods

#Region " Properities of IPaymentMethods "

    'Credit cards
    Property CreditCardGateway() As eCreditCardGateways

    Property CreditCardLoginID() As String
    Property CreditCardPass() As String
    Property CreditCardAuthCode() As String

    Property CreditCardEmail() As String
    Property CreditCardTestMode() As Boolean
    Property CreditCardBankPhoneRequired() As Boolean
    Property CreditCardBankPhoneVisible() As Boolean

    'PayPal 
    Property PayPalUser() As String
    Property PayPalSignature() As String
    Property PayPalEnvironment() As String
    Property PayPalPassword() As String
    Property PayPalApplicationID() As String
    'Money orders
    Property MoneyOrderTo() As String
    ''' <summary>
    ''' An Integer rather than address text.
    ''' </summary>
    Property MoneyOrderAddress() As Integer
    'Wire transfers
    Property WireTransferBankName() As String
    Property WireTransferAccName() As String
    Property WireTransferAccNum() As String
    Property WireTransferAccRouteNum() As String
    Property WireTransferSwissCode() As String
    Property WireTransferAddress() As String
    Property WireTransferPhone() As String

    Property eCheckLoginID() As String
    Property eCheckPass() As String
    Property eCheckAuthCode() As String
    Property eCheckEmail() As String

    ReadOnly Property AcceptCreditCard() As Boolean
    ReadOnly Property AcceptPayPal() As Boolean
    ReadOnly Property AcceptMoneyOrders() As Boolean
    ReadOnly Property AcceptWireTransfer() As Boolean
    ReadOnly Property AcceptEcheck() As Boolean
    ReadOnly Property AcceptGoogleCheckout() As Boolean

    ''doesn't work
    Property IsDirty() As Boolean


    ''' <summary>
    ''' Card type switches are writable Booleans, separate from the read-only AcceptCreditCard.
    ''' </summary>
    Property CreditCardAcceptVisaMasterCard() As Boolean
    Property CreditCardAcceptAmericanExpress() As Boolean
    Property CreditCardAcceptDiscover() As Boolean
    Property PayPalAllowConfirmedAddressOnly() As Boolean

    ''' <summary>
    ''' Each channel has a fee pair, one plain and one with a Dollar suffix, all Double. Double
    ''' cannot hold most cent amounts exactly, so totals built from them may need rounding before
    ''' comparison with the Decimal prices on IOrderItem.
    ''' </summary>
    Property CreditCardVisaMasterCardFee() As Double
    Property CreditCardAmericaExpressFee() As Double
    Property CreditCardDiscoverFee() As Double

    Property PayPalFee() As Double
    Property MoneyOrderFee() As Double
    Property WireTransferFee() As Double
    Property eCheckFee() As Double

    ''' <summary>
    ''' Surcharges follow the same pairing. For example, eCheckSurcharge 2.5 on a 100.00 charge
    ''' gives a percentage part of 2.50.
    ''' </summary>
    Property eCheckSurcharge() As Double 'in percents
    Property eCheckSurchargeDollar() As Double
    Property WireTransferSurcharge() As Double
    Property WireTransferSurchargeDollar() As Double
    Property MoneyOrderSurcharge() As Double
    Property MoneyOrderSurchargeDollar() As Double
    Property PayPalSurcharge() As Double
    Property PayPalSurchargeDollar() As Double
    Property CreditCardSurcharge() As Double
    Property CreditCardSurchargeDollar() As Double

    Property CreditCardAmericaExpressFeeDollar() As Double
    Property CreditCardDiscoverFeeDollar() As Double
    Property CreditCardVisaMasterCardFeeDollar() As Double

    Property eCheckFeeDollar() As Double
    Property MoneyOrderFeeDollar() As Double
    Property PayPalFeeDollar() As Double
    Property WireTransferFeeDollar() As Double

    ''' <summary>
    ''' This channel repeats the pattern of ID and key, credentials, fee and surcharge pairs and a
    ''' test mode flag.
    ''' </summary>
    Property GoogleCheckoutID() As String
    Property GoogleCheckoutKey() As String
    Property GoogleCheckoutUsername() As String
    Property GoogleCheckoutPassword() As String
    Property GoogleCheckoutFee() As Double
    Property GoogleCheckoutFeeDollar() As Double
    Property GoogleCheckoutSurcharge() As Double
    Property GoogleCheckoutSurchargeDollar() As Double
    Property GoogleCheckoutTestMode() As Boolean

    Property ChargeRules() As IPaymentChargeRules
    Property SaveCVVNumber() As Boolean
    Property SaveCVVdays() As Integer
    ''' <summary>
    ''' The last group adds keys, region, a sandbox flag and its own AcceptAmazon, which is
    ''' writable, unlike the Accept flags above.
    ''' </summary>
    Property AmazonAccessKey() As String
    Property AmazonSecretAccessKey() As String
    Property AmazonMerchantId() As String
    Property AmazonClientId() As String
    Property AmazonRegion() As String
    Property AmazonIsSandbox() As Boolean
    Property AcceptAmazon() As Boolean
#End Region

End Interface
