Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces
Imports BELRAVEL.BELRAVELInterfaces.DML
Imports BELRAVEL.BELRAVELInterfaces.MP
Imports BELRAVEL.BELRAVELInterfaces.Settings

Namespace Business.Accounts
    ''' <summary>
    ''' The IAccount members Account.vb does not bind. Nothing in the project calls them, so they are plain.
    ''' </summary>
    Partial Public Class Account

        ''' <summary>
        ''' This overrides the base UniqueKey with an auto-property. Virtual dispatch sends reads
        ''' and writes made through the base type here, to this class's own hidden _UniqueKey field.
        ''' </summary>
        Public Overrides Property UniqueKey As String

        ''' <summary>
        ''' Because this is an override, a Validate call made through the base type also lands here
        ''' and throws NotSupportedException. No True or False result ever comes back.
        ''' </summary>
        Public Overrides Function Validate() As Boolean
            Throw New NotSupportedException
        End Function

        ''' <summary>
        ''' Each Login overload is bound by its Implements clause to the IAccount overload with the
        ''' same parameter list. Both throw NotSupportedException, so the caller gets an exception
        ''' rather than False.
        ''' </summary>
        Public Function Login(ByVal Username As String, ByVal Password As String) As Boolean Implements IAccount.Login
            Throw New NotSupportedException
        End Function
        Public Function Login(ByVal Password As String) As Boolean Implements IAccount.Login
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' IsLoggedIn and the two Current* properties are ReadOnly auto-properties. They return
        ''' False or Nothing until a constructor or code in this class writes _IsLoggedIn,
        ''' _CurrentPermssion or _CurrentContact.
        ''' </summary>
        Public ReadOnly Property IsLoggedIn As Boolean Implements IAccount.IsLoggedIn
        Public ReadOnly Property CurrentPermssion As IContactPermission Implements IAccount.CurrentPermssion
        Public ReadOnly Property CurrentContact As IContact Implements IAccount.CurrentContact
        ''' <summary>
        ''' Register throws before doing anything, so IsLoggedIn and all other state stay as they
        ''' were.
        ''' </summary>
        Public Function Register() As Boolean Implements IAccount.Register
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' ID, like each read-write auto-property in this class, only keeps the value given in a
        ''' hidden field. Setting it never loads, saves or validates anything, and an unset Integer
        ''' reads 0.
        ''' </summary>
        Public Property ID As Integer Implements IAccount.ID
        Public Property BELRAVELPublicStores As IAccountBELRAVELStoreList Implements IAccount.BELRAVELPublicStores
        Public Property Title As String Implements IAccount.Title
        Public Property Hint As String Implements IAccount.Hint
        ''' <summary>
        ''' Fraud is typed eAccountType, whose only named member is None = 0, so an unset value
        ''' reads as None.
        ''' </summary>
        Public Property Fraud As eAccountType Implements IAccount.Fraud
        ''' <summary>
        ''' FullName has no getter body, so setting Title or Company does not change it. It returns
        ''' whatever _FullName holds, which is Nothing by default.
        ''' </summary>
        Public ReadOnly Property FullName As String Implements IAccount.FullName
        Public Property Website As String Implements IAccount.Website
        Public Property Company As String Implements IAccount.Company
        ''' <summary>
        ''' List properties such as Notes, Addresses and Attachments start as Nothing. Calling a
        ''' member on one before a list is assigned raises NullReferenceException.
        ''' </summary>
        Public Property Notes As IAccountNoteList Implements IAccount.Notes
        Public Property Addresses As IAccountAddressList Implements IAccount.Addresses
        Public Property Attachments As IAttachmentList Implements IAccount.Attachments
        ''' <summary>
        ''' AllCompanyFields is ReadOnly and can only be filled through _AllCompanyFields.
        ''' LoadCompanyFields, below, throws and never fills it.
        ''' </summary>
        Public ReadOnly Property AllCompanyFields As IContactFieldList Implements IAccount.AllCompanyFields
        Public ReadOnly Property CompanyFields(ByVal Groups() As IContactGroup) As List(Of IContactField) Implements IAccount.CompanyFields
            Get
                ' The getter throws for any Groups argument, including Nothing and an empty array.
                Throw New NotSupportedException
            End Get
        End Property
        ''' <summary>
        ''' Assigning Contacts only stores the list. The ReadOnly PrimaryContactID and
        ''' PrimaryContact are not derived from it and stay at 0 and Nothing unless their backing
        ''' fields are set.
        ''' </summary>
        Public Property Contacts As IContactList Implements IAccount.Contacts
        Public ReadOnly Property PrimaryContactID As Integer Implements IAccount.PrimaryContactID
        Public ReadOnly Property PrimaryContact As IContact Implements IAccount.PrimaryContact
        ''' <summary>
        ''' SetPrimaryContact throws before reading NewContact. Inside this class, the primary
        ''' contact can change only by writing _PrimaryContact and _PrimaryContactID directly.
        ''' </summary>
        Public Sub SetPrimaryContact(ByVal NewContact As IContact) Implements IAccount.SetPrimaryContact
            Throw New NotSupportedException
        End Sub
        ''' <summary>
        ''' Subscriptions, CreditCards and RefundDebits are plain stores. SaveSubscriptions and
        ''' LoadCC throw, so nothing here persists or reloads these lists.
        ''' </summary>
        Public Property Subscriptions As ISubscriptionList Implements IAccount.Subscriptions
        Public Property CreditCards As IAccountCCList Implements IAccount.CreditCards
        Public Property RefundDebits As IAccountDebitList Implements IAccount.RefundDebits
        Public Property ProductDiscounts As IProductList Implements IAccount.ProductDiscounts
        ''' <summary>
        ''' ExpeditedProducts only holds what is assigned. GetExpeditedProducts and
        ''' GetExpeditedProductsByType both throw, so neither fills nor filters it.
        ''' </summary>
        Public Property ExpeditedProducts As IProductList Implements IAccount.ExpeditedProducts
        Public Function GetExpeditedProductsByType(ByVal Type As eShippingExpeditedType) As IProductList Implements IAccount.GetExpeditedProductsByType
            Throw New NotSupportedException
        End Function
        Public Function GetExpeditedProducts() As Boolean Implements IAccount.GetExpeditedProducts
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' AssignedTerritoryList is ReadOnly and GetAssignedTerritories throws. The list therefore
        ''' stays Nothing unless _AssignedTerritoryList is assigned within the class.
        ''' </summary>
        Public ReadOnly Property AssignedTerritoryList As IAccountAssignedTerritoryList Implements IAccount.AssignedTerritoryList
        ''' <summary>
        ''' Assigning Orders does not touch OrderCount, which is a separate ReadOnly auto-property.
        ''' </summary>
        Public Property Orders As IOrderList Implements IAccount.Orders
        ''' <summary>
        ''' LoginHistoryList is ReadOnly, and GetLoginHistory throws instead of filling it.
        ''' </summary>
        Public ReadOnly Property LoginHistoryList As IAccountLoginHistoryList Implements IAccount.LoginHistoryList
        Public Property Credits As IAccountCreditList Implements IAccount.Credits
        Public Property ChargeHistoryList As IAccountChargeHistoryList Implements IAccount.ChargeHistoryList
        ''' <summary>
        ''' The method throws before it reads the dates, OrderID or UnpaidDebits. No range check on
        ''' FromDt and ToDt happens here.
        ''' </summary>
        Public Function GetDebits(ByVal FromDt As Date, ByVal ToDt As Date, ByVal OrderID As Integer, ByVal UnpaidDebits As Boolean) As IAccountDebitList Implements IAccount.GetDebits
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' GetCredits takes ChargeType as a bare Integer, while the charge-history methods take
        ''' eAccountChargeHistoryType. All the arguments go unused because the body throws at once.
        ''' </summary>
        Public Function GetCredits(ByVal FromDt As Date, ByVal ToDt As Date, ByVal OrderID As Integer, ByVal Type As eSurplusType, ByVal ChargeType As Integer, ByVal AvailableCredits As Boolean) As IAccountCreditList Implements IAccount.GetCredits
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' This method differs from GetAvailableChargeHistory only by the trailing CreditsOnly
        ''' flag. Both throw, so no combination of NoCredits and CreditsOnly is checked here.
        ''' </summary>
        Public Function GetChargeHistory(ByVal FromDt As Date, ByVal ToDt As Date, ByVal OrderID As Integer, ByVal Type As eSurplusType, ByVal ChargeType As eAccountChargeHistoryType, ByVal NoCredits As Boolean, ByVal CreditsOnly As Boolean) As IAccountChargeHistoryList Implements IAccount.GetChargeHistory
            Throw New NotSupportedException
        End Function
        Public Function GetAvailableChargeHistory(ByVal FromDt As Date, ByVal ToDt As Date, ByVal OrderID As Integer, ByVal Type As eSurplusType, ByVal ChargeType As eAccountChargeHistoryType, ByVal NoCredits As Boolean) As IAccountChargeHistoryList Implements IAccount.GetAvailableChargeHistory
            Throw New NotSupportedException
        End Function
        Public Function GetLoginHistory(ByVal FromDt As Date, ByVal ToDt As Date) As IAccountLoginHistoryList Implements IAccount.GetLoginHistory
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' GetDropshippingAddresses throws; it reads neither Addresses nor NoDropShipping.
        ''' </summary>
        Public Function GetDropshippingAddresses() As IAccountAddressList Implements IAccount.GetDropshippingAddresses
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' Inside this method, the WDLevel parameter shadows the Integer WDLevel property. The body
        ''' throws before either one is read.
        ''' </summary>
        Public Function GetProducts(ByVal WDLevel As IAccountWdLevel) As IProductList Implements IAccount.GetProducts
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' The five GetOrders overloads take 13, 16, 14, 5 and 1 arguments. Since they differ by
        ''' count, the argument count alone picks the IAccount overload; for example, GetOrders(42)
        ''' reaches the one-argument form. All of them throw NotSupportedException.
        ''' </summary>
        Public Function GetOrders(ByVal PO As Integer, ByVal FromDt As DateTime, ByVal ToDt As DateTime, ByVal AccountPO As String, ByVal Descrciption As String, ByVal TrackingNo As String, ByVal ClaimNo As String, ByVal InvoiceNo As String, ByVal FilterType As Integer, ByVal FilterSH As Integer, ByVal FilterPay As Integer, ByVal FilterSupplier As Integer, ByVal WarehouseID As Integer) As IOrderList Implements IAccount.GetOrders
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' This 16-argument form is the 14-argument form plus ProcessedOnly and SubscriptionID. The
        ''' 14-argument form is in turn the 13-argument one plus InvoicedOnly.
        ''' </summary>
        Public Function GetOrders(ByVal PO As Integer, ByVal FromDt As DateTime, ByVal ToDt As DateTime, ByVal AccountPO As String, ByVal Descrciption As String, ByVal TrackingNo As String, ByVal ClaimNo As String, ByVal InvoiceNo As String, ByVal FilterType As Integer, ByVal FilterSH As Integer, ByVal FilterPay As Integer, ByVal FilterSupplier As Integer, ByVal WarehouseID As Integer, ByVal InvoicedOnly As Boolean, ByVal ProcessedOnly As Boolean, ByVal SubscriptionID As Integer) As IOrderList Implements IAccount.GetOrders
            Throw New NotSupportedException
        End Function
        Public Function GetOrders(ByVal PO As Integer, ByVal FromDt As DateTime, ByVal ToDt As DateTime, ByVal AccountPO As String, ByVal Descrciption As String, ByVal TrackingNo As String, ByVal ClaimNo As String, ByVal InvoiceNo As String, ByVal FilterType As Integer, ByVal FilterSH As Integer, ByVal FilterPay As Integer, ByVal FilterSupplier As Integer, ByVal WarehouseID As Integer, ByVal InvoicedOnly As Boolean) As IOrderList Implements IAccount.GetOrders
            Throw New NotSupportedException
        End Function
        Public Function GetOrders(ByVal PO As Integer, ByVal FromDt As DateTime, ByVal ToDt As DateTime, ByVal AccountPO As String, ByVal Descrciption As String) As IOrderList Implements IAccount.GetOrders
            Throw New NotSupportedException
        End Function
        Public Function GetOrders(ByVal PO As Integer) As IOrderList Implements IAccount.GetOrders
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' GetAvailableNet throws and neither reads nor writes AvailableNet. That property holds
        ''' only what was last assigned, which is 0.0 by default.
        ''' </summary>
        Public Function GetAvailableNet() As Double Implements IAccount.GetAvailableNet
            Throw New NotSupportedException
        End Function
        Public Property WebsiteID As Integer Implements IAccount.WebsiteID
        Public Property AvailableNet As Double Implements IAccount.AvailableNet
        Public Property HowDidYouHear As Integer Implements IAccount.HowDidYouHear
        ''' <summary>
        ''' ReferredBy and Mentor hold other IAccount instances. Assigning ReferredBy leaves the
        ''' ReadOnly ReferredByDate at Date.MinValue unless _ReferredByDate is set.
        ''' </summary>
        Public Property ReferredBy As IAccount Implements IAccount.ReferredBy
        Public Property Mentor As IAccount Implements IAccount.Mentor
        Public Property SalesRep As IUser Implements IAccount.SalesRep
        Public Property AccountRep As IUser Implements IAccount.AccountRep
        ''' <summary>
        ''' An unset Date property such as AffiliateSignupDate reads as Date.MinValue. In VB,
        ''' comparing such a Date with Nothing is the same as comparing it with Date.MinValue.
        ''' </summary>
        Public Property AffiliateSignupDate As Date Implements IAccount.AffiliateSignupDate
        Public Property AffiliateApproveDate As Date Implements IAccount.AffiliateApproveDate
        Public Property AffiliateApproveBy As IUser Implements IAccount.AffiliateApproveBy
        Public Property AffiliateDeclineDate As Date Implements IAccount.AffiliateDeclineDate
        Public Property AffiliateDeclineBy As IUser Implements IAccount.AffiliateDeclineBy
        Public ReadOnly Property ReferredByDate As Date Implements IAccount.ReferredByDate
        ''' <summary>
        ''' CreateDate is writable, but UpdateDate is ReadOnly, so no setter here refreshes
        ''' UpdateDate. It stays at Date.MinValue unless _UpdateDate is assigned.
        ''' </summary>
        Public Property CreateDate As Date Implements IAccount.CreateDate
        Public Property CreateUser As IUser Implements IAccount.CreateUser
        Public ReadOnly Property UpdateDate As Date Implements IAccount.UpdateDate
        ''' <summary>
        ''' DeletedDate and DeletedBy are set independently, and neither setter changes IsActive.
        ''' </summary>
        Public Property DeletedDate As Date Implements IAccount.DeletedDate
        Public Property ApproveDate As Date Implements IAccount.ApproveDate
        Public Property DeletedBy As IUser Implements IAccount.DeletedBy
        Public Property IsCODAllowed As Boolean Implements IAccount.IsCODAllowed
        Public Property IsCOSAllowed As Boolean Implements IAccount.IsCOSAllowed
        ''' <summary>
        ''' IsActive and the flags around it default to False. WaitingApproval is ReadOnly and is
        ''' not computed from ApproveDate.
        ''' </summary>
        Public Property IsActive As Boolean Implements IAccount.IsActive
        Public Property ViewOnly As Boolean Implements IAccount.ViewOnly
        Public Property AllowPickup As Boolean Implements IAccount.AllowPickup
        Public ReadOnly Property WaitingApproval As Boolean Implements IAccount.WaitingApproval
        Public Function GetDataFeeds() As IDatafeedList Implements IAccount.GetDataFeeds
            Throw New NotSupportedException
        End Function
        Public Function GetAssignedTerritories() As IAccountAssignedTerritoryList Implements IAccount.GetAssignedTerritories
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' With no As clause, the declared return type is Object. Like the methods around it,
        ''' GetReviews throws before returning.
        ''' </summary>
        Public Function GetReviews() Implements IAccount.GetReviews
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' Argument count picks among the four SaveAccount overloads. For the two three-argument
        ''' forms, the static type of the first argument decides: an IAccountCreditList selects the
        ''' credits form and an IAccountChargeHistoryList selects the charges form. All four throw,
        ''' so nothing is saved and no IAccountChargeHistory array is returned.
        ''' </summary>
        Public Function SaveAccount() As Boolean Implements IAccount.SaveAccount
            Throw New NotSupportedException
        End Function
        Public Function SaveSubscriptions() As Boolean Implements IAccount.SaveSubscriptions
            Throw New NotSupportedException
        End Function
        Public Function SaveAccount(ByVal ChargeType As eCreditCardCharge) As Boolean Implements IAccount.SaveAccount
            Throw New NotSupportedException
        End Function
        Public Function SaveAccount(ByVal NewCredits As IAccountCreditList, ByVal ChargeType As eCreditCardCharge, ByVal ShippingAddress As IAccountAddress) As IAccountChargeHistory() Implements IAccount.SaveAccount
            Throw New NotSupportedException
        End Function
        Public Function SaveAccount(ByVal NewCharges As IAccountChargeHistoryList, ByVal ChargeType As eCreditCardCharge, ByVal ShippingAddress As IAccountAddress) As IAccountChargeHistory() Implements IAccount.SaveAccount
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' DelinkCharge throws whatever Charge is passed, so ChargeHistoryList is left unchanged.
        ''' </summary>
        Public Function DelinkCharge(ByVal Charge As IAccountChargeHistory) As Boolean Implements IAccount.DelinkCharge
            Throw New NotSupportedException
        End Function
        Public Function SaveAddress(ByVal OrderAddress As IAccountAddress) As Boolean Implements IAccount.SaveAddress
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' Clone throws, so no copy of this account is produced through IAccount.
        ''' </summary>
        Public Function Clone() As IAccount Implements IAccount.Clone
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' OrderCount and the two thirty-day figures are ReadOnly and are not computed from Orders.
        ''' They read 0 unless their backing fields are assigned.
        ''' </summary>
        Public ReadOnly Property OrderCount As Integer Implements IAccount.OrderCount
        Public ReadOnly Property ThirtyDaySales As Double Implements IAccount.ThirtyDaySales
        Public ReadOnly Property ThirtyDayRMAs As Double Implements IAccount.ThirtyDayRMAs
        Public ReadOnly Property LastLogin As Date Implements IAccount.LastLogin
        Public ReadOnly Property LastPurchase As Date Implements IAccount.LastPurchase
        ''' <summary>
        ''' LockAccountForUser and UnlockAccountForUser both throw, and UserLock is a plain store.
        ''' Lock state here changes only when UserLock is assigned.
        ''' </summary>
        Public Function LockAccountForUser(ByVal User As IUser) As Boolean Implements IAccount.LockAccountForUser
            Throw New NotSupportedException
        End Function
        Public Function UnlockAccountForUser(ByVal User As IUser) As Boolean Implements IAccount.UnlockAccountForUser
            Throw New NotSupportedException
        End Function
        Public Property UserLock As IUserLock Implements IAccount.UserLock
        ''' <summary>
        ''' IsExisted and IsReadonly default to False. No setter in this class consults IsReadonly
        ''' before storing a value.
        ''' </summary>
        Public ReadOnly Property IsExisted As Boolean Implements IAccount.IsExisted
        Public ReadOnly Property IsReadonly As Boolean Implements IAccount.IsReadonly
        ''' <summary>
        ''' UnpaidDebits is a stored list, and GetUnpaidDebits throws for either OverDue value. The
        ''' ReadOnly UnpaidAmountPastDue and UnpaidAmountNotYetDue are not summed from the list.
        ''' </summary>
        Public Property UnpaidDebits As IAccountDebitList Implements IAccount.UnpaidDebits
        Public Function GetUnpaidDebits(ByVal OverDue As Boolean) As ArrayList Implements IAccount.GetUnpaidDebits
            Throw New NotSupportedException
        End Function
        Public ReadOnly Property UnpaidAmountPastDue As Double Implements IAccount.UnpaidAmountPastDue
        Public ReadOnly Property UnpaidAmountNotYetDue As Double Implements IAccount.UnpaidAmountNotYetDue
        ''' <summary>
        ''' PastDueBalance and NotYetDueBalance are writable Doubles, separate from the ReadOnly
        ''' UnpaidAmount pair above. Setting one does not move the other.
        ''' </summary>
        Public Property PastDueBalance As Double Implements IAccount.PastDueBalance
        Public Property NotYetDueBalance As Double Implements IAccount.NotYetDueBalance
        Public Property AvailableCredit As Double Implements IAccount.AvailableCredit
        Public Property AvailableChargeHistory As Double Implements IAccount.AvailableChargeHistory
        Public Property ShoppingListList As IShoppingListList Implements IAccount.ShoppingListList
        ''' <summary>
        ''' GetAddressList throws, so it neither returns addresses nor sets IsAddressesLoaded.
        ''' </summary>
        Public Function GetAddressList() As IAccountAddressList Implements IAccount.GetAddressList
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' The Is*Loaded flags here are ReadOnly and default to False. Assigning Addresses,
        ''' CreditCards or Contacts does not raise the matching flag.
        ''' </summary>
        Public ReadOnly Property IsAddressesLoaded As Boolean Implements IAccount.IsAddressesLoaded
        Public ReadOnly Property IsCreditCardsLoaded As Boolean Implements IAccount.IsCreditCardsLoaded
        Public ReadOnly Property isAccountProductsLoaded As Boolean Implements IAccount.isAccountProductsLoaded
        Public ReadOnly Property IsContactsLoaded As Boolean Implements IAccount.IsContactsLoaded
        ''' <summary>
        ''' Product has no As clause, so it is typed Object. The getter throws for any argument, so
        ''' no Decimal price is returned.
        ''' </summary>
        Public ReadOnly Property DiscountedPrice(ByVal Product) As Decimal Implements IAccount.DiscountedPrice
            Get
                Throw New NotSupportedException
            End Get
        End Property
        ''' <summary>
        ''' The getter throws before MinPrice and MaxPrice are read, so a MinPrice above MaxPrice is
        ''' not rejected here.
        ''' </summary>
        Public ReadOnly Property DiscountedPriceRange(ByVal Product As IProduct, ByVal MinPrice As Double, ByVal MaxPrice As Double) As List(Of Decimal) Implements IAccount.DiscountedPriceRange
            Get
                Throw New NotSupportedException
            End Get
        End Property
        ''' <summary>
        ''' DiscountsCount is ReadOnly and is not counted from ProductDiscounts; it reads 0 unless
        ''' _DiscountsCount is set.
        ''' </summary>
        Public ReadOnly Property DiscountsCount As Integer Implements IAccount.DiscountsCount
        ''' <summary>
        ''' The three-argument SendEmailNotification adds an explicit EmailAddress to the
        ''' two-argument form. Both throw, so neither one sends anything.
        ''' </summary>
        Public Function SendEmailNotification(ByVal Type As eEmailNotification, ByVal EmailTemplae As IEmailTemplate, ByVal EmailAddress As String) As Boolean Implements IAccount.SendEmailNotification
            Throw New NotSupportedException
        End Function
        Public Function SendEmailNotification(ByVal Type As eEmailNotification, ByVal EmailTemplae As IEmailTemplate) As Boolean Implements IAccount.SendEmailNotification
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' ConfirmDate and ConfirmBy are writable, but isConfirmed is ReadOnly and not computed
        ''' from them. Setting ConfirmDate leaves isConfirmed False unless _isConfirmed is set.
        ''' </summary>
        Public Property ConfirmDate As Date Implements IAccount.ConfirmDate
        Public ReadOnly Property isConfirmed As Boolean Implements IAccount.isConfirmed
        Public Property ConfirmBy As IUser Implements IAccount.ConfirmBy
        ''' <summary>
        ''' Unlike the other load flags, isMailBoxesLoaded is read-write. Assigning Mailboxes does
        ''' not change it, so the two must be kept in step by whoever sets them.
        ''' </summary>
        Public Property isMailBoxesLoaded As Boolean Implements IAccount.isMailBoxesLoaded
        Public Property Mailboxes As IMailboxList Implements IAccount.Mailboxes
        Public ReadOnly Property Templates As IEmailTemplateList Implements IAccount.Templates
        Public Property IgnoreWelcomeEmail As Boolean Implements IAccount.IgnoreWelcomeEmail
        ''' <summary>
        ''' PopulateProducts takes an ArrayList of the same type that GetMissingProducts returns.
        ''' Both throw, so that sequence cannot run through this class.
        ''' </summary>
        Public Function GetMissingProducts(ByVal WDLevel As IAccountWdLevel) As ArrayList Implements IAccount.GetMissingProducts
            Throw New NotSupportedException
        End Function
        Public Function PopulateProducts(ByVal WDLevel As IAccountWdLevel, ByVal MissingProducts As ArrayList) As Boolean Implements IAccount.PopulateProducts
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' The static type of the argument picks between these two overloads: one checks a single
        ''' charge and the other a whole list. Both getters throw.
        ''' </summary>
        Public ReadOnly Property isChargeHistoryNotSettled(ByVal CHistory As IAccountChargeHistory) As Boolean Implements IAccount.isChargeHistoryNotSettled
            Get
                Throw New NotSupportedException
            End Get
        End Property
        Public ReadOnly Property isChargeHistoryNotSettled(ByVal ChargeHistoryList As IAccountChargeHistoryList) As Boolean Implements IAccount.isChargeHistoryNotSettled
            Get
                Throw New NotSupportedException
            End Get
        End Property
        ''' <summary>
        ''' The parameterless Load, the eleven-flag Load and the single-part Load* methods below all
        ''' throw. No combination of flags loads anything, and the Is*Loaded properties stay as they
        ''' were.
        ''' </summary>
        Public Function Load() As Boolean Implements IAccount.Load
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' The eleven flags are positional Booleans, so a call reads more clearly with named
        ''' arguments such as includeCC:=True.
        ''' </summary>
        Public Function Load(ByVal includeCredits As Boolean, ByVal includeAddresses As Boolean, ByVal includeNotes As Boolean, ByVal includeAttachments As Boolean, ByVal includeCC As Boolean, ByVal includeSubscriptions As Boolean, ByVal includeCallHistory As Boolean, ByVal includeFranchiseTer As Boolean, ByVal includeLocks As Boolean, ByVal IncludeShoppingList As Boolean, ByVal includeCompanyFields As Boolean) As Boolean Implements IAccount.Load
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' SaveMarketPlaceGenerateLog throws for any Product, Service or Entries.
        ''' GetMarketpalceGenerateLog throws as well, so no DataTable is produced.
        ''' </summary>
        Public Function SaveMarketPlaceGenerateLog(ByVal Product As IProduct, ByVal Service As Integer, ByVal Entries As Integer) As Boolean Implements IAccount.SaveMarketPlaceGenerateLog
            Throw New NotSupportedException
        End Function
        Public Function GetMarketpalceGenerateLog(ByVal FromDt As Date, ByVal ToDt As Date) As DataTable Implements IAccount.GetMarketpalceGenerateLog
            Throw New NotSupportedException
        End Function
        Public Function LoadCredits() As Boolean Implements IAccount.LoadCredits
            Throw New NotSupportedException
        End Function
        Public Function LoadAddresses() As Boolean Implements IAccount.LoadAddresses
            Throw New NotSupportedException
        End Function
        Public Function LoadNotes() As Boolean Implements IAccount.LoadNotes
            Throw New NotSupportedException
        End Function
        Public Function LoadAttachments() As Boolean Implements IAccount.LoadAttachments
            Throw New NotSupportedException
        End Function
        Public Function LoadShoppingList() As Boolean Implements IAccount.LoadShoppingList
            Throw New NotSupportedException
        End Function
        Public Function LoadCompanyFields() As Boolean Implements IAccount.LoadCompanyFields
            Throw New NotSupportedException
        End Function
        Public Function LoadContacts() As Boolean Implements IAccount.LoadContacts
            Throw New NotSupportedException
        End Function
        Public Function LoadCC() As Boolean Implements IAccount.LoadCC
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' GetLocalTime throws, so the passed Date is not converted here.
        ''' </summary>
        Public Function GetLocalTime(ByVal EasternTime As Date) As Date Implements IAccount.GetLocalTime
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' Inside this method, the CustomerID parameter shadows the CustomerID property. The body
        ''' throws before either one is read.
        ''' </summary>
        Public Function SavePageHit(ByVal websitePage As eWebsitePage, ByVal CustomerID As String, ByVal order As IOrder) As Boolean Implements IAccount.SavePageHit
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' CustomerID is a String store kept apart from the Integer ID.
        ''' </summary>
        Public Property CustomerID As String Implements IAccount.CustomerID
        ''' <summary>
        ''' GetWDProductsDS throws and does not fill WDProductsDT, which only holds a DataTable that
        ''' has been assigned to it.
        ''' </summary>
        Public Function GetWDProductsDS(ByVal ViewID As Integer) As DataSet Implements IAccount.GetWDProductsDS
            Throw New NotSupportedException
        End Function
        Public Property WDProductsDT As DataTable Implements IAccount.WDProductsDT
        ''' <summary>
        ''' UpdateProductDiscountList throws, leaving ProductDiscounts unchanged.
        ''' </summary>
        Public Function UpdateProductDiscountList(ByVal P As IProduct) As Boolean Implements IAccount.UpdateProductDiscountList
            Throw New NotSupportedException
        End Function
        Public Property ThirdPartyShippers As List(Of IThirdPartyShipper) Implements IAccount.ThirdPartyShippers
        ''' <summary>
        ''' DbRetrieveDate is a plain Date store. Because Load throws, no load in this class ever
        ''' refreshes it.
        ''' </summary>
        Public Property DbRetrieveDate As Date Implements IAccount.DbRetrieveDate
        Public Sub PostWebsiteSessionRefresh() Implements IAccount.PostWebsiteSessionRefresh
            Throw New NotSupportedException
        End Sub
        ''' <summary>
        ''' OnHoldDate and the ReadOnly IsOnHold are independent. Setting OnHoldDate leaves IsOnHold
        ''' False unless _IsOnHold is assigned.
        ''' </summary>
        Public Property OnHoldDate As Date Implements IAccount.OnHoldDate
        Public ReadOnly Property IsOnHold As Boolean Implements IAccount.IsOnHold
        Public Property NoDropShipping As Boolean Implements IAccount.NoDropShipping
        ''' <summary>
        ''' WDType and NetOverdraftTerm use enums whose only named member is None, so unset values
        ''' read as None.
        ''' </summary>
        Public Property WDType As eAccountWDType Implements IAccount.WDType
        ''' <summary>
        ''' MinimumCredit and MaxAllowedOverdraft accept any Double, including negative values; no
        ''' range is checked here.
        ''' </summary>
        Public Property MinimumCredit As Double Implements IAccount.MinimumCredit
        Public Property MaxAllowedOverdraft As Double Implements IAccount.MaxAllowedOverdraft
        Public Property NetOverdraftTerm As eAccountNetTerms Implements IAccount.NetOverdraftTerm
        ''' <summary>
        ''' NetOverdraftTermDays is ReadOnly and not derived from NetOverdraftTerm. It reads 0
        ''' unless _NetOverdraftTermDays is set.
        ''' </summary>
        Public ReadOnly Property NetOverdraftTermDays As Integer Implements IAccount.NetOverdraftTermDays
        ''' <summary>
        ''' ShowToBuyers is an Integer, so it stores any whole number rather than a True/False flag.
        ''' </summary>
        Public Property ShowToBuyers As Integer Implements IAccount.ShowToBuyers
        Public Property WebsiteNotes As String Implements IAccount.WebsiteNotes
        Public Property SendNETBalanceEmails As Boolean Implements IAccount.SendNETBalanceEmails
        Public Property SendTrackingBatch As Boolean Implements IAccount.SendTrackingBatch
        Public Property RewardProgramDate As Date Implements IAccount.RewardProgramDate
        Public Property FranchiseProgramDate As Date Implements IAccount.FranchiseProgramDate
        Public Property FranchisePage As String Implements IAccount.FranchisePage
        Public Property AboutMe As String Implements IAccount.AboutMe
        Public Property HideCollectionsDate As Date Implements IAccount.HideCollectionsDate
        Public Property TaxID As String Implements IAccount.TaxID
        Public Property ResellerNumber As String Implements IAccount.ResellerNumber
        Public Property UseCustomPackingSlip As Boolean Implements IAccount.UseCustomPackingSlip
        Public Property WDLevel As Integer Implements IAccount.WDLevel
        ''' <summary>
        ''' TaxExempt is a String, so any text is stored without a check.
        ''' </summary>
        Public Property TaxExempt As String Implements IAccount.TaxExempt
        Public Property NetTimeID As Integer Implements IAccount.NetTimeID
        Public Property AllowNetOnline As Boolean Implements IAccount.AllowNetOnline
        Public Property AllowNetDropshipping As Boolean Implements IAccount.AllowNetDropshipping
        Public Property AllowPaypalDropshipping As Boolean Implements IAccount.AllowPaypalDropshipping
        ''' <summary>
        ''' DunsNo, AnnualSales, NumberofEmployees and TypeofBusiness are Strings, and nothing here
        ''' parses or validates them.
        ''' </summary>
        Public Property DunsNo As String Implements IAccount.DunsNo
        Public Property AnnualSales As String Implements IAccount.AnnualSales
        Public Property NumberofEmployees As String Implements IAccount.NumberofEmployees
        Public Property TypeofBusiness As String Implements IAccount.TypeofBusiness
        Public Property BusinesStartdate As Date Implements IAccount.BusinesStartdate
        Public Property AllProductsExpedited As Boolean Implements IAccount.AllProductsExpedited
        Public Property AllProductsUrgent As Boolean Implements IAccount.AllProductsUrgent
        Public Property RedirectToLanding As Boolean Implements IAccount.RedirectToLanding
        ''' <summary>
        ''' The DoNot* flags are independent Booleans that default to False, and no code in this
        ''' class reads them.
        ''' </summary>
        Public Property DoNotBulkEMail As Boolean Implements IAccount.DoNotBulkEMail
        Public Property DoNotBulkPostalMail As Boolean Implements IAccount.DoNotBulkPostalMail
        Public Property DoNotEMail As Boolean Implements IAccount.DoNotEMail
        Public Property DoNotFax As Boolean Implements IAccount.DoNotFax
        Public Property DoNotPhone As Boolean Implements IAccount.DoNotPhone
        Public Property DoNotPostalMail As Boolean Implements IAccount.DoNotPostalMail
        Public Property DoNotSendMM As Boolean Implements IAccount.DoNotSendMM
        Public Property AssetAccount As Boolean Implements IAccount.AssetAccount
        Public Property PartnerAccount As Boolean Implements IAccount.PartnerAccount
        Public Property DBA As String Implements IAccount.DBA
        Public Property Revenue As String Implements IAccount.Revenue
        Public Property TicketSymbol As String Implements IAccount.TicketSymbol
        Public Property CompanyPhone1 As String Implements IAccount.CompanyPhone1
        Public Property CompanyPhone2 As String Implements IAccount.CompanyPhone2
        Public Property CompanyFax As String Implements IAccount.CompanyFax
        ''' <summary>
        ''' Each phone string and its ICountry partner are set separately; neither setter updates
        ''' the other.
        ''' </summary>
        Public Property CompanyPhone1Country As ICountry Implements IAccount.CompanyPhone1Country
        Public Property CompanyPhone2Country As ICountry Implements IAccount.CompanyPhone2Country
        Public Property CompanyFaxCountry As ICountry Implements IAccount.CompanyFaxCountry
        ''' <summary>
        ''' AccountCCNames is ReadOnly, so callers can read the Dictionary but not replace it. It
        ''' stays Nothing unless _AccountCCNames is assigned, and an index lookup on Nothing raises
        ''' NullReferenceException.
        ''' </summary>
        Public ReadOnly Property AccountCCNames As Dictionary(Of String, IAccountCCName) Implements IAccount.AccountCCNames
    End Class
End Namespace
