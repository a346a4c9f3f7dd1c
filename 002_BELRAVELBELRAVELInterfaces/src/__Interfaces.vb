' Declares the interfaces through which the program handles shipments and their boxes, box types,
' carrier services, tags and settings, shopping lists and carts, site buttons and sitemaps, text
' snippets, states, and stock feeds, history and products. Many come as an item type and a list
' type: the list offers members such as Count, Item by id or name, GetList, Load, Save and
' IsDirty, and the item points back through a Parent property. Shipments contain boxes, and each
' box contains box items keyed by order item ID. IShippingRule, ISimpleUser and IState write
' themselves to binary streams and read themselves back, and shopping lists convert to and from an
' HttpCookie, which is why System.IO and System.Web are imported.
#Region "Imports"
Imports System.IO
Imports System.Web
#End Region

#Region "IOrderPayment.vb"
#End Region

#Region "IRelatedProduct.vb"
#End Region

#Region "IReportUser.vb"
#End Region

#Region "IReviewQuestion.vb"
#End Region

#Region "IRole.vb"
#End Region

#Region "IRoleRight.vb"
#End Region

#Region "IRule.vb"
#End Region

#Region "IShipment.vb"
''' <summary>
''' One shipment tied to an order by OrderID, built from IShipmentBox objects; it also carries every
''' member of ISingleBase.
''' </summary>
Public Interface IShipment
    Inherits ISingleBase

    ''' <summary>
    ''' BoxCount is read-only, so the box collection changes through Add, Remove and Clear, each of
    ''' which returns or performs its work without the caller touching the collection directly.
    ''' </summary>
    ReadOnly Property BoxCount() As Integer
    ''' <summary>
    ''' GetEnumerator and GetLabelsEnumerator return the non-generic IEnumerator, so each element
    ''' arrives as Object and must be cast by the caller.
    ''' </summary>
    Function GetEnumerator() As IEnumerator
    Function GetLabelsEnumerator() As IEnumerator
    Function Add(ByVal Box As IShipmentBox) As Boolean
    Function Remove(ByVal Box As IShipmentBox) As Boolean
    Sub Clear()
    ReadOnly Property TotalCustomCharge() As Double
    ReadOnly Property InsuranceAmount() As Double
    Property ShipCost() As Double
    ''' <summary>
    ''' ShipRate and CustomerCharge map a String key to a Double, alongside the single ShipCost
    ''' value, so one shipment can hold several keyed amounts at once.
    ''' </summary>
    Property ShipRate() As Dictionary(Of String, Double)
    Property CustomerCharge() As Dictionary(Of String, Double)
    Property ShippingAddress() As IAddress
    Property ShipperAddress() As IAddress
    Property Shipper() As ISupplier
    Property SaturdayDelivery() As Boolean
    Property SignatureRequired() As Boolean
    Property ShipCarrier() As ISupplier
    ''' <summary>
    ''' A read-only property with a parameter: the answer depends on the country code passed, so
    ''' each destination needs its own call.
    ''' </summary>
    ReadOnly Property IsFlatRateItemExists(ByVal ShippingCountryCode As String) As Boolean
    Property Qty() As Integer
    ReadOnly Property TotalWeight() As Double
    ''' <summary>
    ''' The order and configuration are passed in on each call rather than read from shipment state,
    ''' so the caller must supply matching objects.
    ''' </summary>
    Function GetCustomerCharge(Order As IOrder, Config As IConfigMgr) As Double
    Property OrderID() As Integer
    Property ShipBy() As IUser
    Property PrintBy() As IUser
    Property VoidBy() As IUser
    ''' <summary>
    ''' VoidDate and ShipDt are DateTime value types; assigning Nothing in Visual Basic stores
    ''' DateTime.MinValue, so an unset date reads back as that value rather than as Nothing.
    ''' </summary>
    Property VoidDate() As DateTime
    Property ShipDt() As DateTime
    Property ID() As Integer
    Property TrackingNumber() As String
    Property MarketPlaceSynchDate() As DateTime
    ''' <summary>
    ''' Returns an untyped ArrayList, so callers cast its elements.
    ''' </summary>
    Function TrackUPSShipment() As ArrayList
    ''' <summary>
    ''' BoxByOrderItem and BoxItemByOrderItem take an order item ID, while BoxByID takes a box ID;
    ''' all three parameters are named ID, so the method name decides which key is meant.
    ''' </summary>
    Function BoxByOrderItem(ByVal ID As Integer) As IShipmentBox
    Function BoxItemByOrderItem(ByVal ID As Integer) As IShipmentBoxItem
    Function BoxByID(ByVal ID As Integer) As IShipmentBox
    Property Type As eShipmentType
    ReadOnly Property IsFullyPacked() As Boolean
    ''' <summary>
    ''' Clone returns the interface type, so callers need no cast on the copy.
    ''' </summary>
    Function Clone() As IShipment
    Property Note() As String
End Interface
#End Region

#Region "IShipmentBox.vb"
''' <summary>
''' One box within a shipment; Parent links back to the owning IShipment and Type to the box's
''' IShippingBoxType. Unlike IShipment it does not inherit ISingleBase.
''' </summary>
Public Interface IShipmentBox
    Property Type() As IShippingBoxType
    Property Parent() As IShipment
    Property ID() As Integer
    Property Labels() As List(Of String)

    ''' <summary>
    ''' FilledVolume and FilledWeight are read-only, while CustomWeight is settable on its own.
    ''' </summary>
    ReadOnly Property FilledVolume() As Double
    ReadOnly Property FilledWeight() As Double

    ReadOnly Property ItemCount() As Integer
    ReadOnly Property ItemTotal() As Double

    ''' <summary>
    ''' Items inside a box are found by their order item ID, not by an ID of their own;
    ''' IShipmentBoxItem declares no separate ID.
    ''' </summary>
    ReadOnly Property ItemByID(ByVal OrderItemID As Integer) As IShipmentBoxItem
    Function GetEnumerator() As IEnumerator

    Property CustomWeight() As Double

    Sub Clear()
    ''' <summary>
    ''' AddItem reports its outcome as a Boolean to the caller.
    ''' </summary>
    Function AddItem(ByVal newitem As IShipmentBoxItem) As Boolean
    Function Clone() As IShipmentBox

    Property InsuranceAmount() As Double
    Property TrackingNunmber() As String
    Property Images() As String
    ''' <summary>
    ''' Images is a String, while ResolvedImages returns System.Drawing.Bitmap objects; the short
    ''' Drawing name resolves relative to the imported System namespace.
    ''' </summary>
    ReadOnly Property ResolvedImages() As Drawing.Bitmap()
    ReadOnly Property IsFullyPacked() As Boolean
    ReadOnly Property IsDirty() As Boolean
End Interface
#End Region

#Region "IShipmentBoxItem.vb"
''' <summary>
''' Links a box to one order item through OrderItemID; BoxQty and PackedQty are separate counts of
''' that same item.
''' </summary>
Public Interface IShipmentBoxItem
    Property OrderItemID() As Integer
    Property BoxQty() As Integer
    Property Images() As String
    Property Total() As Double
    Property ShippingPeriod() As Integer
    Property ShippingPeriodExpedited() As Integer
    Property PackedQty() As Integer
    ReadOnly Property OrderItem() As IOrderItem
    ReadOnly Property ResolvedImages() As Drawing.Bitmap()
    ''' <summary>
    ''' A parameterized read-only property, so a different barcode string can be asked for by Name.
    ''' </summary>
    ReadOnly Property Barcode(ByVal Name As String) As String
End Interface
#End Region

#Region "IShipmentLabel.vb"
Public Interface IShipmentLabel
    Property LabelFile() As String
    Property TrackingNumber() As String
    Property LabelURL() As String
End Interface
#End Region

#Region "IShippingAddress.vb"
''' <summary>
''' Addresses here are plain strings, with both a Country and a CountryName, and no link to ICountry
''' or IState objects.
''' </summary>
Public Interface IShippingAddress
    Property Address1() As String
    Property Address2() As String
    Property City() As String
    Property Zip() As String
    Property State() As String
    Property Country() As String
    Property CountryName() As String
    Property Company() As String
    Property Name() As String
    Property Phone() As String
End Interface
#End Region

#Region "IShippingBoxType.vb"

''' <summary>
''' Inheriting IComparable means implementations supply CompareTo(Object), so box types can be
''' ordered by the non-generic sorts used on ArrayList and arrays.
''' </summary>
Public Interface IShippingBoxType
    Inherits ISingleBaseValidator
    Inherits IComparable
    Property ID() As Integer
    Property Name() As String
    ''' <summary>
    ''' Volume, MaximumVolume, InnerVolume and Size are read-only, while the outer dimensions, inner
    ''' dimensions and Padding are settable.
    ''' </summary>
    ReadOnly Property Volume() As Double
    Property Width() As Double
    Property Height() As Double
    Property Length() As Double
    Property HandlingFee() As Double
    Property Parent() As IShippingBoxTypeList
    Function Clone() As IShippingBoxType
    ReadOnly Property MaximumVolume() As Double
    ReadOnly Property InnerVolume() As Double
    ReadOnly Property Dimensions() As String
    ReadOnly Property Size() As Double
    Property AttachedProduct() As IProduct
    ''' <summary>
    ''' Two overloads: one with no argument and one taking a Refresh flag.
    ''' </summary>
    Function AvailableInventory() As Integer
    Function AvailableInventory(ByVal Refresh As Boolean) As Integer
    Property InnerWidth() As Double
    Property InnerHeight() As Double
    Property InnerLength() As Double
    Property Padding() As Double
    Property MaxWeight() As Double
    Property MinOrderAmount() As Double
    Property MaxOrderAmount() As Double
    Property MinWeight() As Double
    Function isRealWeight(ByVal ShippingCarborier As eShippingProvider) As Boolean
    ''' <summary>
    ''' Returns a list of box types filtered by a carrier enum and a service enum, even though it is
    ''' declared on a single box type.
    ''' </summary>
    Function AvailableBoxes(ByVal shippingCarrier As eShippingProvider, ByVal shippingService As eOrderShipType) As IShippingBoxTypeList
    Property shippingServiceList() As IShippingServiceList
    Function ShippingCarriers() As List(Of IShippingTag)
    Property InventoryProductID() As Integer
    Property isResidenceAllowed() As Boolean
    ''' <summary>
    ''' Maps a String key to a HashSet of strings, so each key holds a set of values with no
    ''' duplicates.
    ''' </summary>
    Property Countries() As Dictionary(Of String, HashSet(Of String))
    Property InactiveDate() As DateTime
    Property PackingID() As Integer
End Interface

''' <summary>
''' Count returns Long, and Item is overloaded by id (Long) and name (String); an Integer argument
''' widens to Long and so selects the id lookup.
''' </summary>
Public Interface IShippingBoxTypeList
    Function Count() As Long
    ReadOnly Property Item(ByVal id As Long) As IShippingBoxType
    ReadOnly Property Item(ByVal name As String) As IShippingBoxType
    Function GetList() As ArrayList
    Function NewType() As IShippingBoxType
    ''' <summary>
    ''' The second NewType overload takes an existing box type to copy from.
    ''' </summary>
    Function NewType(ByVal CopyFrom As IShippingBoxType) As IShippingBoxType
    ''' <summary>
    ''' ReplaceTypes takes an untyped ArrayList, so its elements are cast to IShippingBoxType by the
    ''' implementation.
    ''' </summary>
    Function ReplaceTypes(ByVal List As ArrayList) As Boolean
    Function ExportTypes(ByVal Filename As String) As Boolean
    Function ImportTypes(ByVal Filename As String) As Boolean
    ReadOnly Property IsDirty() As Boolean
    Function Delete(ByVal Type As IShippingBoxType) As Boolean
    Property Parent() As IWarehouse
    Sub ResetParent(ByVal NewParent As ISupplier)
    Function GetLargestBoxType() As IShippingBoxType
    Function GetSmallestBoxType() As IShippingBoxType
    ''' <summary>
    ''' Takes a filled volume, a value an IShipmentBox exposes as FilledVolume, and returns one box
    ''' type.
    ''' </summary>
    Function GetOptimizedBoxType(ByVal FilledVolume As Double) As IShippingBoxType
    Function ShippingServices() As List(Of IShippingService)
    ''' <summary>
    ''' The box types chosen depend on the service, the country and state codes, and the order
    ''' together, and the result is a List rather than an IShippingBoxTypeList.
    ''' </summary>
    Function GetBoxTypeByShippingService(ByVal ShippingService As IShippingService,
                                         ByVal CountryCode As String, ByVal StateAbbr As String, ByVal Order As IOrder) As List(Of IShippingBoxType)
End Interface
#End Region

#Region "IShippingRule.vb"
''' <summary>
''' Flags for each service level, from ground to next day, plus international, with Parent tying the
''' rule to a product.
''' </summary>
Public Interface IShippingRule
    Inherits ISingleBase
    Property AllowGround() As Boolean
    Property Allow3Day() As Boolean
    Property Allow2Day() As Boolean
    Property AllowNextDay() As Boolean
    Property AllowInternational() As Boolean
    ''' <summary>
    ''' AllowInternational is declared twice, as a settable flag with no argument and as a read-only
    ''' check against an ICountry; Visual Basic allows property overloads that differ in parameters.
    ''' </summary>
    ReadOnly Property AllowInternational(ByVal DestinationCountry As ICountry) As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean
    Property Parent() As IProduct
    ''' <summary>
    ''' BinaryReader returns values in the order BinaryWriter wrote them, so ReadFrom must mirror
    ''' WriteTo field for field; ReadFrom gets no DetailLevel, so anything that level changes must
    ''' be recoverable from the stream itself.
    ''' </summary>
    Sub WriteTo(ByVal bw As BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As BinaryReader)
End Interface
#End Region

#Region "IShippingService.vb"
''' <summary>
''' One carrier service offered for an order item (Parent), tied to its IShippingTag; IComparable
''' lets services be sorted by the non-generic sorts.
''' </summary>
Public Interface IShippingService
    Inherits ISingleBase
    Inherits IComparable

    Property Code() As String
    Property CodeDescription() As String
    ''' <summary>
    ''' The carrier's own code is a String, while the BELRAVEL code is the eOrderShipType enum.
    ''' </summary>
    Property BELRAVELServiceCode() As eOrderShipType
    Property Description() As String
    Property Rate() As Double
    Property CarrierTag() As IShippingTag
    Property Parent() As IOrderItem
    Property DefaultService() As Boolean
    ''' <summary>
    ''' Delivery date, day and time are Strings, not DateTime values.
    ''' </summary>
    Property DeliveryDate() As String
    Property DeliveryDay() As String
    Property DeliveryTime() As String
    Function Save() As Boolean
    Function Clone() As IShippingService
    ''' <summary>
    ''' Checks the service against a country and state, returning a Boolean.
    ''' </summary>
    Function CheckShippingRule(ByVal Country As ICountry, ByVal State As IState) As Boolean

    Property FlatRateCost() As Double
    Property CustomerCharge() As Double
    ''' <summary>
    ''' AllShipments has a settable list form and a read-only form indexed by ShipmentID.
    ''' </summary>
    Property AllShipments() As List(Of IShipment)
    ReadOnly Property AllShipments(ByVal ShipmentID As Integer) As IShipment
    ReadOnly Property ETA() As String
    Function ShipmentByOrderItem(ByVal OrderItemID As Integer) As IShipment
    Function BoxItemByOrderItem(ByVal OrderItemID As Integer) As IShipmentBoxItem
    ''' <summary>
    ''' Overloads is needed because ToString shares its name with the Object method; the Boolean
    ''' form chooses whether to include the code description.
    ''' </summary>
    Overloads Function ToString(ByVal IncludeCodeDescription As Boolean) As String
    Overloads Function ToString() As String
    Property MinShippingPeriod() As Integer
    Property MaxShippingPeriod() As Integer
End Interface
#End Region

#Region "IShippingServiceList.vb"
''' <summary>
''' Holds services for an order (Parent), looked up by carrier ID together with a code.
''' </summary>
Public Interface IShippingServiceList
    Function Count() As Long
    ''' <summary>
    ''' These overloads differ only in the type of the second argument. A String selects the
    ''' carrier-code lookup and an Integer selects the BELRAVEL-code lookup, so a numeric code
    ''' held in a String goes to the carrier-code one.
    ''' </summary>
    ReadOnly Property Item(ByVal CarrierID As Long, ByVal CarrierCode As String) As IShippingService
    ReadOnly Property Item(ByVal CarrierID As Long, ByVal BELRAVELCode As Integer) As IShippingService
    Property Parent() As IOrder
    Function Save() As Boolean
    Function GetList() As ArrayList
    Function Load() As Boolean
    ''' <summary>
    ''' BELRAVELCode is a String here, Item above takes it as Integer, and IShippingService
    ''' exposes it as eOrderShipType, so callers convert between the three.
    ''' </summary>
    Function GetDefaultServiceByBELRAVELCode(ByVal CarrierID As Long, ByVal BELRAVELCode As String, ByVal C As ICountry, ByVal S As IState) As IShippingService
    Function Delete(ByVal ShippingService As IShippingService) As Boolean
End Interface
#End Region

#Region "IShippingSettings.vb"
''' <summary>
''' Holds account credentials, URLs, paths and option switches for each carrier; all values are
''' plain Strings except the Boolean switches.
''' </summary>
Public Interface IShippingSettings
    Property UPSAccountNumber() As String
    Property UPSAccessLicenseNumber() As String
    Property UPSUserId() As String
    Property UPSPassword() As String
    Property UPSShipAcceptUrl() As String
    Property UPSShipConfirmUrl() As String
    Property UPSShipVoidUrl() As String
    Property UPSLabelPath() As String
    Property UPSLabelUrl() As String
    Property UPSRatesUrl() As String
    Property UPSShipmentPath() As String
    Property UPSIsTraceOn() As Boolean

    Property FedExServer() As String
    Property FedExDeveloperKey() As String
    Property FedExPassword() As String
    Property FedExAccountNumber() As String
    Property FedExMeterNumber() As String
    Property FedExTestMode() As Boolean
    ''' <summary>
    ''' FedExDiscountRate is a Boolean switch, not a numeric rate.
    ''' </summary>
    Property FedExDiscountRate() As Boolean

    Property USPSServer() As String
    Property USPSUserId() As String
    Property USPSPassword() As String
    Property USPSAccountNumber() As String
    Property USPSEndiciaAccount() As String
    Property USPSEndiciaPass() As String
    Property USPSEndiciaCustomer() As String

    Property CanadaPostAccountNumber() As String
    Property CanadaPostUser() As String
    Property CanadaPostPass() As String
    Property CanadaPostContractId() As String
    Property CanadaPostGroupId() As String

    Property FreightUser() As String
    Property FreightPass() As String

    Property DhlUser() As String
    Property DhlPass() As String
    Property DhlAccountNumber() As String

    Property USPSAllowLibrary() As Boolean
    Property USPSAllowFlatRate() As Boolean
    Property USPSAllowLetter() As Boolean
    Property USPSAllowEnvelope() As Boolean
    Property USPSAllowPostCard() As Boolean
    Property USPSAllowPickup() As Boolean

    ''' <summary>
    ''' Unlike most IsDirty members here, this one has a setter, so callers can set or clear the
    ''' flag directly.
    ''' </summary>
    Property IsDirty() As Boolean

End Interface
#End Region

#Region "IShippingTag.vb"

''' <summary>
''' ID and DisplayOrder are read-only while Name and FlatRateDefault are settable; Services returns
''' an array of IShippingTagService.
''' </summary>
Public Interface IShippingTag
    ReadOnly Property ID As Integer
    Property Name As String
    ReadOnly Property APIAvailable As Boolean
    ReadOnly Property DisplayOrder As Integer
    Property FlatRateDefault As Boolean
    ReadOnly Property IsDirty As Boolean
    ReadOnly Property Services As IShippingTagService()
    ''' <summary>
    ''' A tag service is looked up by two keys together: the BELRAVEL service code and the
    ''' carrier's own service code.
    ''' </summary>
    ReadOnly Property Service(ByVal BELRAVELServiceCode As eOrderShipType, ByVal ServiceCode As String) As IShippingTagService
End Interface

''' <summary>
''' ServiceCode, DefaultService and SystemDescription are read-only, while the BELRAVEL code,
''' Description, Discount (a Single) and shipping periods can be changed.
''' </summary>
Public Interface IShippingTagService
    ReadOnly Property ServiceCode() As String
    ReadOnly Property DefaultService As Boolean
    ReadOnly Property SystemDescription() As String
    Property BELRAVELServiceCode As eOrderShipType
    Property Description As String
    Property Discount As Single
    Property MinShippingPeriod() As Integer
    Property MaxShippingPeriod() As Integer
End Interface

''' <summary>
''' Besides Load and Save, the list can be returned to defaults through ResetToDefault.
''' </summary>
Public Interface IShippingTagList
    Function Count() As Long
    ReadOnly Property Item(ByVal id As Long) As IShippingTag
    ReadOnly Property Item(ByVal name As String) As IShippingTag
    Function GetList() As ArrayList
    ReadOnly Property IsDirty As Boolean
    Function Load() As Boolean
    Function ResetToDefault() As Boolean
    Function Save() As Boolean
End Interface
#End Region

#Region "IShoppingList.vb"
''' <summary>
''' A named list owned by an account (ParentAccount) and by an IShoppingListList (Parent); ListType
''' separates the kinds of list, and the ship-to details are flat strings.
''' </summary>
Public Interface IShoppingList
    Inherits ISingleBase
    Property CartID() As Integer
    Property ParentAccount() As IAccount
    Property Parent() As IShoppingListList
    Property Name() As String
    Property IsClientUsable() As Boolean
    Property IsPublic() As Boolean
    Property EventDate() As DateTime
    Property ExpireDate() As DateTime
    Property Description() As String
    Property ShipCompany() As String
    Property ShipName() As String
    Property ShipAddress1() As String
    Property ShipAddress2() As String
    Property ShipCity() As String
    Property ShipState() As String
    Property ShipZip() As String
    Property ShipCountry() As String
    Property ShipRestricted() As Boolean
    Property WishListOwnerEmailAddress() As String
    Property QuoteTicketID() As Integer
    Property QuoteTicketSubmitDt() As DateTime
    Property AutoShipCCId() As Integer
    Property AutoShipStartDate() As DateTime
    ReadOnly Property AutoShipLastOrderDate() As DateTime
    ReadOnly Property AutoLastAttemptDate() As DateTime
    Property UpdateDate() As DateTime
    ''' <summary>
    ''' NewOrder takes an IOrder.ProductLoadHelper, a type nested inside IOrder, and has both a
    ''' getter and a setter.
    ''' </summary>
    Property NewOrder(ByVal LoadHelper As IOrder.ProductLoadHelper) As IOrder
    Property NewOrder() As IOrder
    ReadOnly Property IsNewOrderExists() As Boolean
    Sub ResetNewOrder(ByVal FullReset As Boolean)
    Property ListType() As eShoppingListType
    ReadOnly Property SystemCreated() As Boolean
    ''' <summary>
    ''' Total is Decimal, while shipment money values elsewhere in these interfaces are Double, so
    ''' mixing them needs an explicit conversion.
    ''' </summary>
    ReadOnly Property Total() As Decimal
    Property CartBillingAddress() As IAccountAddress
    Property CartShippingAddress() As IAccountAddress
    Property CartCreditCard() As IAccountCC
    Property CartShippingService() As IShippingService
    Property CartNET() As Boolean
    Function Clear() As Boolean
    ''' <summary>
    ''' The second Clear overload takes an array of order items to clear instead of the whole list.
    ''' </summary>
    Function Clear(ByVal ItemList As IOrderItem()) As Boolean
    ReadOnly Property ProductTypeInCart() As eProductMainType
    Function MakeNewOrder(ByVal Items As IOrderItemList) As IOrder
    Function MakeNewOrder(ByVal LoadHelper As IOrder.ProductLoadHelper) As IOrder
    ''' <summary>
    ''' GetCookie and LoadCookie convert a list to and from a System.Web HttpCookie.
    ''' </summary>
    Function GetCookie() As HttpCookie
    Sub LoadCookie(ByVal Cart As HttpCookie)
    Property Items() As IOrderItemList
    Property NewItems() As IOrderItemList
    Function Save() As Boolean
    Function SaveNewOrder() As Boolean
    ''' <summary>
    ''' The Serial members come as two parallel sets, one for Items and one for NewItems, each with
    ''' an item list, a discount list and an Integer-to-String product ID map; SerialItemProds maps
    ''' String keys to IProduct.
    ''' </summary>
    Property SerialItemProds() As Dictionary(Of String, IProduct)
    Property SerialItems() As IOrderItemList
    Property SerialItemProdIDs() As Dictionary(Of Integer, String)
    Property SerialDiscounts() As IDiscountList
    Property SerialNewItems() As IOrderItemList
    Property SerialNewDiscounts() As IDiscountList
    Property SerialNewItemProdIDs() As Dictionary(Of Integer, String)
    Function QuoteText(ByVal Account As IAccount, ByVal Contact As IContact, ByVal DiscountApplied As Boolean, ByVal Config As IConfigMgr, ByVal EmailSignature As String) As String
    ''' <summary>
    ''' The lookups it needs, intervals, shipping tags, countries and discounts, are passed in
    ''' rather than loaded by the list.
    ''' </summary>
    Function ProcessRecurringOrder(ByVal Intervals As ISubscriptionIntervalList, ByVal ShippingTagsLookup As IShippingTagList, ByVal Countries As Dictionary(Of String, ICountry),
                                   ByVal DiscountCodes As String, ByVal Discounts As IDiscountList, ByVal LoadHelper As IOrder.ProductLoadHelper) As IOrder
    ''' <summary>
    ''' intervalDescreased is ByRef, so the caller passes a variable that the method can set as a
    ''' second result.
    ''' </summary>
    Function NextRecurringOrderItems(ByVal Intervals As ISubscriptionIntervalList, ByRef intervalDescreased As Boolean, ByVal LoadHelper As IOrder.ProductLoadHelper) As List(Of IOrderItem)
    Function AutoShipAddress(ByVal Countries As Dictionary(Of String, ICountry)) As IAccountAddress
    ''' <summary>
    ''' The Uri form takes an output format, while GetInvoiceReceiptHTML returns the markup as a
    ''' String.
    ''' </summary>
    Function GetInvoiceReceipt(ByVal Format As eOrderInvoiceFormat, ByVal Message As String) As Uri
    Function GetInvoiceReceiptHTML(ByVal Message As String) As String
End Interface
#End Region

#Region "IShoppingListList.vb"
''' <summary>
''' Item, DefaultItem and AllTypeItem each look up by id or name; ShoppingCart, QuoteList and
''' WishList each have a form with and without LoadDefault, and AutoShipList also needs an
''' IConfigMgr.
''' </summary>
Public Interface IShoppingListList
    Function Count() As Long
    Function Delete(ByVal ShoppingList As IShoppingList) As Boolean
    ReadOnly Property Item(ByVal id As Long) As IShoppingList
    ReadOnly Property Item(ByVal Name As String) As IShoppingList
    Property Parent() As IAccount
    Function Save() As Boolean
    Function GetList() As ArrayList
    Function NewList() As IShoppingList
    Function NewList(ByVal CopyFrom As IShoppingList) As IShoppingList
    ReadOnly Property IsDirty() As Boolean
    ''' <summary>
    ''' Clone returns a single IShoppingList, not an IShoppingListList.
    ''' </summary>
    Function Clone() As IShoppingList
    ReadOnly Property DefaultItem(ByVal id As Long) As IShoppingList
    ReadOnly Property DefaultItem(ByVal Name As String) As IShoppingList
    ReadOnly Property DefaultItem(ByVal Type As eShoppingListType, ByVal LoadDefault As Boolean) As IShoppingList
    ReadOnly Property AllTypeItem(ByVal id As Long) As IShoppingList
    ReadOnly Property AllTypeItem(ByVal Name As String) As IShoppingList
    Function GetDefaultList() As IShoppingList()
    ReadOnly Property ShoppingCart() As IShoppingList
    ReadOnly Property ShoppingCart(ByVal LoadDefault As Boolean) As IShoppingList
    ReadOnly Property QuoteList() As IShoppingList
    ReadOnly Property QuoteList(ByVal LoadDefault As Boolean) As IShoppingList
    ReadOnly Property WishList() As IShoppingList
    ReadOnly Property WishList(ByVal LoadDefault As Boolean) As IShoppingList
    ReadOnly Property AutoShipList(ByVal Config As IConfigMgr) As IShoppingList
    ReadOnly Property AutoShipList(ByVal LoadDefault As Boolean, ByVal Config As IConfigMgr) As IShoppingList
End Interface
#End Region

#Region "ISimpleUser.vb"
Public Interface ISimpleUser
    Property Username() As String
    Property ID() As Integer
    Sub WriteTo(ByVal bw As BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As BinaryReader)
End Interface
#End Region

#Region "ISiteButton.vb"
''' <summary>
''' ChildCategories is a read-only ArrayList; it is changed through AddCategory, RemoveCategory and
''' the Move methods, which return a Boolean.
''' </summary>
Public Interface ISiteButton
    Property ID() As Integer
    Property Name() As String
    Property DisplayName() As String
    Property SiteTag() As String
    Property URL() As String
    Property Target() As eSiteButtonTarget
    Property CustomWindowHeight() As Integer
    Property CustomWindowWidth() As Integer
    Property ImageURL() As String
    Property Description() As String
    Property HTML() As String
    ReadOnly Property CustomButton() As Boolean
    ReadOnly Property PreviousName() As String
    Property ButtonType() As eSiteButtonType
    ReadOnly Property ChildCategories() As ArrayList
    Sub AddCategory(ByVal Category As ISiteButtonCategory)
    Sub RemoveCategory(ByVal Category As ISiteButtonCategory)
    Function MoveCategoryUp(ByVal Category As ISiteButtonCategory) As Boolean
    Function MoveCategoryDown(ByVal Category As ISiteButtonCategory) As Boolean
    Function Clone() As ISiteButton
End Interface
#End Region

#Region "ISiteButtonCategory.vb"
''' <summary>
''' A category belongs to a button (Parent) and holds buttons of its own, so buttons and categories
''' nest into each other.
''' </summary>
Public Interface ISiteButtonCategory
    Property Name() As String
    Property MenuType() As eSiteButtonMenuType
    Property LinksPerColumn() As Integer
    ReadOnly Property Buttons() As ArrayList
    Property Parent() As ISiteButton
    Sub AddButton(ByVal Button As ISiteButton)
    Sub RemoveButton(ByVal Button As ISiteButton)
    Function MoveButtonUp(ByVal Button As ISiteButton) As Boolean
    Function MoveButtonDown(ByVal Button As ISiteButton) As Boolean
    Function SortAtoZ() As Boolean
End Interface
#End Region

#Region "ISiteButtonList.vb"
''' <summary>
''' GetList(CustomOnly) pairs with ISiteButton.CustomButton to separate custom buttons from the
''' others.
''' </summary>
Public Interface ISiteButtonList
    Function Count() As Long
    ReadOnly Property Item(ByVal Name As String) As ISiteButton
    ReadOnly Property Item(ByVal id As Long) As ISiteButton
    Function Save() As Boolean
    Function Load() As Boolean
    Function GetList() As ArrayList
    Function GetList(ByVal CustomOnly As Boolean) As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewButton(ByVal Type As eSiteButtonType) As ISiteButton
    Function Delete(ByVal Button As ISiteButton) As Boolean
End Interface
#End Region

#Region "ISitemap.vb"
Public Interface ISitemap
    Function Load() As Boolean
    Function Items(ByVal Type As eSitemapItemType) As ArrayList
    ''' <summary>
    ''' The column overload returns a typed ISitemapItem array for one column out of TotalColumns,
    ''' where the other overload returns an untyped ArrayList.
    ''' </summary>
    Function Items(ByVal Type As eSitemapItemType, ByVal Column As Integer, ByVal TotalColumns As Integer) As ISitemapItem()
    ReadOnly Property TotalCount(ByVal Type As eSitemapItemType) As Integer
    Property LastUpdateDate() As DateTime
End Interface
#End Region

#Region "ISitemapItem.vb"
''' <summary>
''' Each item points back to its ISitemap and holds nested Items as an ArrayList.
''' </summary>
Public Interface ISitemapItem
    Property Name() As String
    Property URL() As String
    Property Sitemap() As ISitemap
    Property UpdateDate() As Date
    Property Items() As ArrayList
    Property ItemType() As eSitemapItemType
    ReadOnly Property TotalCount() As Integer
    ReadOnly Property FullURL() As String
End Interface
#End Region

#Region "ISpinText.vb"
Public Interface ISpinText
    Inherits ISingleBase
    Property ID() As Integer
    Property Text() As String
    Property ModifyDate() As DateTime
    Property Parent() As ISpinTextList
End Interface
#End Region

#Region "ISpinTextList.vb"
''' <summary>
''' Texts are looked up by a Long id and created through NewText.
''' </summary>
Public Interface ISpinTextList
    Function Count() As Long
    ReadOnly Property Item(ByVal id As Long) As ISpinText
    Function Load() As Boolean
    Function Delete(ByVal Txt As ISpinText) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewText() As ISpinText
End Interface
#End Region

#Region "IState.vb"

''' <summary>
''' ReadFrom takes the owning ICountry, so a state read from a stream is attached to its country
''' during the read.
''' </summary>
Public Interface IState
    Inherits ISingleBase
    Inherits IComparable
    Property Abbr() As String
    Property Country() As ICountry
    Property Region() As String
    ReadOnly Property RegionAbbr() As String
    Property State() As String
    ReadOnly Property ZipCodes() As ArrayList
    Property Tax() As Double
    Property TaxShipping() As Boolean
    Property ShippingRestriction() As IShippingRule
    Function Clone() As IState
    Function FindZipByCode(ByVal ZipCode As String) As IZip
    ReadOnly Property hasGeoCoordinates As Boolean
    Sub WriteTo(ByVal bw As BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As BinaryReader, ByVal country As ICountry)
End Interface

#End Region

#Region "IStateGeoData.vb"
Public Interface IStateGeoData
    ReadOnly Property Name() As String
    ReadOnly Property Points() As List(Of IGeoPoint)
End Interface
#End Region

#Region "IStockAlert.vb"

''' <summary>
''' An alert belongs to an IStockProduct; its Type is read-only.
''' </summary>
Public Interface IStockAlert
    Inherits ISingleBase
    Property CreateDate() As DateTime
    Property Parent() As IStockProduct
    Property MinimumQty() As Integer
    Property WeeksStock() As Single
    Property EtaStock() As Single
    ReadOnly Property Type() As eStockAlertType
End Interface

#End Region

#Region "IStockFeed.vb"
''' <summary>
''' Supplier, warehouse and brand each have a header name String and a matching Integer ID; LastRun
''' and History are read-only.
''' </summary>
Public Interface IStockFeed
    Inherits ISingleBase
    Property ID() As Integer
    Property Name() As String
    Property Filename() As String
    Property UrlType() As eURLType
    Property ImportType() As eStockImportType
    Property Username() As String
    Property Password() As String
    Property RunInterval() As Integer
    Property HeaderPartNo() As String
    Property HeaderQty() As String
    Property HeaderSupplier() As String
    Property HeaderSupplierID() As Integer
    Property HeaderWarehouse() As String
    Property HeaderWarehouseID() As Integer
    Property HeaderBrand() As String
    Property HeaderBrandID() As Integer
    Property HeaderProduct() As String
    Property HeaderProductName() As String
    Property HeaderBin() As String
    Property HeaderCost() As String
    Property Delimiter() As String
    ReadOnly Property LastRun() As DateTime
    ReadOnly Property History() As DataTable
    Property FBAAccessKey() As String
    Property FBASecretKey() As String
    Property FBAMarketplace() As String
    Property FBAMerchantID() As String
    Property FBAServiceURL() As String
    Function ForceRun() As Boolean
    Function ExportErrors(ByVal Filename As String) As Boolean
End Interface
#End Region

#Region "IStockFeedList.vb"
''' <summary>
''' Load() returns a Boolean, while Load(FeedID) returns one feed; Item is a Function, not a
''' property, overloaded by ID and by name.
''' </summary>
Public Interface IStockFeedList
    Function Count() As Long
    Function GetList() As ArrayList
    Function Load() As Boolean
    Function Load(ByVal FeedID As Integer) As IStockFeed
    ReadOnly Property IsDirty() As Boolean
    Function Save() As Boolean
    Function Item(ByVal FeedID As Integer) As IStockFeed
    Function Item(ByVal FeedName As String) As IStockFeed
    Function NewFeed() As IStockFeed
End Interface
#End Region

#Region "IStockHistory.vb"

''' <summary>
''' Date is bracketed because it is a Visual Basic keyword; it holds an IStockHistoryDay, while
''' FullDate holds the DateTime itself.
''' </summary>
Public Interface IStockHistory
    Property Order() As IOrder
    Property OrderItem() As IOrderItem
    Property CreateBy() As IUser
    Property Parent() As IStockHistoryList
    Property ID() As Integer
    Property StockID() As Integer
    Property Type() As eStockTrackingType
    Property Message() As String
    Property [Date]() As IStockHistoryDay
    Property FullDate() As DateTime
    Property NeedAudit() As Boolean
    Property AuditDate() As DateTime
    Property AuditBy() As IUser
    Property OldQty() As Integer
    Property NewQty() As Integer
    Property Product() As IProduct
    Property Supplier() As ISupplier
End Interface

#End Region

#Region "IStockHistoryDay.vb"

''' <summary>
''' Groups history entries by day; GetCount counts entries of one tracking type, and NeedAuditItems
''' returns the entries flagged for audit.
''' </summary>
Public Interface IStockHistoryDay
    Property [Date]() As Date
    Property Parent() As IStockHistoryList
    ReadOnly Property GetCount(ByVal Type As eStockTrackingType) As Integer
    ReadOnly Property Items() As IStockHistory()
    ReadOnly Property NeedAuditItems() As IStockHistory()
End Interface

#End Region

#Region "IStockHistoryList.vb"
''' <summary>
''' Load returns a DataTable filtered by type, product and a date range; GetDate returns the day
''' group for a DateTime.
''' </summary>
Public Interface IStockHistoryList
    Function Count() As Long
    Function GetList() As ArrayList
    Function Load(ByVal Type As eStockTrackingType, ByVal Product As IProduct, ByVal FromDt As DateTime, ByVal ToDt As DateTime) As DataTable
    Function Item(ByVal ID As Integer) As IStockHistory
    Function GetDate(ByVal Dt As DateTime) As IStockHistoryDay
    Function GetDates() As ArrayList
End Interface
#End Region

#Region "IStockImportItem.vb"
''' <summary>
''' One row of a stock import, with names and IDs given side by side for supplier, brand, warehouse
''' and product, plus an ErrorStatus String.
''' </summary>
Public Interface IStockImportItem
    Property Description() As String
    Property partNo() As String

    Property qty() As Integer

    Property supplier() As String

    Property supplierID() As Integer

    Property brand() As String

    Property brandID() As Integer

    Property warehouse() As String

    Property warehouseID() As Integer

    Property product() As String

    Property productID() As Integer

    Property ErrorStatus() As String

    Property opt() As String

    Property Bin As String

    Property Cost As Double

    Property HardReserve As Integer
End Interface
#End Region

#Region "IStockProduct.vb"

''' <summary>
''' ReservedQtyHard and ReservedQtySoft are read-only, while HardReserve is settable; Cost is
''' Decimal here but Double on IStockImportItem.
''' </summary>
Public Interface IStockProduct
    Inherits ISingleBase
    ReadOnly Property Product() As IProduct
    ReadOnly Property Opt() As String

    ReadOnly Property Description() As String
    ReadOnly Property FullDescription() As String
    ReadOnly Property Parent() As IStockProductList
    ReadOnly Property PartNo() As String
    ReadOnly Property ShippingPeriod() As Integer
    ReadOnly Property Price() As Double
    Property Sku() As IStockSKUList
    ReadOnly Property Barcode() As String
    ReadOnly Property MinimumQty() As Integer
    Property Alert() As IStockAlert
    ReadOnly Property NextMonthEstSales() As Integer
    ReadOnly Property MonthIncrease() As Single
    ReadOnly Property EstimateExists() As Boolean
    ReadOnly Property Backorders() As Integer
    ReadOnly Property SaleHistory() As DataTable

    ReadOnly Property ReservedQtyHard() As Integer
    ReadOnly Property ReservedQtySoft() As Integer

    ReadOnly Property Brand() As String

    Function NewAlert() As IStockAlert
    Property ID() As Integer
    Property Supplier() As ISupplier
    Property Warehouse() As IWarehouse
    Property CreateDate() As DateTime
    Property InitialQty() As Integer
    Property AvailableQty() As Integer
    Property Damanged() As Boolean
    Property BinLocation() As String
    Property Cost As Decimal

    Property HardReserve As Integer

    Function Clone() As IStockProduct
    ''' <summary>
    ''' ChangeQty has a second overload that also sets an available quantity; both take an
    ''' AdjustShipping flag.
    ''' </summary>
    Sub ChangeQty(ByVal NewQty As Integer, ByVal AdjustShipping As Boolean)
    Sub ChangeQty(ByVal NewQty As Integer, ByVal AvailableQty As Integer, ByVal AdjustShipping As Boolean)

End Interface

#End Region


#Region "IStockProductList"
#End Region
