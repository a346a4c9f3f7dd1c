' Items of one subscription, created from either an IProductSubscription or an IProductDependancy
' and found by ID or by name. CountActive and CountCancelled return Integer, while Count returns
' Long.
Imports System.Collections

Public Interface ISubscriptionItemList
    Property Parent() As ISubscription
    Function Count() As Long
    Function CountActive() As Integer
    Function CountCancelled() As Integer
    Function GetList() As ArrayList
    Function Item(ByVal ID As Integer) As ISubscriptionItem
    Function Item(ByVal Name As String) As ISubscriptionItem
    Function NewItem(ByVal SubscriptionProduct As IProductSubscription) As ISubscriptionItem
    Function NewItem(ByVal SubscriptionProduct As IProductDependancy) As ISubscriptionItem
    ReadOnly Property IsDirty() As Boolean
End Interface
