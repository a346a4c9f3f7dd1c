''' <summary>
''' Searches, creates and saves invoices and sums them: TotalAmount and the payments, orders and
''' remaining-balance totals are read-only aggregates. NewInvoice is overloaded for a given type,
''' for payroll (a user, payroll records, an amount and a note) and for refunds (an account, a
''' debit, an amount and a note).
''' </summary>
Public Interface IInvoiceList
    Function Count() As Long
    Function Delete(ByVal Invoice As IInvoice) As Boolean

    Default ReadOnly Property Item(ByVal Id As Long) As IInvoice
    Default ReadOnly Property Item(ByVal Number As String) As IInvoice

    ''' <summary>
    ''' It takes seventeen positional filters, many of the same type, so swapped arguments such as
    ''' Company and LastName, or CreateTo and CloseFrom, still compile and silently change the
    ''' search; named arguments such as Email:= avoid this.
    ''' </summary>
    Function Load(ByVal InvoiceType As eInvoiceType, ByVal Status As eInvoiceStatus, ByVal Supplier As ISupplier, ByVal InvoiceNumber As String, ByVal PONumber As Integer, ByVal Email As String, ByVal Company As String, ByVal LastName As String, ByVal Street As String, ByVal City As String, ByVal PostalCode As String, ByVal PaidBy As IInvoicePaymentType, ByVal CreateFrom As Date, ByVal CreateTo As Date, ByVal CloseFrom As Date, ByVal CloseTo As Date, ByVal CheckNumber As Integer) As Boolean

    Function GetList() As ArrayList
    Function NewInvoice(ByVal Type As eInvoiceType) As IInvoice
    Function NewInvoice(ByVal PayrollUser As IUser, ByVal Payrolls() As IUserPayroll, ByVal Amount As Double, ByVal Note As String) As IInvoice
    Function NewInvoice(ByVal Account As IAccount, ByVal RefundDebit As IAccountDebit, ByVal Amount As Double, ByVal Note As String) As IInvoice
    ReadOnly Property IsDirty() As Boolean

    ReadOnly Property TotalAmount() As Double
    ReadOnly Property TotalPaymentsAmount() As Double
    ReadOnly Property TotalOrdersAmount() As Double
    ReadOnly Property TotalRemainingBalance() As Double

    Function Save() As Boolean

    Function Clone() As IInvoiceList
End Interface
