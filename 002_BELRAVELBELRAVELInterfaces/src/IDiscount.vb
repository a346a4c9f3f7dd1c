''' <summary>
''' A discount and its checks: a code, type and amount, validity dates, quantity, amount and weight
''' limits, an orders limit, and filters by wholesale level, brand, category, dependent products and
''' accounts, postal codes and referrers. The IsValidFor members check orders, order items and
''' products, and each returns an IValidationError array. The ActualAmount overloads return a Double
''' for a price, a product, an item, several items or a whole order. Notification texts sit beside
''' NotifyMessage, and the lock, unlock and shopping-list members tie the discount to users and
''' lists.
''' </summary>
Public Interface IDiscount
    Inherits ISingleBaseValidator

    ReadOnly Property IsProductSpecific As Boolean
    ReadOnly Property IsShipping As Boolean
    ReadOnly Property IsProductCombo As Boolean
    ReadOnly Property IsSpecial As Boolean
    ReadOnly Property ProdID() As Integer
    ReadOnly Property ProdURL As String
    ReadOnly Property ProdBrand() As String
    ReadOnly Property ProductDescription() As String
    Property ProductAttribute() As String
    Function FormattedProductName() As String
    Property Description() As String
    Property Type As IDiscountType

    ''' <summary>
    ''' ValidFromDate and ValidToDate are DateTime values and cannot hold Nothing; assigning Nothing
    ''' in VB stores DateTime.MinValue instead.
    ''' </summary>
    Property ValidFromDate() As DateTime
    Property ValidToDate() As DateTime
    Property FullProduct() As IProduct
    Property Code() As String
    Function GenerateCode() As String
    Property MinimumQty() As Integer
    Property MinimumAmount() As Double
    Property MaximumAmount() As Double
    Property MaximumQty() As Integer
    Property OrdersLimit() As Integer
    ReadOnly Property OrdersCount() As Integer
    Property Amount() As Double
    Property Parent() As IDiscountList
    ''' <summary>
    ''' Clone takes the IDiscountList that the copy will belong to, unlike the parameterless Clone
    ''' members in the sibling interfaces.
    ''' </summary>
    Function Clone(ByVal NewParent As IDiscountList) As IDiscount

    Property IsCombinable() As Boolean
    ''' <summary>
    ''' CombinableIDs is a HashSet of strings, so each ID appears at most once and membership does
    ''' not depend on order. In contrast, WholesaleLevelIds and BrandIds below are Integer arrays.
    ''' </summary>
    Property CombinableIDs() As HashSet(Of String)
    Property ProhitWholesaleUse() As Boolean
    Property AutoApply() As Boolean
    Property NotifyUser() As Boolean
    Property ApplyToSearchResult() As Boolean
    Property AddToProductTitle() As Boolean

    ''' <summary>
    ''' These ID arrays are plain Integer values, while the AddLevel, AddBrand and matching Remove
    ''' members further down take IAccountWdLevel and IProductBrand objects instead.
    ''' </summary>
    Property WholesaleLevelIds() As Integer()
    Property BrandIds() As Integer()
    ''' <summary>
    ''' Categories and the two dependency lists are arrays of small record types, each paired with
    ''' Add and Remove functions below that return Boolean.
    ''' </summary>
    Property Categories() As IDiscountCategory()
    Property DependancyProducts() As IDiscountProduct()
    Property DependancyAccounts() As IDiscountAccount()
    ''' <summary>
    ''' PostalCodes, RefererURLs and RefererTags are HashSet(Of String). Duplicates therefore
    ''' collapse, and lookups use exact strings unless the assigned set carries its own comparer.
    ''' </summary>
    Property PostalCodes() As HashSet(Of String)
    Property QtyDiscounted() As Integer
    Property MaxWeight() As Single
    Property MinOrderWeight() As Single
    Property MaxOrderWeight() As Single
    Property RefererURLs() As HashSet(Of String)
    Property RefererTags() As HashSet(Of String)
    Property RefererPreserve() As Integer
    Property PluginID() As Integer

    Property NotifyActive() As Boolean
    Property NotifyFrequency() As eDiscountNotifyFrequency
    Property NotifyInitialMessage() As String
    Property NotifyInitialOnce() As Boolean
    Property NotifyFollowupBeforeMessage() As String
    Property NotifyFollowupAfterMessage() As String
    Property NotifyFollowupOnce() As Boolean
    Property NotifyCompleteMessage() As String
    ''' <summary>
    ''' Status is ByRef, so the call hands back an Integer in addition to the returned message;
    ''' FormatCurrency is a plain input flag.
    ''' </summary>
    Function NotifyMessage(ByVal Cart As IOrder, ByVal FormatCurrency As Boolean, ByRef Status As Integer) As String

    Property ImageURL() As String
    Property PostalCodesInclusive() As Boolean

    Function AddProductDependancy(ByVal Prod As IDiscountProduct) As Boolean
    Function RemoveProductDependancy(ByVal Prod As IDiscountProduct) As Boolean
    Function AddCategory(ByVal Cat As IDiscountCategory) As Boolean
    Function RemoveCategory(ByVal Cat As IDiscountCategory) As Boolean
    Function AddBrand(ByVal Brand As IProductBrand) As Boolean
    Function RemoveBrand(ByVal Brand As IProductBrand) As Boolean
    Function AddLevel(ByVal WD As IAccountWdLevel) As Boolean
    Function RemoveLevel(ByVal WD As IAccountWdLevel) As Boolean
    Function AddAccountDependancy(ByVal Account As IDiscountAccount) As Boolean
    Function RemoveAccountDependancy(ByVal Account As IDiscountAccount) As Boolean

    ''' <summary>
    ''' The result is an untyped ArrayList, so callers must cast its items; ReplaceIfBetter is
    ''' passed in as a flag.
    ''' </summary>
    Function CheckConflictDiscounts(ByVal Order As IOrder, ByVal ReplaceIfBetter As Boolean) As ArrayList
    ''' <summary>
    ''' The visit details (CameTo, both referrer URLs, first visit date, postal code) are passed in
    ''' rather than read from the order. SkipItemCheck and the three Additional values are further
    ''' inputs to the same check.
    ''' </summary>
    Function IsValidForOrder(ByVal Order As IOrder, ByVal CameTo As String, ByVal RefererURL As String, ByVal InitialReferrerURL As String, ByVal InitialVisit As DateTime, ByVal PostalCode As String, ByVal SkipItemCheck As Boolean, ByVal AdditionalAmount As Double, ByVal AdditionalQty As Integer, ByVal AdditionalWeight As Single) As IValidationError()
    ''' <summary>
    ''' Identical to the overload above except for the trailing CheckForConflicts flag.
    ''' </summary>
    Function IsValidForOrder(ByVal Order As IOrder, ByVal CameTo As String, ByVal RefererURL As String, ByVal InitialReferrerURL As String, ByVal InitialVisit As DateTime, ByVal PostalCode As String, ByVal SkipItemCheck As Boolean, ByVal AdditionalAmount As Double, ByVal AdditionalQty As Integer, ByVal AdditionalWeight As Single, ByVal CheckForConflicts As Boolean) As IValidationError()
    Function IsValidForOrderItem(ByVal OrderItem As IOrderItem) As IValidationError()
    Function IsValidForProduct(ByVal Product As IProductSearchResult) As IValidationError()
    ''' <summary>
    ''' This overload takes the regular price and the product, application, category and brand IDs
    ''' directly, so no IProductSearchResult object is needed.
    ''' </summary>
    Function IsValidForProduct(ByVal RegularPrice As Double, ByVal ProdID As Integer, ByVal AppID As Integer, ByVal Cat1ID As Integer, ByVal Cat2ID As Integer, ByVal Cat3ID As Integer, ByVal BrandID As Integer) As IValidationError()

    ''' <summary>
    ''' These overloads are chosen at compile time by argument type, so a single IOrderItem and an
    ''' IOrderItem array reach different members.
    ''' </summary>
    ReadOnly Property ActualAmount(ByVal Product As IProductSearchResult) As Double
    ReadOnly Property ActualAmount(ByVal RegularPrice As Double) As Double
    ReadOnly Property ActualAmount(ByVal OrderItem As IOrderItem) As Double
    ReadOnly Property ActualAmount(ByVal OrderItems() As IOrderItem) As Double
    ReadOnly Property ActualAmount(ByVal Order As IOrder) As Double
    ReadOnly Property ActualValue(ByVal Order As IOrder) As Double
    ReadOnly Property DiscountedAmount(ByVal Price As Double) As Double

    ReadOnly Property HTMLDescription() As String
    ReadOnly Property AppliesTo() As String

    ReadOnly Property ProductImageFile() As String
    ReadOnly Property ProductOriginalPrice() As Double
    ReadOnly Property ProductOptionCount() As Integer
    ReadOnly Property ProductCarsCount() As Integer

    ReadOnly Property IsOrderLimitExists() As Boolean
    ReadOnly Property IsPublic() As Boolean

    Property ComboProdIds() As Dictionary(Of Integer, Integer)

    ''' <summary>
    ''' Returns shared discount for limited user group
    ''' </summary>
    Function UnlockDiscountForUser(ByVal User As IUser) As Boolean

    ''' <summary>
    ''' Locks shared discount back for limited user group
    ''' </summary>
    Function LockDiscountForUser(ByVal User As IUser) As Boolean

    Property UserLock As IUserLock

    Property UpdateDate As DateTime
    Property UpdateByID As Integer

    Sub SetupForShoppingList(List As IShoppingList)
    ReadOnly Property IsSetupForShoppingList As Boolean

End Interface
