''' <summary>
''' One row of packing status for a supplier and workflow: counts of backorders, orders, delayed
''' items and items updated today, plus the last update time, held in an IOrderPackingList.
''' </summary>
Public Interface IOrderPacking

#Region " Properities of IOrderPacking "
    Property [Supplier]() As ISupplier
    Property [Workflow]() As IWorkflow
    Property [Backorders]() As Integer
    Property [Orders]() As Integer
    Property [Delayed]() As Integer
    Property [UpdatedToday]() As Integer
    Property [LastUpdate]() As Date
    '  Parent of order packing list
    Property [Parent]() As IOrderPackingList

#End Region


End Interface
