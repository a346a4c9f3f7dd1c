' Holds alert preferences: an email address, a wireless carrier and phone number for SMS, and
' paired email and SMS flags for order success, hold, decline, store status and list new and list
' edit events.
Imports BELRAVEL
Imports BELRAVEL.CartEnums

Public Interface INotifications

    Property Email() As String
    Property SMSProvider() As eWirelessCarrier
    Property SMSPhone() As String

    Property EmailOrderSuccess() As Boolean
    Property EmailOrderOnHold() As Boolean
    Property EmailOrderDecline() As Boolean
    Property EmailStoreStatus() As Boolean

    Property SMSOrderSuccess() As Boolean
    Property SMSOrderOnHold() As Boolean
    Property SMSOrderDecline() As Boolean
    Property SMSStoreStatus() As Boolean

    Property EmailListNew() As Boolean
    Property SMSListNew() As Boolean

    Property EmailListEdit() As Boolean
    Property SMSListEdit() As Boolean

    ''' <summary>
    ''' SMSProviderAddress is read-only, unlike the carrier and phone it sits beside. IsDirty flags
    ''' changes that have not been saved yet.
    ''' </summary>
    ReadOnly Property SMSProviderAddress() As String
    ReadOnly Property IsDirty() As Boolean

End Interface
