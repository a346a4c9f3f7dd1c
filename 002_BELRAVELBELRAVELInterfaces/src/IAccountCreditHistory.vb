' Declares an account's credit list, tied to an account and a debit and loaded and saved as a
' whole, along with the credit records it holds. Each credit references its list, its originating
' charge history and its orders, and can produce the debits for a given order. List totals are
' Double while each credit's Amount and AvailableAmount are Decimal, so under Option Strict On a
' total cannot go into an amount without an explicit conversion.
#Region "Credits History"
Public Interface IAccountCreditList
    Function Count() As Long
    Default ReadOnly Property Item(ByVal id As Long) As IAccountCredit
    Property Account() As IAccount
    Property Debit() As IAccountDebit
    Function Load() As Boolean
    Function Save() As Boolean
    Function GetList() As System.Collections.ArrayList
    Function GetAvailableCreditList() As System.Collections.ArrayList
    ''' <summary>
    ''' These filtered lists come back as untyped ArrayLists, so under Option Strict On each element
    ''' must be cast to IAccountCredit.
    ''' </summary>
    Function GetRefundableCreditList(ByVal PhysicalChargeOnly As Boolean) As System.Collections.ArrayList
    Function NewCredit() As IAccountCredit

    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property Total() As Double
    ReadOnly Property TotalAvailable() As Double

End Interface

Public Interface IAccountCredit
    Property Parent() As IAccountCreditList
    Property CreditID() As Integer
    Property CreditType() As IAccountCreditType
    Property Amount() As Decimal
    Property AvailableAmount() As Decimal
    Property CreateDate() As Date
    Property Account() As IAccount
    Property ChargeHistory() As IAccountChargeHistory
    Function GetDebits(ByVal OrderID As Integer) As IAccountDebitList

    Property Orders() As IOrderList

    Property IsPending() As Boolean
    Property PendingReason() As String
    Function Clone() As IAccountCredit
End Interface

Public Interface IAccountCreditType
    Property ID() As eAccountCreditType
    Property Type() As String
End Interface
#End Region
