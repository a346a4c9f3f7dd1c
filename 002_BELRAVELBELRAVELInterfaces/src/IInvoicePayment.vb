''' <summary>
''' One payment against an invoice: its type, amount, check, identifier, supplier and RMA links,
''' dates and notes; it can be cloned.
''' </summary>
Public Interface IInvoicePayment
    Inherits ISingleBase

    Property ID() As Integer
    Property PaymentType() As IInvoicePaymentType
    Property Check() As ICheck
    Property Amount() As Double
    Property Identifier() As String
    Property CreateDate() As DateTime
    Property Parent() As IInvoicePaymentList
    Property Notes() As String
    Property Supplier() As ISupplier
    Property Rma() As IRMA
    Property UsedDate() As DateTime

    Function Clone() As IInvoicePayment
End Interface
