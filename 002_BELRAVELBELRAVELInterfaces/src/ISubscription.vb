''' <summary>
''' Defines one subscription with its rule, items, notes and charge and cancel dates, plus the
''' operations that move it between states. Price and fee members take a date parameter, so their
''' results depend on the StartDate or CancelDate passed in. The default indexed property is
''' FinalPrice(StartDate), so indexing a subscription with a date yields a Double price. Cancel has
''' three overloads and ProcessDeclineEvent has two, the wider one also taking an item array.
''' </summary>
Public Interface ISubscription
    Inherits ISingleBaseValidator

    Property ID() As Integer
    Property Name() As String
    ReadOnly Property FullName() As String
    Property CreateDate() As Date
    Property CancelDate() As Date
    Property CancelBy() As IUser
    ''' <summary>
    ''' These two are typed DateTime while the other dates here use Date; in VB both names refer to
    ''' the same System.DateTime type.
    ''' </summary>
    Property LastCharge() As DateTime
    Property LastChargeFailed() As DateTime

    Property ExpirationDate() As Date
    Property Rule() As ISubscriptionRule

    Property Items() As ISubscriptionItemList
    Property Notes() As ISubscriptionNoteList
    Property Note() As String
    Property PublicStoreID() As String

    Property OnHold() As Boolean
    Property StartDate() As Date
    Property MinimumCap() As Decimal

    Property Parent() As ISubscriptionList
    Default ReadOnly Property FinalPrice(ByVal StartDate As Date) As Double

    ReadOnly Property IsActive() As Boolean
    ReadOnly Property IsInGracePeriod() As Boolean
    ReadOnly Property IsCancelled() As Boolean

    ReadOnly Property StatusText() As String

    ReadOnly Property NextChargeDate() As Date
    ReadOnly Property BillingCycleEnds() As Date
    ReadOnly Property BillingCycleBegins() As Date
    ReadOnly Property OverchargeFees(ByVal StartDate As Date) As Double
    ''' <summary>
    ''' OverchargeFees has a whole-subscription overload and a per-item overload, and both need the
    ''' start date.
    ''' </summary>
    ReadOnly Property OverchargeFees(ByVal Item As ISubscriptionItem, ByVal StartDate As Date) As Double


    Function Clone() As ISubscription
    Function ReplaceItem(ByVal OldItem As ISubscriptionItem, ByVal NewItem As ISubscriptionItem) As Boolean
    Function AddItems(ByVal Items As ISubscriptionItemList) As Boolean

    Function Cancel(ByVal ProcessPostEvent As Boolean, ByVal SendCustomerEmail As Boolean) As Boolean
    ''' <summary>
    ''' This is the only Cancel overload without the post-event and email flags; the three-argument
    ''' overload adds a CancellationFee amount.
    ''' </summary>
    Function Cancel(ByVal CancelDate As Date) As Boolean
    Function Cancel(ByVal CancellationFee As Double, ByVal ProcessPostEvent As Boolean, ByVal SendCustomerEmail As Boolean) As Boolean
    Function UnCancel(ByVal Items() As ISubscriptionItem, ByVal ActivationFee As Double) As Boolean

    Function Activate() As Boolean
    Function Charge(ByVal StartDate As Date) As Boolean
    ReadOnly Property CancellationFee() As Double
    ''' <summary>
    ''' CancellationFee can be read with or without a cancel date.
    ''' </summary>
    ReadOnly Property CancellationFee(ByVal CancelDate As Date) As Double
    ReadOnly Property CancellationCommitmentEndDate() As Date

    Function AddBillingPeriods(ByVal NumberOfPeriods As Integer) As Date
    ''' <summary>
    ''' Both overloads return a Date; this one takes an explicit start date, the other does not.
    ''' </summary>
    Function AddBillingPeriods(ByVal StartDate As Date, ByVal NumberOfPeriods As Integer) As Date

    Function ProcessSuccessEvent(ByVal Account As IAccount, ByVal Order As IOrder) As Boolean
    ''' <summary>
    ''' This overload adds an end date and a flag to skip sending email.
    ''' </summary>
    Function ProcessSuccessEvent(ByVal Account As IAccount, ByVal Order As IOrder, ByVal EndDate As Date, ByVal SkipEmailSend As Boolean) As Boolean
    Function ProcessDeclineEvent(ByVal Account As IAccount, ByVal Order As IOrder, ByVal Cancel As Boolean, ByVal SendCustomerEmail As Boolean) As Boolean
    Function ProcessDeclineEvent(ByVal Account As IAccount, ByVal Order As IOrder, ByVal ItemList() As ISubscriptionItem, ByVal Cancel As Boolean, ByVal SendCustomerEmail As Boolean) As Boolean
    ReadOnly Property IsInFreePeriod(ByVal StartDate As Date) As Boolean
    ReadOnly Property FreeUntil() As DateTime
End Interface
