''' <summary>
''' Defines store-wide settings read through one object: units, order-audit flags, company and legal
''' address, phones, commission and shipping rates, weekly hours, page content, channel credentials
''' and invoice options. The default indexed property maps a resource name to a DateTime, so
''' settings("X") yields a date rather than a setting value. Several members expose nested settings
''' objects for payment methods, website, RMA, notifications and shipping instead of flat values.
''' Dirty reports whether any settings are pending.
''' </summary>
Public Interface IStoreSettings
    'timestamps last update of setting
    Default ReadOnly Property CacheDate(ByVal Resource As String) As DateTime
    ''' <summary>
    ''' UpdateDate is a single settable DateTime, unlike the per-resource CacheDate indexer, which
    ''' is read-only.
    ''' </summary>
    Property UpdateDate() As DateTime

    ''' <summary>
    ''' Weight and dimension units come from the eWeightUnit and eMeasureUnit enums rather than
    ''' strings.
    ''' </summary>
    Property weightMetrix() As eWeightUnit
    Property diamentionMetrix() As eMeasureUnit
    ''' <summary>
    ''' Seven independent Boolean audit flags follow, one per order category named in each member.
    ''' </summary>
    Property auditCancelledOrders() As Boolean
    Property auditCustomOrders() As Boolean
    Property auditPartialChargedOrders() As Boolean
    Property auditCashOrders() As Boolean
    Property auditDiscountOrders() As Boolean
    Property auditStoreCredit() As Boolean
    Property auditFraudOrders() As Boolean
    Property CompanyName() As String
    ''' <summary>
    ''' Country and State are typed objects, while address, city and postal code are plain strings.
    ''' </summary>
    Property Country() As ICountry
    Property Address() As String
    Property City() As String
    Property State() As IState
    Property PostalCode() As String
    Property TimeZoneName() As String
    Property tollFreePhone() As String
    Property csPhone() As String
    Property Fax() As String
    Property AffiliateCommission() As Double
    Property MentorCommission() As Double
    ''' <summary>
    ''' AllowGiftCard is read-only, unlike its neighbours, so it cannot be set through this
    ''' interface.
    ''' </summary>
    ReadOnly Property AllowGiftCard() As Boolean
    Property ExpandCategories() As Boolean
    Property AllowShippingAddress() As eShippingAddressRule
    Property PaymentMethodSettings() As IPaymentMethods
    Property WebsiteSettings() As IWebsiteSettings
    Property RMASettings() As IRMASettings
    Property ManualSignupOnly() As Boolean
    Property PhoneNumberRequired() As Boolean
    Property AGAuthozieLogoURL() As String
    Property AGUnauthozieLogoURL() As String
    ''' <summary>
    ''' This interface uses the name Dirty, where the list interfaces use IsDirty.
    ''' </summary>
    ReadOnly Property Dirty() As Boolean
    'AFFILIATE LEVEL SITE SETTING
    Property AffiliateSetting() As eAffiliateSetting
    ''' <summary>
    ''' The override pair shares its types with AffiliateSetting and AffiliateCommission.
    ''' </summary>
    Property AffiliateSettingOverride() As eAffiliateSetting
    Property AffiliateCommissionOverride() As Double
    Property AllowPreorder() As Boolean
    Property HideOutOfStockItems() As Boolean
    Property RewardPointsRatio() As Double
    Property FreeShipping() As Boolean
    ''' <summary>
    ''' Two separate free-shipping limits, both Double, sit beside the FreeShipping flag: one for
    ''' the amount and one for the order amount.
    ''' </summary>
    Property FreeShippingAmountLimit() As Double
    Property FreeShippingOrderAmountLimit() As Double
    ''' <summary>
    ''' The drop-ship fee has a percent part and a dollar part, both Double.
    ''' </summary>
    Property DropShipFeePercent() As Double
    Property DropShipFeeDollar() As Double

    'Hours time
    Property OrderTrackingDelayInterval() As Integer        'in minutes
    ''' <summary>
    ''' Weekly hours use four DateTime properties per day, listed Sunday back to Monday:
    ''' customer-service From and To, then company From and To, 28 in all.
    ''' </summary>
    Property CustomerServiceHoursSundayFrom() As DateTime
    Property CustomerServiceHoursSundayTo() As DateTime
    Property CompanyHoursSundayFrom() As DateTime
    Property CompanyHoursSundayTo() As DateTime
    Property CustomerServiceHoursSaturdayFrom() As DateTime
    Property CustomerServiceHoursSaturdayTo() As DateTime
    Property CompanyHoursSaturdayFrom() As DateTime
    Property CompanyHoursSaturdayTo() As DateTime
    Property CustomerServiceHoursFridayFrom() As DateTime
    Property CustomerServiceHoursFridayTo() As DateTime
    Property CompanyHoursFridayFrom() As DateTime
    Property CompanyHoursFridayTo() As DateTime
    Property CustomerServiceHoursThursdayFrom() As DateTime
    Property CustomerServiceHoursThursdayTo() As DateTime
    Property CompanyHoursThursdayFrom() As DateTime
    Property CompanyHoursThursdayTo() As DateTime
    Property CustomerServiceHoursWednesdayFrom() As DateTime
    Property CustomerServiceHoursWednesdayTo() As DateTime
    Property CompanyHoursWednesdayFrom() As DateTime
    Property CompanyHoursWednesdayTo() As DateTime
    Property CustomerServiceHoursTuesdayFrom() As DateTime
    Property CustomerServiceHoursTuesdayTo() As DateTime
    Property CompanyHoursTuesdayFrom() As DateTime
    Property CompanyHoursTuesdayTo() As DateTime
    Property CustomerServiceHoursMondayFrom() As DateTime
    Property CustomerServiceHoursMondayTo() As DateTime
    Property CompanyHoursMondayFrom() As DateTime
    Property CompanyHoursMondayTo() As DateTime

    'Legal Address
    Property PostalCodeLegal() As String
    ''' <summary>
    ''' These legal-address members mirror the main address fields above with a Legal suffix.
    ''' </summary>
    Property StateLegal() As IState
    Property CityLegal() As String
    Property AddressLegal() As String
    Property CountryLegal() As ICountry
    Property CompanyNameDBALegal() As String

    'Order setting
    Property GracePeriodAfterDeposit() As Integer
    ''' <summary>
    ''' Both grace periods are Integer counts, and their unit is not stated here.
    ''' </summary>
    Property GracePeriodAfterCOD() As Integer

    'Twitter
    Property TwitterUsername() As String
    Property TwitterPassword() As String
    Property ShowTwitterReplies() As Boolean
    Property TwitterRSS() As String

    'Page content
    Property AboutUS() As String
    Property Terms() As String
    Property Privacy() As String
    Property AdSense() As String
    Property ReturnPolicy() As String
    ''' <summary>
    ''' AdSenseProperties is read-only and returns a string-to-string Dictionary, separate from the
    ''' settable AdSense string.
    ''' </summary>
    ReadOnly Property AdSenseProperties() As Dictionary(Of String, String)

    'Google adwords
    Property GoogleUsername() As String
    Property GooglePassword() As String
    Property GoogleMerchantID() As String
    Property GoogleVehicleDuplication As Boolean

    'Bing adwords
    Property BingUsername() As String
    Property BingPassword() As String
    Property BingCategory() As String
    Property BingVehicleDuplication As Boolean

    'TheFind shopping channel
    Property TheFindUsername() As String
    Property TheFindPassword() As String
    Property TheFindVehicleDuplication As Boolean

    'CEO
    Property FirstName() As String
    Property LastName() As String
    Property Email() As String
    Property CheckEmailAddress() As Boolean

    'APS Settings
    Property APSProductPart() As Boolean
    Property APSBrandProductList() As Boolean
    Property APSBrandProduct() As Boolean
    Property APSVehicleProductList() As Boolean
    Property APSCustom() As Boolean
    Property APSLocal() As Boolean
    Property APSLocalStatesString() As String
    ''' <summary>
    ''' APSLocalStates is a read-only indexed property that takes a country and returns states keyed
    ''' by string. The only settable APS local-state member is APSLocalStatesString.
    ''' </summary>
    ReadOnly Property APSLocalStates(ByVal Country As ICountry) As Dictionary(Of String, IState)

    Property GoogleWebmasterUsername() As String
    Property GoogleWebmasterPass() As String

    'Sent responder when order await to be reviewed "ResponderSetting"
    Property ResponderReviewOrder() As Boolean
    ''' <summary>
    ''' The delay is an Integer with no unit given, paired with the ResponderReviewOrder flag.
    ''' </summary>
    Property ResponderReviewOrderDelay() As Integer

    ''' <summary>
    ''' These two are Single, unlike the Double money fields elsewhere in this interface.
    ''' </summary>
    Property ShippingEstimateIncrease() As Single
    Property ShippingDiscount() As Single

    Property Notifications() As INotifications

    'BoAutomatic convert currency 
    Property DefaultCurrencyCountryCode() As String
    Property DefaultCurrencyCountry() As String
    Property AutoConvertCurrency() As Boolean

    Property ShippingSettings() As IShippingSettings

    'Invoice Message
    Property InvoiceMesThankyou() As String 'Thank you
    Property InvoiceMesCCdisclaimer() As String 'Disclaimer
    Property InvoiceMesNoCCdisclaimer() As String

    'Show categories in invoice
    Property InvoiceShowCategory() As Boolean
    Property ShowAccountInfo() As Boolean

    'CRM tickets
    Property GroupDashboardOrders() As Boolean

    'Module API
    Property ApiAccess() As Boolean
    ''' <summary>
    ''' API access is a flag plus key, secret and IP strings.
    ''' </summary>
    Property ApiKey() As String
    Property ApiSecret() As String
    Property ApiIP() As String

    Property RequirePackingValidation() As Boolean

    'Tax
    Property AutomaticTax() As Boolean
    Property TaxCloudID() As String
    Property TaxCloudKey() As String

    'Load who is check site setting
    Property WHOISusername() As String
    Property WHOISpassword() As String

    'Google API
    Property GoogleApiKey() As String

    'twilio credit
    Property twilioAccountSid() As String
    Property twilioAuthToken() As String
    ''' <summary>
    ''' The service board ID is an Integer, unlike the two string members above it.
    ''' </summary>
    Property twilioServiceBoardID() As Integer
End Interface
