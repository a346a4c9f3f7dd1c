''' <summary>
''' Defines a supplier: contact, phone and address data, invoice and shipping options, credentials,
''' billing surcharges and limits, plus operations on orders, workflows, mapped brands, warehouses
''' and invoice file fields. It implements IComparable, so supplier arrays and lists can be sorted
''' with the default comparer. Orders is read-only, and LoadOrders returns an IOrderList for a
''' shipped flag and a date range. Workflows are managed through add, find, remove and attach calls,
''' while WorkFlowList exposes them as an array.
''' </summary>
Public Interface ISupplier
    Inherits ISingleBaseValidator, IComparable

    'Contact info
    Property Type() As ISupplierType
    Property Title() As String
    Property Contact() As String
    Property BillingContact() As String
    Property Email() As String
    Property BillingEmail() As String

    Property ID() As Integer

    ''' <summary>
    ''' Each of the four phone fields has a matching ICountry property below it.
    ''' </summary>
    Property Phone1() As String
    Property Phone2() As String
    Property phone_tollfree() As String
    Property fax() As String
    Property Phone1Country() As ICountry
    Property Phone2Country() As ICountry
    Property phone_tollfreeCountry() As ICountry
    Property faxCountry() As ICountry

    ''' <summary>
    ''' Three independent flags, one each for price, cost and shipping on invoices.
    ''' </summary>
    Property IncludePriceInInvoice() As Boolean
    Property IncludeCostInInvoice() As Boolean
    Property IncludeShippingInInvoice() As Boolean

    'Old Stuff
    Property emailNewOrders() As String
    Property emailStatus() As String

    'More new fields
    Property website() As String

    'New orders options
    Property charge() As Boolean
    Property Username() As String
    Property Password() As String

    Property checkOrderFilter() As Boolean
    Property sendTrackingRequest() As Boolean
    ''' <summary>
    ''' sendTrackingWait is an Integer, and its unit is not stated here.
    ''' </summary>
    Property sendTrackingWait() As Integer
    Property trackStock() As Boolean
    Property inventoryPrefix() As String
    Property accountNo() As String
    Property Notes() As String

    'Shipping & Billing options
    Property CompanyAddress() As IAddress
    Property dba() As String
    Property tag() As String

    'Shipper options
    Property dropShipFax() As String
    Property activeShipper() As Boolean
    Property shippingSurcharge() As Double
    ''' <summary>
    ''' The shippingSurcharge number is paired with this type from the eDiscountType enum.
    ''' </summary>
    Property ShippingSurchargeType() As eDiscountType
    Property ShippingCostDiscount() As Double
    Property ShippingResidentialSurcharge() As Double
    Property ReturnAddress() As IAddress

    'Billing options
    Property BillingAddress() As IAddress

    Property ShippingTag() As IShippingTag

    ''' <summary>
    ''' The default payment type uses the eAccountChargeHistoryType enum.
    ''' </summary>
    Property DefaultPaymentType() As eAccountChargeHistoryType

    Property CreateDate() As DateTime
    Property CreateBy() As IUser

    Property CreditLimit() As Double

    Property BelravelStoreID() As String
    Property Parent() As ISupplierList

    'Old Invoices
    Property Credits() As IInvoicePaymentList

    Function Save() As Boolean
    Function LoadOrders(ByVal Shipped As Boolean, ByVal FromDt As DateTime, ByVal ToDt As DateTime) As IOrderList
    ReadOnly Property Orders() As IOrderList
    Function Clone() As ISupplier

    Property MappedBrands() As ISupplierBrandList

    ReadOnly Property WorkFlowList() As IWorkflow()
    Function AddWorkflow(ByVal Flow As IWorkflow) As Boolean
    Function FindWorkflow(ByVal ID As Integer) As IWorkflow
    Function RemoveWorkflow(ByVal Flow As IWorkflow) As Boolean
    Function AttachProductsToWorkflow(ByVal Flow As IWorkflow) As Boolean

    Function GetServiceBoardTasks() As ITicketTask()

    Property Warehouses() As IWarehouseList
    ''' <summary>
    ''' AttachedProductsCount is a read-only Integer.
    ''' </summary>
    ReadOnly Property AttachedProductsCount() As Integer
    ReadOnly Property IsSystemSupplier() As Boolean
    Function UPSCertify(ByVal Accesskey As String, ByVal AccNumber As String, ByVal UserId As String, ByVal Pwd As String, ByVal Void As Boolean) As Boolean

    ''' <summary>
    ''' The invoice field list has no setter, so this interface changes it only through
    ''' AddInvoiceFileField and ClearInvoiceFileFields.
    ''' </summary>
    Property InvoiceFileType() As eSupplierInvoiceFileType
    ReadOnly Property InvoiceFileFields() As ISupplierInvoiceFileField()
    Sub AddInvoiceFileField(ByVal Field As ISupplierInvoiceFileField)
    Sub ClearInvoiceFileFields()

    'Billing exception
    Property DropshipSurchargeOrder() As Double
    Property DropshipSurchargeItem() As Double
    Property DropshipSurchargeAmount() As Double
    Property DropshipSurchargeAmountFee As Double

    Property ShipThreashold() As Double
    Property shipOverrideAmount() As Double
    Property DefaultSignatureAmount() As Double
    ''' <summary>
    ''' DefaultInsuranceValue is an Integer, unlike the Double amounts beside it.
    ''' </summary>
    Property DefaultInsuranceValue() As Integer

    'ShipStation info
    Property ShipStationUserId() As String
    Property ShipStationPassword() As String
    Property ScoutsUserId() As String
    Property ScoutsPassword() As String

    'Marketplace Web Service 1/11/2019 - Bandaid of Supplier is just API
    Property MarketplaceServiceEndpoint() As String


    ''' <summary>
    ''' Takes an array of suppliers and returns a Boolean.
    ''' </summary>
    Function AlreadyExists(ByVal SourceList() As ISupplier) As Boolean
    Function ScoutCreateAllParts() As String
End Interface
