''' <summary>
''' Holds the payments of one invoice, looked up by id or number, with a TotalAmount; NewCheck
''' creates a check object separately from NewPayment.
''' </summary>
Public Interface IInvoicePaymentList
    Property Parent() As IInvoice

    Function Count() As Long
    Function Delete(ByVal Payment As IInvoicePayment) As Boolean

    Default ReadOnly Property Item(ByVal Id As Long) As IInvoicePayment
    Default ReadOnly Property Item(ByVal Number As String) As IInvoicePayment

    Function GetList() As ArrayList
    Function NewPayment() As IInvoicePayment
    Function NewCheck() As ICheck

    ReadOnly Property IsDirty() As Boolean

    ReadOnly Property TotalAmount() As Double

    Function Clone() As IInvoicePaymentList
End Interface
