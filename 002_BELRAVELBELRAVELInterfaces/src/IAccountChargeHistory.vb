''' <summary>
''' Charges for an account or an order. They can be fetched by id or by gateway AuthorizationID.
''' </summary>
Public Interface IAccountChargeHistoryList
    Function Count() As Long

    Default ReadOnly Property Item(ByVal id As Long) As IAccountChargeHistory
    Default ReadOnly Property Item(ByVal AuthorizationID As String) As IAccountChargeHistory
    Property Account() As IAccount
    Property Order() As IOrder

    Function Load() As Boolean
    Function Save() As Boolean
    Function GetList() As System.Collections.ArrayList
    ''' <summary>
    ''' No return type is declared, so this returns Object and callers must cast the result.
    ''' </summary>
    Function GetListByDateAndOrder(ByVal DtFrom As DateTime, ByVal DtTo As DateTime, ByVal OrderID As Integer)
    Function NewCharge() As IAccountChargeHistory

    ReadOnly Property IsDirty() As Boolean

    ''' <summary>
    ''' This is a Double, while each charge Amount is Decimal, so comparing a total with single
    ''' amounts needs a conversion.
    ''' </summary>
    ReadOnly Property TotalAuthorizations() As Double

End Interface

''' <summary>
''' One card charge. It holds the gateway identifiers, the card, the order it paid for, and
''' links to the credit and debits it produced.
''' </summary>
Public Interface IAccountChargeHistory
    Property ChargeID() As Integer
    Property CreateDate() As DateTime
    Property CreatedBy() As IUser
    Property Order() As IOrder
    Property OrderItem() As IOrderItem
    Property SurplusType() As ISurplusType

    Property Amount() As Decimal
    Property CC_cvv_note() As String

    Property CC() As IAccountCC
    Property TransactionID() As String
    Property AuthorizationID() As String

    Property IPAddress() As String
    Property NeedAudit() As Boolean
    Property Notes() As String

    Property ChargebackCaseID() As String
    Property AssociatedCredit() As IAccountCredit
    Property Parent() As IAccountChargeHistoryList
    Property ChargeType() As IAccountChargeType

    Property DeclineReason() As String
    Property RmaClaimID() As Integer
    Property ParentChargeID() As Integer
    Property RefundedAmount() As Decimal
    ''' <summary>
    ''' Gives back a separate IAccountChargeHistory, so edits to the copy go through its own
    ''' Parent list, not this record.
    ''' </summary>
    Function Clone() As IAccountChargeHistory


    ReadOnly Property Type() As String


    'When Saving Charge History we will be reporting amount that specific order was settle for. Charge history may have order information or might not
    'system should use this value for debit generation 
    Property OrderSettled() As Decimal

    ''' <summary>
    ''' Debits returns all debits; GetDebits narrows them to a single order id.
    ''' </summary>
    Function GetDebits(ByVal OrderId As Integer) As IAccountDebitList
    ReadOnly Property Debits() As IAccountDebitList
    ReadOnly Property Valid() As Boolean

    ''' <summary>
    ''' A void is recorded through VoidBy and VoidDate. Whether voiding is allowed comes from
    ''' isVoidable, which is read-only.
    ''' </summary>
    Property VoidBy() As IUser
    Property VoidDate() As DateTime
    ReadOnly Property isVoidable() As Boolean
    ReadOnly Property AVSResult() As String
    ReadOnly Property CVVResult() As String
End Interface

Public Interface IAccountChargeType
    Property ID() As eAccountChargeHistoryType
    Property Type() As String
End Interface

#Region "Refund and bad debits"
''' <summary>
''' Debits under an account. Credit has no setter, so the only member here that takes a credit
''' is Load.
''' </summary>
Public Interface IAccountDebitList
    Function Count() As Long

    Default ReadOnly Property Item(ByVal id As Long) As IAccountDebit
    Property Account() As IAccount
    ReadOnly Property Credit As IAccountCredit

    Function Load(ByVal Credit As IAccountCredit, ByVal ChargeHistory As IAccountChargeHistory, ByVal OrderID As Integer) As Boolean
    Function Save() As Boolean
    Function GetList() As System.Collections.ArrayList
    Function NewDebit() As IAccountDebit

    ReadOnly Property IsDirty() As Boolean

    ''' <summary>
    ''' Total is a Double, like IAccountCreditList.Total.
    ''' </summary>
    ReadOnly Property Total() As Double
End Interface

''' <summary>
''' One amount owed by an account. It can be paid from credits or card charges, adjusted, or
''' voided.
''' </summary>
Public Interface IAccountDebit
    Inherits ISingleBaseValidator

    Property DebitID() As Integer
    Property Account() As IAccount
    Property Amount() As Double
    Property UnpaidAmount() As Double
    Property CreateDate() As Date
    Property CreateBy() As IUser
    Property Credits() As IAccountCreditList
    Property Order() As IOrder

    Property DebitType() As eAccountDebitType
    Property VoidBy() As IUser
    Property VoidDate() As Date
    Property Parent() As IAccountDebitList

    Property ChargeBackCaseID() As String
    Property ChargebackReason() As String
    Property RefundNote() As String

    Property RefundChargeHistory() As IAccountChargeHistory
    Property ChargeHistoryList() As IAccountChargeHistoryList
    Property DueDate() As DateTime

    ''' <summary>
    ''' Applies credits, card charges and a deposit against this debit. It returns the charge
    ''' records involved rather than a success flag.
    ''' </summary>
    Function Save(ByVal Credits As IAccountCreditList, ByVal ChargeHistoryList As IAccountChargeHistoryList, ByVal CreditCardhargeType As eCreditCardCharge, ByVal ProcessingType As Integer, ByVal Deposit As Double) As IAccountChargeHistory()
    Function Adjust() As Boolean        'Modified Debit status in case this debit was adjusted and invoice was reactivated
    Function Update() As Boolean        'Updated debit in case Order Price Changed

    ''' <summary>
    ''' Amount can change through Update or Adjust, while OriginalAmount keeps the first figure.
    ''' </summary>
    Property OriginalAmount() As Double ' Amount on Debit was originailly generated.

    Property AdjustedBy() As IUser      'Workdesk user name created this adjustment
    Property AdjustedDate() As DateTime 'Date of the adjustment
    Property AdjustedReason() As String ' Reason for this adjustment

    ''' <summary>
    ''' Example: original 100, open adjustments 20, credits applied 50 gives an UnpaidAmount of
    ''' 70.
    ''' </summary>
    Function GetUnpaidBalance() As Boolean 'Called for the PartiallyPaid status mainly. UnpaidAmount is equal to (Original amount + open debits(adjustments)) less all credits added to this debit
End Interface
#End Region
