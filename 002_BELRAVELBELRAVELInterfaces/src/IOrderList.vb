''' <summary>
''' Holds orders belonging to an IAccount and fills itself through several Load overloads, each a
''' different search. It can search by order and account filters, by supplier and date range, by
''' product, by subscription, or by supplier and warehouse with an email and last name. The include
''' flags on the larger overloads choose which related data is fetched with each order. Results are
''' read through Item, ItemByOrderItemID or the untyped ArrayList from GetList.
''' </summary>
Public Interface IOrderList
    Inherits ISingleBaseValidator

#Region " Properities of IOrderList "
    ''' <summary>
    ''' Looks up an order by the ID of one of its items rather than by its own ID; both this and
    ''' Item take a Long.
    ''' </summary>
    ReadOnly Property [ItemByOrderItemID](ByVal id As Long) As IOrder
   '  Parent of order list
    Property [Parent]() As IAccount
#End Region

    Function [Count]() As Long

    Function [Delete](ByVal Order As IOrder) As Boolean

    Default ReadOnly Property [Item](ByVal id As Long) As IOrder

    Function [Save]() As Boolean

    Function [GetList]() As ArrayList

    ''' <summary>
    ''' Load has six overloads told apart by argument count and types. Nineteen arguments select
    ''' this one, thirty-six the next, and four Integers followed by two Strings select the
    ''' SupplierID form. Adding or removing a parameter in one form can therefore make existing
    ''' calls ambiguous or bind them to another form.
    ''' </summary>
    Function Load(ByVal OrderID As Integer, ByVal AccountID As Integer, _
                  ByVal FromDt As Date, ByVal ToDt As Date, _
                  ByVal AccountPO As String, _
                  ByVal Description As String, _
                  ByVal Tracking As String, _
                  ByVal Claim As String, _
                  ByVal Invoice As String, _
                  ByVal Filtertype As Integer, _
                  ByVal FilterSH As Integer, _
                  ByVal FilterPay As Integer, _
                  ByVal FilterSupplier As Integer, _
                  ByVal WarehouseID As Integer, _
                  ByVal includeItems As Boolean, _
                  ByVal includeAccount As Boolean, _
                  ByVal includeNotes As Boolean, _
                  ByVal includeAttachments As Boolean, _
                  ByVal includeDiscounts As Boolean, _
                  ByVal includeCredits As Boolean, _
                  ByVal includeAccountAddresses As Boolean) As Boolean

    ''' <summary>
    ''' Extends the previous form with name, address, phone, card, tag, country, subscription and
    ''' state filters, plus the invoiced-only and processed-only flags. Its twelfth argument is
    ''' named FiledWarehouse where the shorter form says WarehouseID, though both are Integer in the
    ''' same position.
    ''' </summary>
    Function Load(ByVal OrderID As Integer, ByVal AccountID As Integer, _
                  ByVal FromDt As Date, ByVal ToDt As Date, _
                  ByVal AccountPO As String, _
                  ByVal Description As String, _
                  ByVal Tracking As String, _
                  ByVal Claim As String, _
                  ByVal Invoice As String, _
                  ByVal Filtertype As Integer, _
                  ByVal FilterSH As Integer, _
                  ByVal FilterPay As Integer, _
                  ByVal FilterSupplier As Integer, _
                  ByVal FiledWarehouse As Integer, _
                  ByVal includeItems As Boolean, _
                  ByVal includeAccount As Boolean, _
                  ByVal includeNotes As Boolean, _
                  ByVal includeAttachments As Boolean, _
                  ByVal includeDiscounts As Boolean, _
                  ByVal includeCredits As Boolean, _
                  ByVal includeAccountAddresses As Boolean, _
                  ByVal InvoicedOnly As Boolean, _
                  ByVal ProcessedOnly As Boolean, _
                  ByVal Company As String, _
                  ByVal Email As String, _
                  ByVal Street As String, _
                  ByVal LName As String, _
                  ByVal FName As String, _
                  ByVal City As String, _
                  ByVal Phone As String, _
                  ByVal CC As String, _
                  ByVal Zip As String, _
                  ByVal Tag As String, ByVal Restrictions As Integer, _
                  ByVal Country As String, ByVal SubscriptionID As Integer, _
                  ByVal State As String, ByVal IncludePacking As Boolean) As Boolean

    ''' <summary>
    ''' Searches by supplier object and date range; CancelFlag is an Integer, so it can carry more
    ''' than a yes or no choice.
    ''' </summary>
    Function Load(ByVal Supplier As ISupplier, _
                  ByVal FromDt As Date, ByVal ToDt As Date, _
                  ByVal CancelFlag As Integer, _
                  ByVal includeItems As Boolean, _
                  ByVal includeAccount As Boolean, _
                  ByVal includeNotes As Boolean, _
                  ByVal includeAttachments As Boolean, _
                  ByVal includeDiscounts As Boolean, _
                  ByVal includeCredits As Boolean) As Boolean

    ''' <summary>
    ''' Takes no include flags, so which related data comes with each order is left to the
    ''' implementation.
    ''' </summary>
    Function Load(ByVal Product As IProduct, _
            ByVal Supplier As ISupplier, _
            ByVal OrderID As Integer, _
            ByVal FromDate As Date, _
            ByVal ToDate As Date) As Boolean


    ''' <summary>
    ''' Starts with two Integers like the six-argument form below. VB tells them apart because this
    ''' one has nine arguments ending in six Booleans.
    ''' </summary>
    Function Load(ByVal AccountID As Integer, _
                 ByVal SubscriptionID As Integer, _
                 ByVal CancelFlag As Integer, _
                 ByVal includeItems As Boolean, _
                 ByVal includeAccount As Boolean, _
                 ByVal includeNotes As Boolean, _
                 ByVal includeAttachments As Boolean, _
                 ByVal includeDiscounts As Boolean, _
                 ByVal includeCredits As Boolean) As Boolean

    Function Load(ByVal SupplierID As Integer, ByVal WarehouseID As Integer, _
                  ByVal ShipArchive As Integer, ByVal OrderID As Integer, _
                  ByVal Email As String, ByVal LastName As String) As Boolean

    Function [NewOrder](ByVal ContactID As Integer) As IOrder

    ''' <summary>
    ''' Takes many order IDs packed into one String and returns a String; the format of both is
    ''' fixed by the implementation.
    ''' </summary>
    Function GetInvoiceBatch(ByVal OrderIDs As String) As String
    ''' <summary>
    ''' The marketplace order ID is a String, unlike the Integer order IDs used by the other
    ''' loaders.
    ''' </summary>
    Function LoadMarketplaceOrder(ByVal MarketplaceOrderID As String) As Boolean

End Interface
