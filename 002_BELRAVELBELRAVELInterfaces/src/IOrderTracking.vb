''' <summary>
''' One tracking summary row for an account and supplier: counts of backorders, orders, delayed
''' items and items updated today, with the last update time, held in an IOrderTrackingList.
''' </summary>
Public Interface IOrderTracking

#Region " Properities of IOrderTracking "

    '  Parent of order tracking
    Property Parent() As IOrderTrackingList
    Property Account() As IAccount
    Property Supplier() As ISupplier
    Property Backorders() As Integer
    Property Orders() As Integer
    Property Delayed() As Integer
    Property UpdatedToday() As Integer
    Property LastUpdate() As Date

#End Region

End Interface
