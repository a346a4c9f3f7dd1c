''' <summary>
''' One invoice line tying an order or order item to a quantity, unit cost, shipping cost and
''' carrier; RefundDebit and Payroll match the overloads of IInvoiceItemList.NewInvoiceItem.
''' </summary>
Public Interface IInvoiceItem
    Inherits ISingleBase

    Property Order() As IOrder
    Property OrderItem() As IOrderItem
    Property Parent() As IInvoiceItemList
    Property Invoice() As IInvoice
    Property ID() As Integer
    Property Qty() As Integer
    Property UnitCost() As Double
    Property Shipping() As Double
    Property ShippingCarrier() As ISupplier

    ReadOnly Property IsDirtyLocal() As Boolean

    Function Clone() As IInvoiceItem

    Property RefundDebit() As IAccountDebit
    Property Payroll() As IUserPayroll
End Interface
