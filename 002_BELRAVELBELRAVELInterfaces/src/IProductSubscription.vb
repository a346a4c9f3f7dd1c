' Declares the contract for a subscription entry that a product holds through an
' IProductSubscriptionList parent. Besides plain fields, it groups three ISubscriptionInterval
' settings and three Boolean event flags, each flag paired with an ISubscriptionEventTrigger. It
' also links to another IProductSubscription, which has its own start interval. Implementers must
' also satisfy ISingleBaseValidator and IComparable, so instances can be validated and sorted.
Imports System.Data

Public Interface IProductSubscription
    Inherits ISingleBaseValidator, IComparable

#Region "Properties"
    Property Parent() As IProductSubscriptionList
    Property ID() As Integer
    Property Name() As String
    Property Description() As String
    Property Harvester() As ISubscriptionHarvester
    Property Limit() As Int32
    Property OverchargeAmount() As Double
    Property OverchargeCost() As Double

    Property Interval() As ISubscriptionInterval
    Property TerminateInterval() As ISubscriptionInterval
    Property FreeInterval() As ISubscriptionInterval
    Property IntervalAmount() As Double
    Property IntervalCost() As Double

    Property DownloadName() As String
    Property DownloadPath() As String

    Property SuccessEvent() As Boolean
    Property DeclineEvent() As Boolean
    Property OverchargeEvent() As Boolean

    Property SuccessEventTrigger() As ISubscriptionEventTrigger
    Property DeclineEventTrigger() As ISubscriptionEventTrigger
    Property OverchargeEventTrigger() As ISubscriptionEventTrigger

    ''' <summary>
    ''' Typed as the same interface, so one subscription can refer to another. ChainStartInterval is
    ''' the interval paired with that link.
    ''' </summary>
    Property ChainSubscription() As IProductSubscription
    Property ChainStartInterval() As ISubscriptionInterval

    Property OrderLimit() As Int32
    Property Rule() As ISubscriptionRule

    ReadOnly Property IsDirtyLocal() As Boolean

    ''' <summary>
    ''' Both reset methods take the owning list alongside the new eStatus, so the caller supplies
    ''' the parent in the same call that changes the state.
    ''' </summary>
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductSubscriptionList) As Boolean
    Function ResetStatus(ByVal NewState As eStatus, ByVal Parent As IProductSubscriptionList) As Boolean

    Function Clone() As IProductSubscription

    Property DeletedBy As IUser
    Property DeletedDate As DateTime
#End Region

#Region "Methods"
    Function Duplicate() As IProductSubscription
#End Region

End Interface
