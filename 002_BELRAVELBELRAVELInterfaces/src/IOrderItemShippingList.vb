''' <summary>
''' Collects the shipping records of one IOrderItem, named as Parent, with counting, lookup, saving
''' and dirty tracking.
''' </summary>
Public Interface IOrderItemShippingList
    
#Region " Properities of IOrderItemShippingList "
    '  Parent of order item shipping list
    Property [Parent]() As IOrderItem
#End Region


#Region " Methods of IOrderItemShippingList "
    Function [Count]() As Long

    ''' <summary>
    ''' Item is keyed by String, unlike the numeric keys used by the order item list.
    ''' </summary>
    Default ReadOnly Property [Item](ByVal id As String) As IOrderItemShipping

    Function [Save]() As Boolean

    Function [GetList]() As ArrayList

    ReadOnly Property [IsDirty]() As Boolean

#End Region
    Function Clone() As IOrderItemShippingList
    Function TrackUPSShipment(ByVal TrackingNumber As String) As ArrayList

End Interface
