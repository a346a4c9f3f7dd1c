''' <summary>
''' Declares the collection of a product's subscriptions, linked up to IProduct through Parent and
''' down to IProductSubscription items found by numeric id or by name. It repeats the item type's
''' dirty-tracking, cloning and status-reset members, and adds Validate returning an ArrayList plus
''' min and max price and cost values.
''' </summary>
Public Interface IProductSubscriptionList
#Region "Properties"

    Property Parent() As IProduct

    Function Count() As Int64
    Function Delete(ByVal Subscription As IProductSubscription) As Boolean
    ReadOnly Property Item(ByVal id As Int64) As IProductSubscription
    ReadOnly Property Item(ByVal Name As String) As IProductSubscription

    Function NewSubscription() As IProductSubscription

    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean

    Function GetList() As ArrayList
    Function Clone() As IProductSubscriptionList
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProduct) As Boolean

    Function Validate() As ArrayList

    ReadOnly Property MinPrice As Double
    ReadOnly Property MaxPrice As Double

    ReadOnly Property MinCost As Double
    ReadOnly Property MaxCost As Double

#End Region

End Interface
