' Subscriptions of one account, loaded through Load(BillableOnly) and indexed by Long ID through
' the default property. Items returns an array of subscription items for a product-subscription
' ID, and one GetList overload omits a given status.
Imports System.Collections

Public Interface ISubscriptionList
    Function Count() As Long
    Default ReadOnly Property Item(ByVal id As Long) As ISubscription
    ReadOnly Property Items(ByVal ProductSubscriptionID As Integer) As ISubscriptionItem()
    Function GetList() As ArrayList
    Function GetList(ByVal OmitStatus As eStatus) As ArrayList
    Function NewSubscription() As ISubscription
    ReadOnly Property IsLoaded() As Boolean
    ReadOnly Property IsDirty() As Boolean
    Property Parent() As IAccount
    Function Load(ByVal BillableOnly As Boolean) As Boolean
End Interface
