''' <summary>
''' One product line inside a subscription, carrying its free, billing and termination intervals,
''' limit and amount values, cancellation data and an override amount, start date and interval. The
''' second FinalPrice overload computes a price from an eSubscriptionFinalPrice rule and a start
''' date. The default indexer IsInFreePeriod takes a date and returns a Boolean.
''' </summary>
Public Interface ISubscriptionItem
    Inherits ISingleBase

    Property ID() As Integer
    Property CreateDate() As Date
    Property Product() As IProduct

    Property Subscription() As IProductSubscription
    Property FreeFor() As ISubscriptionInterval
    Property Interval() As ISubscriptionInterval
    Property TerminateAfter() As ISubscriptionInterval

    Property Limit() As Integer
    Property LimitOverride() As Integer
    Property IntervalAmount() As Double
    Property OverchargeAmount() As Double

    Property CancelDate() As Date
    Property CancelBy() As IUser
    Property CancelAfter() As Date

    ''' <summary>
    ''' The three Override members hold a replacement amount, start date and interval;
    ''' OverrideInEffect and FutureOverrideExists below are the read-only Booleans beside them.
    ''' </summary>
    Property OverrideIntervalAmount() As Double
    Property OverrideStartDate() As Date
    Property OverrideInterval() As ISubscriptionInterval

    Property Parent() As ISubscriptionItemList

    ReadOnly Property IsActive() As Boolean
    ReadOnly Property FreeUntil() As DateTime
    Default ReadOnly Property IsInFreePeriod(ByVal StartDate As DateTime) As Boolean
    ReadOnly Property FinalPrice() As Double
    ReadOnly Property FinalPrice(ByVal Rule As eSubscriptionFinalPrice, ByVal StartDate As DateTime) As Double
    ReadOnly Property OverrideInEffect() As Boolean
    ReadOnly Property FutureOverrideExists() As Boolean

    Function Cancel(ByVal ProcessPostEvent As Boolean, ByVal SendCustomerEmail As Boolean) As Boolean
    Function Cancel(ByVal CancelDate As Date) As Boolean
    Function UnCancel() As Boolean
    ''' <summary>
    ''' Takes an expiry DateTime and an entry-point string, the same kind of string an event trigger
    ''' carries.
    ''' </summary>
    Function SetSubscriberPermission(ByVal ExpireOn As DateTime, ByVal EntryPoint As String) As Boolean

End Interface
