Imports BELRAVEL.CartEnums
Imports BELRAVEL.DB
Imports BELRAVEL.LegacyEnums

Public Interface IOrder
    Inherits ISingleBaseValidator, IComparable

#Region "Properties"

#Region "Core Order Properties"

    Property OrderID() As Integer
    Property GoogleOrderID() As String
    ''' <summary>
    ''' Account and AffAccount are both IAccount, so the compiler cannot catch them being
    ''' swapped.
    ''' </summary>
    Property Account() As IAccount
    Property ContactID() As Integer
    ''' <summary>
    ''' Date and DateTime are the same type in VB, so CreateDate and the Date members mix
    ''' without conversion.
    ''' </summary>
    Property CreateDate() As DateTime ' Dt_Order
    Property Type() As IOrderType
    Property SubType() As IOrderType
    Property Marked() As Boolean
    Property Pending() As Boolean
    Property CreateBy() As IUser
    Property AccPO() As String
    Property NotesViewDt() As Date ' LastNotesView
    Property NotesViewUser() As IUser 'NotesLastViewedBy

    ''' <summary>
    ''' These are value-type dates, so "never" can only be a sentinel such as Date.MinValue, not
    ''' Nothing.
    ''' </summary>
    Property LastDistPaymentNotification() As Date
    Property LastDistPaymentWarning() As Date
    Property LastDistLatefeeApplied() As Date
    Property LastDistWeeklySummary() As Date
    Property ChargeAuditDate() As Date
    Property IpAddress() As String

    Property AffAccount() As IAccount
    Property FraudAuditDate() As Date

    Property GiftCard() As IGiftCard
    Property GiftMessage() As String

    Property Items() As IOrderItemList

    Property Notes() As IOrderNoteList

#End Region

#End Region

#Region "Events"

#End Region

#Region "Functions"

    Function GetDetails() As Boolean
    Function Save() As Boolean
    Function Save(ByVal PartialSave As Boolean) As Boolean
''' <summary>
''' Deposit is Decimal like the totals, and CreditCardChargeType uses the same enum as
''' PaymentType, so both pass through without conversion.
''' </summary>
Function Save(ByVal Credits As IAccountCreditList, ByVal ChargeHistoryList As IAccountChargeHistoryList, ByVal CreditCardChargeType As eCreditCardCharge, ByVal ProcessingType As Integer, ByVal Deposit As Decimal) As IAccountChargeHistory()

''' <summary>
''' Saves the order and all the parts of it also handling
''' the charge arrays.  Returns the array of charges that
''' need to still be charged to the credit card.
''' </summary>
''' <param name="Credits"></param>
''' <param name="ChargeHistoryList"></param>
''' <param name="CreditCardChargeType">Pass in a zero if there a no CC charges to be had</param>
''' <remarks></remarks>
Function Save(ByVal Credits As IAccountCreditList, ByVal ChargeHistoryList As IAccountChargeHistoryList, ByVal CreditCardChargeType As eCreditCardCharge, ByVal ProcessingType As Integer, ByVal Deposit As Decimal, ByVal VoidChargeHistory As Boolean) As IAccountChargeHistory()
''' <summary>
''' Saves the order and all the parts of it also handling
''' the charge arrays.  Any charges that have a negative
''' charge balance will also be refunded using generated
''' credits.  Returns the array of charges that
''' need to still be charged to the credit card.
''' </summary>
''' <param name="Credits"></param>
''' <param name="ChargeHistoryList"></param>
''' <param name="CreditCardChargeType">This should be passed in as 0 if there are no Credit Card Charges in the history list</param>
''' <remarks></remarks>
Function Save(ByVal Credits As IAccountCreditList, ByVal ChargeHistoryList As IAccountChargeHistoryList, ByVal CreditCardChargeType As eCreditCardCharge, ByVal ProcessingType As Integer, ByVal Deposit As Decimal, ByVal VoidChargeHistory As Boolean, ByVal LooseCreditAmount As Decimal) As IAccountChargeHistory()

''' <summary>
''' This widest overload adds Settings and User to the one above. A parameter changed in one
''' Save overload has to be carried through the others.
''' </summary>
Function Save(ByVal Credits As IAccountCreditList, ByVal ChargeHistoryList As IAccountChargeHistoryList, ByVal CreditCardChargeType As eCreditCardCharge, ByVal ProcessingType As Integer, ByVal Deposit As Decimal, ByVal VoidChargeHistory As Boolean, ByVal LooseCreditAmount As Decimal, Settings As IConfigMgr, User As IUser) As IAccountChargeHistory()

Function SaveBackorder(ByVal OrderItem As IOrderItem, ByVal Message As IMessage, ByVal SendEmail As Boolean, ByVal BackorderSimilarItems As Boolean) As Boolean

    Property Parent() As IOrderList

    Property Workflow() As IWorkflow


Function IsValidForCancel(ByVal OrderItems As IOrderItemList) As Boolean
''' <summary>
''' WithholdAmount is Decimal, matching Total, so the two can be compared without
''' conversion.
''' </summary>
Function Cancel(ByVal OrderItems As IOrderItemList, ByVal Reason As String, ByVal SendEmail As Boolean, ByVal WithholdAmount As Decimal, ByVal WithholdReason As String) As Boolean
Function Unprocess(ByVal Reason As String, ByVal SendEmail As Boolean) As Boolean

#End Region

#Region "Totals"
    ReadOnly Property ProcessDate() As Date

    ReadOnly Property SubTotal() As Decimal

    ''' <summary>
    ''' VB allows a read-only property to take parameters. This overload is called as
    ''' order.SubTotal(brandIds, categories).
    ''' </summary>
    ReadOnly Property SubTotal(ByVal RestrictionBrandIds() As Integer, ByVal RestritionCategories() As IDiscountCategory) As Decimal
    ReadOnly Property TaxTotal() As Decimal
    ReadOnly Property ShippingTotal() As Decimal
    ReadOnly Property ShippingSurcharge() As Decimal
    ReadOnly Property ShippingSubTotal() As Decimal
    ReadOnly Property AdditionalShippingChargeTotal() As Decimal
    ReadOnly Property ProcessingTotal() As Decimal
    ReadOnly Property Total() As Decimal
    ReadOnly Property Savings() As Decimal

    ReadOnly Property TotalWarranty() As Decimal

    ''' <summary>
    ''' TotalPaid and TotalAuthorized are the only settable totals here. Every other total is
    ''' read-only to callers.
    ''' </summary>
    Property TotalPaid() As Decimal
    Property TotalAuthorized() As Decimal
    ReadOnly Property TotalDiscount() As Decimal
    ReadOnly Property TotalQty() As Integer
    ReadOnly Property TotalCost() As Decimal

#End Region

    Property Credits() As IAccountCreditList
    Property ChargeHistoryList() As IAccountChargeHistoryList
    ReadOnly Property DaysPast() As Integer
    ''' <summary>
    ''' A delegate declared inside an interface is a nested type. Outside code names it
    ''' IOrder.ProductLoadHelper, and any Function(String) As IProduct can be passed to it with
    ''' AddressOf.
    ''' </summary>
    Delegate Function ProductLoadHelper(ByVal CrawlerURL As String) As IProduct


    ReadOnly Property Discounts() As IDiscount()
    Function AddDiscount(ByVal Discount As IDiscount, ByVal CameTo As String, ByVal RefererURL As String, ByVal InitialReferrerURL As String, ByVal InitialVisit As Date, ByVal PostalCode As String) As ArrayList

    Function RemoveDiscount(ByVal Discount As IDiscount) As Boolean
    ''' <summary>
    ''' The separator is a property parameter, so order.DiscountCodes(", ") joins the codes with
    ''' a comma and a space.
    ''' </summary>
    ReadOnly Property DiscountCodes(ByVal Separator As String) As String
    ReadOnly Property RMAs() As IRMAList
    Property ShippingAddress() As IAccountAddress
    Property Attachments() As IAttachmentList
    Property Followups() As IFollowupList

    ReadOnly Property IsFollowupsLoaded() As Boolean
    ReadOnly Property IsAtachmentsLoaded() As Boolean
    ReadOnly Property IsNotesLoaded() As Boolean
    ReadOnly Property IsGiftWrapAvailable() As Boolean

#Region "Shopping Cart Processing"

    ''' <summary>
    ''' This returns a Uri, while GetInvoiceReceiptHTML returns the markup as a String.
    ''' </summary>
    Function GetInvoiceReceipt(ByVal Type As eOrderInvoiceType, ByVal Format As eOrderInvoiceFormat, ByVal Details As IOrderInvoiceOptions) As Uri


    ' Discounts
    Function GetAvailableDiscounts(ByVal CameTo As String, ByVal RefererURL As String, ByVal InitialReferrerURL As String, ByVal InitialVisit As Date, ByVal PostalCode As String) As IDiscountList
    Function GetAvailableDiscounts(ByVal Source As IDiscountList, ByVal CameTo As String, ByVal RefererURL As String, ByVal InitialReferrerURL As String, ByVal InitialVisit As Date, ByVal PostalCode As String) As IDiscountList

    Function ApplyTax(ByVal StoreSettings As IStoreSettings, ByVal CategoryList As IProductCategoryList, ByVal CaptureMode As Boolean) As Decimal
    Function ApplyTax(ByVal StoreSettings As IStoreSettings, ByVal CategoryList As IProductCategoryList, ByVal CaptureMode As Boolean, ByVal ReturnModel As Boolean) As Decimal
    Function TestTax() As Boolean

    Function SetPaymentType(ByVal CCList As IAccountCCList) As String
    Function SetPaymentType(ByVal Settings As IStoreSettings, ByVal Credits As IAccountCreditList, ByVal ChList As IAccountChargeHistoryList) As String
    Function SetPaymentType(ByVal Settings As IStoreSettings, ByVal CCList As IAccountCCList) As String

    Property PaymentType() As eCreditCardCharge
    Property COD() As Boolean
    Property COS() As Boolean

    Function ValidateShippingRules(ByVal Items As IOrderItemList) As Boolean

    ' Properties
    Function Clone(ByVal NewStatus As eStatus) As IOrder

    ' Load Properties
    Overloads Function Load(ByVal LoadAccount As eState) As Boolean
    Overloads Function Load(ByVal R As DataRow) As Boolean
    Overloads Function Load() As Boolean

    ReadOnly Property ChargeType() As String

    Function LockOrderForUser(ByVal User As IUser) As Boolean
    Function UnlockOrderForUser(ByVal User As IUser) As Boolean

    Property UserLock() As IUserLock

ReadOnly Property IsReadonly() As Boolean


    'Kit & Bundle
    ReadOnly Property TotalPriceAdjustment() As Decimal
    ReadOnly Property IncludesBundles() As Boolean
    ReadOnly Property IncludesSeparatedBundles() As Boolean
    Function GetBundleItems(ByVal OrderItem As IOrderItem) As IOrderItem()
    Function SeparateBundle() As Boolean

    ReadOnly Property MinimumDeposit() As Decimal
    Property Deposit() As Decimal
    Property MarkedByUser() As Boolean
    Property Abandoned() As Boolean
    Property AbandonReason() As String

#End Region

    ReadOnly Property RecoveredOrderID() As Integer

    Property EmailMsg() As IMessage


Property DebitType() As eAccountDebitType
Property DebitID() As Integer

    ReadOnly Property OrderStatus() As String

ReadOnly Property isCancelled As Boolean
ReadOnly Property isBackOrder As Boolean

Property SettleBy() As IUser
    ReadOnly Property Settled() As Boolean
    Overloads Function GetInvoiceReceiptHTML(ByVal Type As eOrderInvoiceType, ByVal Details As IOrderInvoiceOptions) As String

    Property Adjustment() As Decimal
    Property CartShippingService() As IShippingService

    Overloads Function SendEmailNotification(ByVal Type As eEmailNotification, ByVal OrderItem As IOrderItem) As Boolean
    Overloads Function SendEmailNotification(ByVal OrderItem As IOrderItem, ByVal Body As String, ByVal Subject As String)
    Overloads Function SendEmailNotification(ByVal Type As eEmailNotification, ByVal OrderItem As IOrderItem, ByVal DelayUntil As Date, ByVal Settings As IStoreSettings, ByVal CCEmail As String, ByVal EmailTemplate As IEmailTemplate) As Boolean

    ReadOnly Property AuthorizeOnlyProcessing() As Boolean

    Function SplitQuantity(ByVal OrderItem As IOrderItem, ByVal Quantity As Integer, ByVal R As Boolean) As IOrderItem()

    ' Discount for QTY (BultUp Product)
    Function ApplyQtyDiscount(ByVal Apply As Boolean) As Decimal

    'Discounts automatically applied
Function ApplyValidDiscounts(ByVal Discounts As IDiscountList, ByVal CameTo As String, ByVal RefererURL As String, ByVal InitialReferrerURL As String, ByVal InitialVisit As Date, ByVal PostalCode As String) As Integer

Property ShoppingCartID() As Integer

'Subscription
Property Subscription() As ISubscription

' force settle
Function ForceSettleNET() As Boolean
Function ForceSettle(ByVal AllowNegativeNet As Boolean) As Boolean
Function ForceSettle(ByVal AllowNegativeNet As Boolean, ByVal PreferredCC As IAccountCC, ByVal MinimumChargeCap As Decimal) As Boolean

ReadOnly Property isShippingAddressRequired() As Boolean

' Order Source
Property TrafficSource() As ITrafficSource

ReadOnly Property ShippingMissing() As Boolean

    ' Check for Mount Balance and remove
    Function CheckForMountBalance() As Boolean

' address validation method
Function ValidateAddress(ByVal ShippingProvider As eShippingProvider) As IAccountAddressList

Function PerformFraudCheck() As String

' tags for shipping providers
ReadOnly Property shipperTags() As System.Collections.ArrayList

''' <summary>
''' Returns an array of order items when you have a combo product
''' and you want to split the combo product.
''' </summary>
''' <returns>Returns a list of Order Items that should be swapped for the combo.</returns>
''' <remarks>This function performs the combo functionality.</remarks>
Overloads Function SplitComboProduct(ByVal LoadHelper As ProductLoadHelper) As IOrderItem()
''' <summary>
''' Returns an array of order items when you have a combo product
''' and you want to split the combo product.
''' </summary>
''' <returns>Returns a list of Order Items that should be swapped for the combo.</returns>
    Overloads Function SplitComboProduct(ByVal LoadHelper As ProductLoadHelper, ByVal ModifyItems As Boolean) As IOrderItem()

' Packing
Property Packing() As IPacking
Function LoadPacking() As Boolean
Function LatestShipment() As IShipment

' Split
Function SplitOrder(ByVal Items As System.Collections.Generic.List(Of IOrderItem)) As IOrder

Function GetShippingHistory() As System.Collections.Generic.List(Of IShipment)


Property NeedInsideDelivery() As Boolean
Property HasLoadingDock() As Boolean
Property RequireLiftgate() As Boolean
Property NeedDeliveryAppointment() As Boolean
Property DeliveryConstructionSite() As Boolean
Property DeliveryTradeShow() As Boolean

' WISHLIST: Needed when a wishlist is submitted as an order.
Property WishlistParentID() As Integer

' AUTOSHIP
Property AutoShipCartID() As Integer

' HIGH $Total ORDER
ReadOnly Property HighTotalOverrideTriggered() As Boolean

ReadOnly Property ProductTypeInCart() As eProductMainType

End Interface

Public Interface IOrderInvoiceOptions

Property TaxCode() As String
Property Type() As eOrderInvoiceTypeDetails

' BOL
    Property DecreaseTotalValue() As Double
End Interface
