''' <summary>
''' Declares return settings: allowed outcomes, whether the original shipping charge is refundable,
''' whether return tracking is required, an RMA period, a Single restocking fee and a settable
''' IsDirty flag.
''' </summary>
Public Interface IRMASettings
    Property AllowReturn() As Boolean
    Property AllowExchange() As Boolean
    Property AllowStoreCredit() As Boolean
    Property RefundableOriginalShippingCharge() As Boolean
    Property RequireReturnTrackingNumber() As Boolean
    Property RmaPeriod() As Integer
    Property RestockingFee() As Single
    Property IsDirty() As Boolean
End Interface
