''' <summary>
''' Describes one line of an order: what was bought and at what price, which supplier and warehouse
''' it was filed and packed with, how it ships, and a set of dated lifecycle markers such as
''' backorder, cancellation, return and deletion. Each item points up both to its IOrder and to the
''' IOrderItemList holding it. It reaches invoices, refunds, product and shipping-service data
''' through other interfaces. Money amounts are Decimal while box measures and progress are Double,
''' so arithmetic that mixes them needs a conversion under Option Strict.
''' </summary>
Public Interface IOrderItem
    Inherits ISingleBaseValidator

#Region " Properties of IOrderItem "
    '-------- Order Data
    Property OrderItemID() As Integer
    '  Parent of order item
    Property Order() As IOrder
    '-------- Individual Item Data
    Property [Category]() As String
    Property [Description]() As String
    Property [Options]() As String
    ReadOnly Property [OptionsText]() As String
    ReadOnly Property [OptionsHTML]() As String
    ''' <summary>
    ''' FullDescription is declared twice, without arguments and with IncludeCategory, so callers
    ''' pick the overload by passing or omitting the flag; both forms are read-only.
    ''' </summary>
    ReadOnly Property [FullDescription]() As String
    ReadOnly Property [FullDescription](ByVal IncludeCategory As Boolean) As String
    Property [Notes]() As String
    Property [Internal_Notes]() As String
    Property [Qty]() As Integer
    Property [Price]() As Decimal
    Property [Jobber]() As Decimal
    Property [Tax]() As Decimal
    Property [ProcessingFee]() As Decimal
    ''' <summary>
    ''' Typed by the eShippingExpeditedType enumeration rather than a Boolean, so it can carry more
    ''' than an on or off choice.
    ''' </summary>
    Property [ExpeditedShipping]() As eShippingExpeditedType
    '-------- Shipping Data
    Property [ShipDt]() As Date
    Property [ShipBy]() As IUser
    Property [ShipSignature]() As Boolean ' Saved as Boolean (Yes/No) in Server
    Property [ShipCarrier]() As ISupplier
    Property [TrackingNo]() As String
    '-------- Product Data
    Property [Product]() As IProduct
    Property [ParentBundleProduct]() As IProduct
    Property [ParentBundleProductOpt]() As String
    Property [Opt]() As String
    Property [PartNo]() As String
    '-------- Filing Data
    Property [FiledDt]() As Date
    ''' <summary>
    ''' Filing and packing each keep the supplier and the warehouse twice, as an object and as an
    ''' Integer ID. The interface does not tie each pair together, so code that changes one half
    ''' should change the matching half too.
    ''' </summary>
    Property [FiledSupplier]() As ISupplier
    Property [FiledWarehouse]() As IWarehouse
    Property [FiledSupplierID]() As Integer
    Property [FiledWarehouseID]() As Integer
    '-------- Packing Data
    Property [PackedSupplier]() As ISupplier
    Property [PackedWarehouse]() As IWarehouse
    Property [PackedSupplierID]() As Integer
    Property [PackedWarehouseID]() As Integer
    '-------- Tech Data
    Property [ForceUpsellProdID]() As Integer
    ''' <summary>
    ''' The dated markers from here on are Date, a value type that cannot hold Nothing, so an unset
    ''' marker holds a default date and any test for whether a step happened must compare against
    ''' that value.
    ''' </summary>
    Property [RequestSentDt]() As Date
    Property [PriceAdjustment]() As Decimal
    Property [PriceAdjReason]() As String
    ''' <summary>
    ''' MSRP has no setter; SetMSRP is the only member declared here that writes it.
    ''' </summary>
    ReadOnly Property [MSRP]() As Decimal
    Sub SetMSRP(ByVal Value As Decimal)
    Property [ShoppingCartSavedPrice]() As Decimal
    Property [PriceAdjApproved]() As Date
    Property [PriceAdjApprovedBy]() As IUser
    Property [BuyPrice]() As Decimal
    Property [BuyShipping]() As Decimal
    Property [BuyPriceDt]() As Date
    Property [ReturnedDt]() As Date
    Property [RmaDt]() As Date
    Property [BackorderDt]() As Date
    Property [BackorderEtaDt]() As Date
    Property [BackorderReason]() As String
    Property [BackorderBy]() As IUser
    Property [CancelledDt]() As Date
    Property [CancelledReason]() As String
    Property [CancelledAuditDt]() As Date
    Property [CancelledBy]() As IUser
    Property [PendingCustStatus]() As Date
    Property [LastDealerTrackingRequestSent]() As Date
    Property [LastCustTrackingNotification]() As Date
    Property [LastCustTrackingWarning]() As Date
    Property [LastDealerUrgentTrackingRequest]() As Date
    Property [TrackingBatchInclusion]() As Date
    Property [DeletedDt]() As Date
    Property [DeletedBy]() As IUser
    ''' <summary>
    ''' Typed Integer rather than Boolean, so it can hold more than two states.
    ''' </summary>
    Property [ForceDropship]() As Integer
    Property [AbandonAuditDt]() As Date
    Property [ProfitCheckAuditDt]() As Date
    Property [GiftWrap]() As Boolean
    ''' <summary>
    ''' Parent is the list that holds this item, while Order is the order itself; IOrderItemList has
    ''' its own Parent back to IOrder, so two routes lead to an order.
    ''' </summary>
    Property [Parent]() As IOrderItemList
    Property [WorkflowInfo]() As IOrderItemWorkflowInfo
    Property [DiscountedPrice]() As Boolean
    Property [WarrantyTerm]() As Int32
    Property [WarrantyPrice]() As Decimal

    'Extra
    Property [FiledQty]() As Integer
    Property [StockQty]() As Integer
    ''' <summary>
    ''' ShallowClone and Clone both return IOrderItem. How much of the referenced objects each one
    ''' copies is left to the implementation.
    ''' </summary>
    Function ShallowClone() As IOrderItem
    ReadOnly Property CompleteProgress() As Double
    ReadOnly Property CompleteProgressStatus() As String
    Property Invoices() As IInvoiceList
    Property RMA() As IRMA
    ReadOnly Property SubTotal() As Decimal
    Property ShoppingList() As IShoppingList
    Property UpdateDate() As Date
    '------------------------------------

#End Region


#Region " Methods of IOrderItem "

    'Extra
    Function GetNotesByOrderItem(ByVal OrderItemID As Integer) As Object
    ''' <summary>
    ''' Takes an order item ID as an argument instead of using this item's own OrderItemID, and
    ''' returns Object, so callers must cast the result.
    ''' </summary>
    Function Clone() As IOrderItem
    ''' <summary>
    ''' Returns a String rather than a Boolean for a proposed PriceAdjustment amount, so callers
    ''' read text, not a flag.
    ''' </summary>
    Function [isPriceAdjustable](ByVal PriceAdjustment As Decimal) As String
    ''' <summary>
    ''' The four box measures and Volume are read-only Doubles; the same four names are also
    ''' settable on IOrderProduct.
    ''' </summary>
    ReadOnly Property LengthBox() As Double
    ReadOnly Property HeightBox() As Double
    ReadOnly Property WidthBox() As Double
    ReadOnly Property WeightBox() As Double
    ReadOnly Property Volume() As Double
    ''' <summary>
    ''' Takes no arguments, so any postal code it uses has to come from this item's own state, such
    ''' as ShippingPostalCode.
    ''' </summary>
    Function GetShippingServiceByZip() As IShippingService()

    ReadOnly Property OriginPostalCode() As String
    ReadOnly Property OriginCountryCode() As String
    ReadOnly Property OriginCountryName() As String
    ReadOnly Property OriginState() As String
    'Destination Shipping Address
    ReadOnly Property ShippingPostalCode() As String
    ReadOnly Property ShippingCountryCode() As String
    ReadOnly Property ShippingCountryName() As String
    ReadOnly Property ShippingCity() As String
    ReadOnly Property ShippingState() As String
    ReadOnly Property AdditionalShippingCharges() As Decimal
    ReadOnly Property DaysPastFromAssignment() As Integer
    ReadOnly Property ProductImages() As IProductImage()

    Property IsSplitted() As Boolean
    Property ShippingAdjustment() As Decimal
    ReadOnly Property ProductEntryID() As String
    'Get the refund on item has been placed and approved
    'Calculate based on OrderProduct's Refund table
    ReadOnly Property TotalRefund() As Decimal
    Property ShippingError() As String
    Property Cost() As Decimal
    ReadOnly Property OriginCity() As String
    ReadOnly Property ShippingCompany() As String
    Property OrderProduct() As IOrderProduct
    '-------------------------------------------------------------
#End Region
    Property ShipmentID() As Integer
    Property PackingID() As Integer

    ''' <summary>
    ''' SplitQty works with IsSplitted; IOrderItemList.TotalSplitQuantity also reports split
    ''' quantities across items.
    ''' </summary>
    Property SplitQty() As Integer
    ''' <summary>
    ''' Barcodes are returned as DataRow objects, so callers read them by column name or index; the
    ''' columns are not defined by this interface.
    ''' </summary>
    ReadOnly Property Barcodes() As DataRow()
    'Preturi corecte
    Property OriginalPrice() As Decimal

    'VNORDER: vendor presetting
    Property BuyPriority() As eShoppingListBuyPriority
    Property QtyReceived() As Integer
    Property SKU() As String
    Property UPC() As String
    'Created only as an interface for shopping cart items.
    Property WishlistParentItemID() As Integer
    Function ApplyQtyDiscount(ByVal Apply As Boolean) As Decimal
    Property AutoShipIntervalID() As Integer
    Property AutoShipSkipTimes() As Integer
    Property AutoShipCancelDate() As Date
    ''' <summary>
    ''' The one-argument form does not state CountToFutureDate or IncludeSkipInterval. Callers who
    ''' depend on either setting should use the three-argument form.
    ''' </summary>
    Function AutoShipNextOrderDate(ByVal Intervals As ISubscriptionIntervalList) As Date
    Function AutoShipNextOrderDate(ByVal Intervals As ISubscriptionIntervalList, ByVal CountToFutureDate As Boolean, ByVal IncludeSkipInterval As Boolean) As Date

End Interface
