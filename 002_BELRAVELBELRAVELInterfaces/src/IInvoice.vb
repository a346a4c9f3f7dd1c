''' <summary>
''' Describes one invoice from creation to closing: who made and closed it, its dates, amounts with
''' an adjustment and reason, supplier, notes, attachments, items and payments. Derived values such
''' as InvoiceStatus and the totals are read-only, and ReOpen reports its outcome as a Boolean.
''' PayrollUser and RefundedAccount match the payroll and refund overloads of
''' IInvoiceList.NewInvoice.
''' </summary>
Public Interface IInvoice
    Inherits ISingleBase

    Property ID() As Integer
    Property Type() As eInvoiceType
    Property Identifier() As String
    Property CreateDate() As DateTime
    Property CloseDate() As DateTime
    Property CreateBy() As IUser
    Property CloseBy() As IUser
    Property BillDate() As DateTime
    Property DueDate() As DateTime
    Property Amount() As Double
    Property AmountAdjustment() As Double
    Property AmountAdjustmentReason() As String
    Property Supplier() As ISupplier
    Property Notes() As String
    Property Attachments() As IAttachmentList
    Property InvoiceItems() As IInvoiceItemList
    Property Parent() As IInvoiceList

    Property Payments() As IInvoicePaymentList

    ReadOnly Property InvoiceStatus() As eInvoiceStatus
    ReadOnly Property IsInRMA() As Boolean
    ReadOnly Property IsClosedAndSaved() As Boolean
    ReadOnly Property TotalAmount() As Double
    ReadOnly Property TotalRemainingBalance() As Double

    Function Clone() As IInvoice
    ReadOnly Property TotalOrderAmount() As Double

    Property PayrollUser() As IUser
    Property RefundedAccount() As IAccount
    Function ReOpen() As Boolean
End Interface
