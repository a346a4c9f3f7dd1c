''' <summary>
''' Holds the lines of one invoice, filled from an order list; new lines can be created plain, from
''' a payroll or from a refund debit, and IsDirty and IsDirtyLocal are reported separately.
''' </summary>
Public Interface IInvoiceItemList
    Property Parent() As IInvoice

    Function Count() As Long
    Function Delete(ByVal InvoiceItem As IInvoiceItem) As Boolean

    Default ReadOnly Property Item(ByVal Id As Long) As IInvoiceItem
    ''' <summary>
    ''' A numeric argument selects the Long id overload, so an order item id must be passed as a
    ''' String to reach this one: 42 finds by id, while "42" finds by order item.
    ''' </summary>
    Default ReadOnly Property Item(ByVal OrderItemID As String) As IInvoiceItem
    Function Load(ByVal Orders As IOrderList) As Boolean

    Function GetList() As ArrayList
    Function NewInvoiceItem() As IInvoiceItem
    Function NewInvoiceItem(ByVal Payroll As IUserPayroll) As IInvoiceItem
    Function NewInvoiceItem(ByVal RefundDebit As IAccountDebit) As IInvoiceItem
    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean
    Function Clone() As IInvoiceItemList
End Interface
