''' <summary>
''' Holds IOrderPacking rows keyed by Long ID or by a String UniqueKey, fills them with a
''' parameterless Load, and can reassign an order item to another supplier.
''' </summary>
Public Interface IOrderPackingList

#Region " Properities of IOrderPackingList "
    

#End Region
    Function [Count]() As Long
    Default ReadOnly Property [Item](ByVal ID As Long) As IOrderPacking
    Default ReadOnly Property [Item](ByVal UniqueKey As String) As IOrderPacking
    Function GetList() As ArrayList
    Function Load() As Boolean
    ''' <summary>
    ''' Unlike the reassign on IOrderProcessDate, this one takes no warehouse.
    ''' </summary>
    Function PerformReassign(ByVal Item As IOrderItem, ByVal Supplier As ISupplier) As Boolean
    Function OrderItem(ByVal ID As Integer) As IOrderItem
End Interface
