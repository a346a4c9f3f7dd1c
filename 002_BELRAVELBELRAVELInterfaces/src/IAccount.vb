' Defines the full contract of an account record that builds on IContactBase: logging in, reading
' and setting the account's own fields, and reaching its related collections through list
' interfaces. These collections include addresses, cards, contacts, notes, orders, credits,
' debits, charge history and subscriptions. Several collections come with their own Load method
' and an Is...Loaded flag, and Load with eleven Booleans picks several at once. Order, debit,
' credit and charge-history queries take date ranges and filters and return those same list types.
' Saving goes through the SaveAccount overloads, two of which also post credits or charges and
' return an array of IAccountChargeHistory.
Imports BELRAVEL.BELRAVELInterfaces.DML
Imports BELRAVEL.BELRAVELInterfaces.MP
Imports BELRAVEL.BELRAVELInterfaces.Settings

''' <summary>
''' Implementers must also provide every IContactBase member, so an IAccount can be used wherever an
''' IContactBase is expected.
''' </summary>
Public Interface IAccount
    Inherits IContactBase

    ''' <summary>
    ''' Both Login overloads report only success as a Boolean. The session state is exposed
    ''' separately through IsLoggedIn, CurrentPermssion and CurrentContact.
    ''' </summary>
    Overloads Function Login(ByVal Username As String, ByVal Password As String) As Boolean
    Overloads Function Login(ByVal Password As String) As Boolean                   'use the existing username
    ReadOnly Property IsLoggedIn() As Boolean
    ReadOnly Property CurrentPermssion() As IContactPermission
    ReadOnly Property CurrentContact() As IContact
    Function Register() As Boolean
    Property ID() As Integer
    Property BELRAVELPublicStores() As IAccountBELRAVELStoreList
    Property Title() As String
    Property Hint() As String
    ''' <summary>
    ''' Fraud is typed eAccountType, so it holds a member of that enum rather than a Boolean.
    ''' </summary>
    Property Fraud() As eAccountType
    ReadOnly Property FullName() As String
    Property Website() As String
    Property Company() As String
    Property Notes() As IAccountNoteList
    Property Addresses() As IAccountAddressList
    Property Attachments() As IAttachmentList
    ''' <summary>
    ''' AllCompanyFields returns the list type. CompanyFields instead takes an array of groups and
    ''' returns a plain List(Of IContactField).
    ''' </summary>
    ReadOnly Property AllCompanyFields As IContactFieldList
    ReadOnly Property CompanyFields(ByVal Groups() As IContactGroup) As List(Of IContactField)
    Property Contacts() As IContactList
    ''' <summary>
    ''' The primary contact is read-only here, both as an id and as an object. The setter this
    ''' interface offers for it is SetPrimaryContact.
    ''' </summary>
    ReadOnly Property PrimaryContactID As Integer
    ReadOnly Property PrimaryContact() As IContact
    Sub SetPrimaryContact(ByVal NewContact As IContact)
    Property Subscriptions() As ISubscriptionList
    Property CreditCards() As IAccountCCList
    Property RefundDebits() As IAccountDebitList
    Property ProductDiscounts() As IProductList
    Property ExpeditedProducts() As IProductList
    ''' <summary>
    ''' The ByType form returns a product list, whereas GetExpeditedProducts returns only a Boolean
    ''' and hands back no products.
    ''' </summary>
    Function GetExpeditedProductsByType(ByVal Type As eShippingExpeditedType) As IProductList
    Function GetExpeditedProducts() As Boolean

    ReadOnly Property AssignedTerritoryList() As IAccountAssignedTerritoryList
    Property Orders() As IOrderList
    ReadOnly Property LoginHistoryList() As IAccountLoginHistoryList
    Property Credits() As IAccountCreditList
    Property ChargeHistoryList() As IAccountChargeHistoryList
    ''' <summary>
    ''' These queries share a FromDt/ToDt range and an OrderID. GetCredits takes ChargeType as a
    ''' plain Integer, while the charge-history queries take an eAccountChargeHistoryType.
    ''' </summary>
    Function GetDebits(ByVal FromDt As Date, ByVal ToDt As Date, ByVal OrderID As Integer, ByVal UnpaidDebits As Boolean) As IAccountDebitList
    Function GetCredits(ByVal FromDt As Date, ByVal ToDt As Date, ByVal OrderID As Integer, ByVal Type As eSurplusType, ByVal ChargeType As Integer, ByVal AvailableCredits As Boolean) As IAccountCreditList
    ''' <summary>
    ''' GetChargeHistory carries both NoCredits and CreditsOnly. GetAvailableChargeHistory has the
    ''' same parameters without CreditsOnly.
    ''' </summary>
    Function GetChargeHistory(ByVal FromDt As Date, ByVal ToDt As Date, ByVal OrderID As Integer, ByVal Type As eSurplusType, ByVal ChargeType As eAccountChargeHistoryType, ByVal NoCredits As Boolean, ByVal CreditsOnly As Boolean) As IAccountChargeHistoryList
    Function GetAvailableChargeHistory(ByVal FromDt As Date, ByVal ToDt As Date, ByVal OrderID As Integer, ByVal Type As eSurplusType, ByVal ChargeType As eAccountChargeHistoryType, ByVal NoCredits As Boolean) As IAccountChargeHistoryList
    Function GetLoginHistory(ByVal FromDt As Date, ByVal ToDt As Date) As IAccountLoginHistoryList
    Function GetDropshippingAddresses() As IAccountAddressList
    Function GetProducts(ByVal WDLevel As IAccountWdLevel) As IProductList
    ''' <summary>
    ''' Each GetOrders overload takes a leading run of the same parameter list: 13 here, then 16,
    ''' 14, 5 and PO alone. A call therefore resolves by argument count. DateTime here and Date
    ''' elsewhere are the same type in VB.
    ''' </summary>
    Function GetOrders(ByVal PO As Integer, ByVal FromDt As DateTime, ByVal ToDt As DateTime, ByVal AccountPO As String, ByVal Descrciption As String, ByVal TrackingNo As String, ByVal ClaimNo As String, ByVal InvoiceNo As String, ByVal FilterType As Integer, ByVal FilterSH As Integer, ByVal FilterPay As Integer, ByVal FilterSupplier As Integer, ByVal WarehouseID As Integer) As IOrderList
    Function GetOrders(ByVal PO As Integer, ByVal FromDt As DateTime, ByVal ToDt As DateTime, ByVal AccountPO As String, ByVal Descrciption As String, ByVal TrackingNo As String, ByVal ClaimNo As String, ByVal InvoiceNo As String, ByVal FilterType As Integer, ByVal FilterSH As Integer, ByVal FilterPay As Integer, ByVal FilterSupplier As Integer, ByVal WarehouseID As Integer, ByVal InvoicedOnly As Boolean, ByVal ProcessedOnly As Boolean, ByVal SubscriptionID As Integer) As IOrderList
    Function GetOrders(ByVal PO As Integer, ByVal FromDt As DateTime, ByVal ToDt As DateTime, ByVal AccountPO As String, ByVal Descrciption As String, ByVal TrackingNo As String, ByVal ClaimNo As String, ByVal InvoiceNo As String, ByVal FilterType As Integer, ByVal FilterSH As Integer, ByVal FilterPay As Integer, ByVal FilterSupplier As Integer, ByVal WarehouseID As Integer, ByVal InvoicedOnly As Boolean) As IOrderList
    Function GetOrders(ByVal PO As Integer, ByVal FromDt As DateTime, ByVal ToDt As DateTime, ByVal AccountPO As String, ByVal Descrciption As String) As IOrderList
    Function GetOrders(ByVal PO As Integer) As IOrderList
    ''' <summary>
    ''' GetAvailableNet is a function, while AvailableNet below is a settable Double. The contract
    ''' does not link the two.
    ''' </summary>
    Function GetAvailableNet() As Double

    Property WebsiteID() As Integer
    Property AvailableNet() As Double
    Property HowDidYouHear() As Integer
    Property ReferredBy() As IAccount
    Property Mentor As IAccount
    Property SalesRep() As IUser
    Property AccountRep() As IUser
    ''' <summary>
    ''' Each affiliate approval or decline is a date paired with an IUser, while signup has a date
    ''' only.
    ''' </summary>
    Property AffiliateSignupDate() As Date
    Property AffiliateApproveDate() As Date
    Property AffiliateApproveBy() As IUser
    Property AffiliateDeclineDate() As Date
    Property AffiliateDeclineBy() As IUser
    ''' <summary>
    ''' ReferredByDate and UpdateDate are read-only, unlike CreateDate, DeletedDate and ApproveDate,
    ''' which callers can set.
    ''' </summary>
    ReadOnly Property ReferredByDate() As Date
    Property CreateDate() As Date
    Property CreateUser() As IUser
    ReadOnly Property UpdateDate() As Date
    Property DeletedDate() As Date
    Property ApproveDate() As Date
    Property DeletedBy() As IUser
    Property IsCODAllowed As Boolean
    Property IsCOSAllowed As Boolean
    Property IsActive As Boolean
    Property ViewOnly() As Boolean
    Property AllowPickup() As Boolean
    ReadOnly Property WaitingApproval() As Boolean
    Function GetDataFeeds() As IDatafeedList
    Function GetAssignedTerritories() As IAccountAssignedTerritoryList
    ''' <summary>
    ''' GetReviews has no As clause, so its return type is Object and callers must cast the result.
    ''' </summary>
    Function GetReviews()
    Function SaveAccount() As Boolean  'this save here is used to save both account and contact
    Function SaveSubscriptions() As Boolean
    ''' <summary>
    ''' This overload adds a card charge type. The next two also take new credits or new charges
    ''' plus a shipping address, and return an array of IAccountChargeHistory instead of a Boolean.
    ''' </summary>
    Function SaveAccount(ByVal ChargeType As eCreditCardCharge) As Boolean
    Function SaveAccount(ByVal NewCredits As IAccountCreditList, ByVal ChargeType As eCreditCardCharge, ByVal ShippingAddress As IAccountAddress) As IAccountChargeHistory()
    Function SaveAccount(ByVal NewCharges As IAccountChargeHistoryList, ByVal ChargeType As eCreditCardCharge, ByVal ShippingAddress As IAccountAddress) As IAccountChargeHistory()
    Function DelinkCharge(ByVal Charge As IAccountChargeHistory) As Boolean
    Function SaveAddress(ByVal OrderAddress As IAccountAddress) As Boolean
    Function Clone() As IAccount
    ReadOnly Property OrderCount() As Integer
    ReadOnly Property ThirtyDaySales() As Double
    ReadOnly Property ThirtyDayRMAs() As Double
    ReadOnly Property LastLogin() As Date
    ReadOnly Property LastPurchase() As Date
    ReadOnly Property LifetimeSales() As Double
    Function LockAccountForUser(ByVal User As IUser) As Boolean
    Function UnlockAccountForUser(ByVal User As IUser) As Boolean
    Property UserLock() As IUserLock
    ReadOnly Property IsExisted() As Boolean
    ReadOnly Property IsReadonly() As Boolean
    ''' <summary>
    ''' Unpaid debits are reachable as the UnpaidDebits list, as an untyped ArrayList from
    ''' GetUnpaidDebits(OverDue), and as read-only past-due and not-yet-due totals. PastDueBalance
    ''' and NotYetDueBalance are separate settable properties.
    ''' </summary>
    Property UnpaidDebits() As IAccountDebitList
    Function GetUnpaidDebits(ByVal OverDue As Boolean) As ArrayList
    ReadOnly Property UnpaidAmountPastDue() As Double
    ReadOnly Property UnpaidAmountNotYetDue() As Double
    Property PastDueBalance() As Double
    Property NotYetDueBalance() As Double
    Property AvailableCredit() As Double
    Property AvailableChargeHistory() As Double
    Property ShoppingListList() As IShoppingListList
    Function GetAddressList() As IAccountAddressList
    ''' <summary>
    ''' The address, card and contact flags pair with LoadAddresses, LoadCC and LoadContacts below.
    ''' </summary>
    ReadOnly Property IsAddressesLoaded() As Boolean
    ReadOnly Property IsCreditCardsLoaded() As Boolean
    ReadOnly Property isAccountProductsLoaded() As Boolean
    ReadOnly Property IsContactsLoaded() As Boolean
    ''' <summary>
    ''' Product has no As clause, so it is typed Object. The range variant takes an IProduct with
    ''' Double bounds yet returns Decimal values.
    ''' </summary>
    ReadOnly Property DiscountedPrice(ByVal Product) As Decimal
    ReadOnly Property DiscountedPriceRange(ByVal Product As IProduct, ByVal MinPrice As Double, ByVal MaxPrice As Double) As List(Of Decimal)
    ReadOnly Property DiscountsCount() As Integer
    Function SendEmailNotification(ByVal Type As eEmailNotification, ByVal EmailTemplae As IEmailTemplate, ByVal EmailAddress As String) As Boolean
    Function SendEmailNotification(ByVal Type As eEmailNotification, ByVal EmailTemplae As IEmailTemplate) As Boolean
    Property ConfirmDate() As Date
    ReadOnly Property isConfirmed() As Boolean
    Property ConfirmBy() As IUser
    ''' <summary>
    ''' Unlike the other loaded flags, isMailBoxesLoaded is settable.
    ''' </summary>
    Property isMailBoxesLoaded() As Boolean
    Property Mailboxes() As IMailboxList
    ReadOnly Property Templates() As IEmailTemplateList
    Property IgnoreWelcomeEmail() As Boolean
    ''' <summary>
    ''' PopulateProducts takes the same WDLevel plus an ArrayList named MissingProducts, which is
    ''' the type GetMissingProducts returns, so the output of one fits the input of the other.
    ''' </summary>
    Function GetMissingProducts(ByVal WDLevel As IAccountWdLevel) As ArrayList
    Function PopulateProducts(ByVal WDLevel As IAccountWdLevel, ByVal MissingProducts As ArrayList) As Boolean
    ''' <summary>
    ''' Overloaded to check either one charge-history row or a whole list.
    ''' </summary>
    ReadOnly Property isChargeHistoryNotSettled(ByVal CHistory As IAccountChargeHistory) As Boolean
    ReadOnly Property isChargeHistoryNotSettled(ByVal ChargeHistoryList As IAccountChargeHistoryList) As Boolean
    Function Load() As Boolean
    ''' <summary>
    ''' Takes eleven positional Boolean flags in this order. Because all share one type, swapping
    ''' two arguments still compiles and loads the wrong parts.
    ''' </summary>
    Function Load(ByVal includeCredits As Boolean, ByVal includeAddresses As Boolean, ByVal includeNotes As Boolean, ByVal includeAttachments As Boolean, ByVal includeCC As Boolean, ByVal includeSubscriptions As Boolean, ByVal includeCallHistory As Boolean, ByVal includeFranchiseTer As Boolean, ByVal includeLocks As Boolean, ByVal IncludeShoppingList As Boolean, ByVal includeCompanyFields As Boolean) As Boolean
    Function SaveMarketPlaceGenerateLog(ByVal Product As IProduct, ByVal Service As Integer, ByVal Entries As Integer) As Boolean
    Function GetMarketpalceGenerateLog(ByVal FromDt As Date, ByVal ToDt As Date) As DataTable
    ''' <summary>
    ''' Single-part loaders, each reporting success as a Boolean. Most match a flag of the
    ''' eleven-flag Load, but LoadContacts has no flag there.
    ''' </summary>
    Function LoadCredits() As Boolean
    Function LoadAddresses() As Boolean
    Function LoadNotes() As Boolean
    Function LoadAttachments() As Boolean
    Function LoadShoppingList() As Boolean
    Function LoadCompanyFields() As Boolean
    Function LoadContacts() As Boolean
    Function LoadCC() As Boolean
    Function GetLocalTime(ByVal EasternTime As Date) As Date
    Function SavePageHit(ByVal websitePage As eWebsitePage, ByVal CustomerID As String, ByVal order As IOrder) As Boolean
    Property CustomerID() As String
    ''' <summary>
    ''' GetWDProductsDS returns a DataSet for a ViewID, while WDProductsDT is a separate settable
    ''' DataTable.
    ''' </summary>
    Function GetWDProductsDS(ByVal ViewID As Integer) As DataSet
    Property WDProductsDT() As DataTable
    Function UpdateProductDiscountList(ByVal P As IProduct) As Boolean
    Property ThirdPartyShippers As List(Of IThirdPartyShipper)
    Property DbRetrieveDate As Date
    Sub PostWebsiteSessionRefresh()
    ''' <summary>
    ''' IsOnHold is read-only, next to a settable OnHoldDate.
    ''' </summary>
    Property OnHoldDate As Date
    ReadOnly Property IsOnHold As Boolean
    Property NoDropShipping As Boolean
    Property WDType As eAccountWDType
    Property MinimumCredit As Double
    Property MaxAllowedOverdraft As Double
    ''' <summary>
    ''' NetOverdraftTerm is an enum, and NetOverdraftTermDays is a read-only Integer beside it.
    ''' </summary>
    Property NetOverdraftTerm As eAccountNetTerms
    ReadOnly Property NetOverdraftTermDays As Integer
    Property ShowToBuyers As Integer
    Property WebsiteNotes As String
    Property SendNETBalanceEmails As Boolean
    Property SendTrackingBatch As Boolean
    Property RewardProgramDate As Date
    Property FranchiseProgramDate As Date
    Property FranchisePage As String
    Property AboutMe As String
    Property HideCollectionsDate As Date
    Property TaxID As String
    Property ResellerNumber As String
    Property UseCustomPackingSlip As Boolean
    ''' <summary>
    ''' WDLevel here is an Integer, whereas GetProducts and GetMissingProducts take an
    ''' IAccountWdLevel object.
    ''' </summary>
    Property WDLevel As Integer
    ''' <summary>
    ''' TaxExempt is a String on the account but a Boolean on IAccountAddress.
    ''' </summary>
    Property TaxExempt As String
    Property NetTimeID As Integer
    Property AllowNetOnline As Boolean
    Property AllowNetDropshipping As Boolean
    Property AllowPaypalDropshipping As Boolean
    Property DunsNo As String
    Property AnnualSales As String
    Property NumberofEmployees As String
    Property TypeofBusiness As String
    Property BusinesStartdate As Date
    Property AllProductsExpedited As Boolean
    Property AllProductsUrgent As Boolean
    Property RedirectToLanding As Boolean
    Property DoNotBulkEMail As Boolean
    Property DoNotBulkPostalMail As Boolean
    Property DoNotEMail As Boolean
    Property DoNotFax As Boolean
    Property DoNotPhone As Boolean
    Property DoNotPostalMail As Boolean
    Property DoNotSendMM As Boolean
    Property AssetAccount As Boolean
    Property PartnerAccount As Boolean
    Property DBA As String
    Property ThemeID As Integer
    Property SortStyle As String
    Property Revenue As String
    Property TicketSymbol As String
    Property CompanyPhone1 As String
    Property CompanyPhone2 As String
    Property CompanyFax As String
    Property CompanyPhone1Country As ICountry
    Property CompanyPhone2Country As ICountry
    Property CompanyFaxCountry As ICountry
    ''' <summary>
    ''' Card names keyed by String. The property is read-only, so callers cannot replace the
    ''' dictionary itself.
    ''' </summary>
    ReadOnly Property AccountCCNames As Dictionary(Of String, IAccountCCName)
    Property TypeID As Integer
    ''' <summary>
    ''' A HashSet, so each group id appears at most once.
    ''' </summary>
    Property GroupIDs As HashSet(Of Integer)

End Interface
