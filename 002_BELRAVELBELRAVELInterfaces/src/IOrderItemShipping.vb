''' <summary>
''' Records one shipped box for an order item: its size, carrier, tracking number, shipping cost and
''' who shipped it, with the order and item IDs and its owning list. As an IComparable it can be
''' sorted by the implementation's CompareTo.
''' </summary>
Public Interface IOrderItemShipping
    Inherits ISingleBase, IComparable

    Property BoxID() As Integer
    Property BoxLength() As Double
    Property BoxWidth() As Double
    Property BoxHeight() As Double
    Property BuyShipping() As Double
    Property ShipDt() As Date
    Property ShipBy() As IUser
    ''' <summary>
    ''' Typed Integer here while IOrderItem.ShipSignature is Boolean, so values moved between the
    ''' two need a conversion.
    ''' </summary>
    Property ShipSignature() As Integer
    Property Ship_carrier() As ISupplier
    Property TrackingNo() As String

    '  Parent order item shipping list
    Property Parent() As IOrderItemShippingList
    Property OrderID() As Integer
    Property OrderItemId() As Integer
    Property ShippingCode() As String
    ReadOnly Property LabelURL() As String

    Function Clone() As IOrderItemShipping
End Interface
