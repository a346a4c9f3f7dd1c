''' <summary>
''' Declares one return request tied to an order. It holds the customer's claimed request and
''' eRMAAnswer answers about missing parts, damage, use and packaging, the approval, and a set of
''' fee fields. It also records dated steps for receipt, completion, supplier refund and rejection,
''' most paired with the IUser who acted. It sits in an eRMAFolder and an IRMAList parent and has
''' its own Save. Process takes the refund inputs, and SendEmailNotification takes an
''' eEmailNotification type.
''' </summary>
Public Interface IRMA
    Inherits ISingleBaseValidator

#Region "Properties"
    Property Parent() As IRMAList
    Property ID() As Integer
    Property Order() As IOrder
    ReadOnly Property OrderItem() As IOrderItem 'Main item (child or single)
    ReadOnly Property Account() As IAccount 'Account that created the order
    Property ClaimedDate() As DateTime
    Property Request() As eRMAType
    Property AnswerMissingParts() As eRMAAnswer
    Property AnswerDamages() As eRMAAnswer
    Property AnswerUsedProduct() As eRMAAnswer
    Property AnswerPackaging() As eRMAAnswer

    Property Comment() As String

    Property ApprovedBy() As IUser
    Property ApprovedDate() As DateTime
    ''' <summary>
    ''' Uses the same eRMAType as Request, so the approved outcome is stored apart from the one
    ''' requested.
    ''' </summary>
    Property ApprovedFor() As eRMAType
    Property Note() As String

    '-----------------------------------------------------------------------------
    'Dealer Claim Fee
    '-----------------------------------------------------------------------------
    Property BaseRMAAmount() As Double
    ''' <summary>
    ''' The fee fields are Double while TotalRefund is Decimal, so any expression mixing them
    ''' converts between the two types.
    ''' </summary>
    Property ShippingFee() As Double
    Property DamageFee() As Double
    Property MissingFee() As Double
    Property RestockingFee() As Double
    Property AdditionalFee() As Double
    Property ReturnLabelFee() As Double

    Property ReceivedDate() As DateTime
    Property ReceivedBy() As IUser

    Property CompletedDate() As DateTime
    Property CompletedBy() As IUser

    Property SupplierRefundDate() As DateTime
    Property SupplierRefundBy() As IUser

    Property LastDealerRequestSent() As DateTime

    Property DamageClaimNum() As String
    Property DamageClaimDate() As DateTime

    Property markedFollowup() As DateTime

    Property rejectDate() As DateTime
    Property rejectBy() As IUser

    Property RMATracking() As String
    Property RMAETADate() As DateTime

    Property SupplierRefundAmount() As Double

    Property Folder() As eRMAFolder

    ReadOnly Property TotalRestockingFee() As Double
    ReadOnly Property TotalRefund() As Decimal

#End Region

#Region "Methods"
    Function Save() As Boolean
    ''' <summary>
    ''' The caller supplies the refund amount, the account credits, the charge history entries and
    ''' the supplier's invoice payment, and IssueRefund is a separate Boolean on the same call.
    ''' </summary>
    Function Process(ByVal RefundAmount As Double, _
                     ByVal RefundCredits As IAccountCredit(), _
                     ByVal RefundChargeHistoryList As IAccountChargeHistory(), _
                     ByVal SupplierCredit As IInvoicePayment, _
                     ByVal IssueRefund As Boolean) As Boolean

    Property Website() As IWebsite
    Function GetFolderName() As String
    Property ReturnToWarehouse() As Int32
    Property ShippingCarrier() As eShippingProvider
    Property Quantity() As Int32
    Property TicketsSummary() As DataTable
    Function SendEmailNotification(ByVal Type As eEmailNotification) As Boolean
#End Region

End Interface
