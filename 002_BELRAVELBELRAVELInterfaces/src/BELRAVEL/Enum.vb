' Declares the shared enumerations that the rest of the program uses as typed codes for menus,
' access levels, record states, orders, shipping, marketing rules and similar settings. None of
' them has behaviour, only names bound to fixed numbers. Those numbers are what gets stored and
' compared, so changing an existing value changes the meaning of anything already saved with it.
' Several enums give one value many names: Enum.Parse accepts any of them, while ToString on such
' a value may return any one name of the group. Where 0 is not a None-like member, a field that
' was never set silently carries the zero member.
Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
''' <summary>
''' Values are sparse and fixed rather than sequential, so a new entry needs an unused number and
''' loops over the members should use [Enum].GetValues instead of counting. Every value from 3 to 75
''' also appears in eMenuItem, so CType between the two types keeps the entry even where the names
''' differ, as with ProductSetup and Products, both 12.
''' </summary>
Public Enum eMenu
    Customers = 3 
    Emails = 5
    Suppliers = 10
    Settings = 11
    ProductSetup = 12
    Employees = 13
    OrderAssignment = 16
    RMA = 17
    BankChecks = 18
    FollowUps = 20
    OrderTracking = 22
    DiscountCodes = 26
    Inventory = 28
    LinkExchanges = 30
    PackingList = 46
    Invoices = 63
    Articles = 65
    Dashboard = 69
    SupportDesk = 71
    Marketplace = 72
    RSSFeeds = 73
    Reports = 74
    KeywordRankMonitor = 75
    ''' <summary>
    ''' From here down the values have no eMenuItem counterpart, so converting eMenu.TextSpinner
    ''' (76) to eMenuItem gives a value with no name, and ToString returns just "76".
    ''' </summary>
    TextSpinner = 76
    EmailMarketing = 77
    SocialMedia = 78
    VisitorGeneratedSEO = 79
    SeUrlSubmission = 80
    ScreenShots = 81
    Payroll = 82
    FileStorage = 87
    ShipOut = 91
End Enum

''' <summary>
''' Mirrors the first 23 eMenu values one for one. Products, CheckTracking, LinkExchange and
''' KeywordRanking differ by name from their eMenu partners, and Followups differs only by case. VB
''' source ignores case, but Enum.Parse without ignoreCase does not, so convert between the two
''' types by number rather than by name.
''' </summary>
Public Enum eMenuItem
    Customers = 3
    Emails = 5
    Suppliers = 10
    Settings = 11
    Products = 12
    Employees = 13
    OrderAssignment = 16
    RMA = 17
    CheckTracking = 18
    Followups = 20
    OrderTracking = 22
    DiscountCodes = 26
    Inventory = 28
    LinkExchange = 30
    PackingList = 46
    Invoices = 63
    Articles = 65
    Dashboard = 69
    SupportDesk = 71
    Marketplace = 72
    RSSFeeds = 73
    Reports = 74
    KeywordRanking = 75
End Enum

Public Enum eAction As Integer
    None = 0
    OutOfStockMailSend = 1
    LowStockMailSend = 2
End Enum

''' <summary>
''' Values rise from NoAccess 0 to Administrator 6, so a test such as level &gt;= Supervisor admits
''' Supervisor and every level above it. Inserting a level between existing ones means renumbering
''' stored values. A field that was never set reads as NoAccess.
''' </summary>
Public Enum eUserAccessLevel As Integer
    NoAccess = 0
    OutsourceOperator = 1
    ''' <summary>
    ''' Operator is a reserved word in VB, so the member needs brackets; code still writes
    ''' eUserAccessLevel.Operator.
    ''' </summary>
    [Operator] = 2
    Supervisor = 3
    AssistanManager = 4
    Manager = 5
    Administrator = 6
End Enum

Public Enum eImageCompareResult
    CompareOk = 0
    PixelMismatch = 1
    SizeMismatch = 2
End Enum

Public Enum eMailMessageFilterType As Integer
    None = 0
    Suppliers = 1
    Tickets = 2
    Returns = 3
    LinkPartners = 4
    NonDelivery = 5
    ''' <summary>
    ''' The singular names are aliases, with Supplier, Ticket and Rma equal to 1, 2 and 3. A stored
    ''' 3 may therefore print as Returns or Rma, and either name parses back to 3.
    ''' </summary>
    Supplier = Suppliers
    Ticket = Tickets
    Rma = Returns
End Enum

''' <summary>
''' Scores run upward from Upset 1 to VeryHappy 5, with 0 left for no rating, so size comparisons
''' follow the listed mood order.
''' </summary>
Public Enum eEmotion As Integer
    None = 0
    Upset = 1 'can see it
    Unhappy = 2 'depends the type - can do or cannot
    Neutral = 3 'can do
    Happy = 4 'definetly
    VeryHappy = 5
End Enum

''' <summary>
''' Byte-backed, so values stay within 0 to 255. From 2 upward the members come in groups of three
''' per stage, cold then warm then hot. That makes the stage (value - 2) \ 3 and the temperature
''' (value - 2) Mod 3. For example, Lead_Hot is 7, giving 5 \ 3 = 1 (the second stage, Lead) and 5
''' Mod 3 = 2 (hot).
''' </summary>
Public Enum eLeadType As Byte
    None = 0
    Inquiry = 1
    Prospect_Cold = 2 'no questions
    Prospect_Warm = 3 'came back inquiring prices and products
    Prospect_Hot = 4 'got ready to buy
    Lead_Cold = 5 'name and email
    Lead_Warm = 6 'more questions
    Lead_Hot = 7 'ready to order
    Opportunity_Cold = 8 'got name, email and phone
    Opportunity_Warm = 9 'visited more product pages
    Opportunity_Hot = 10 'asked much more questions
    Customer_Cold = 11 'assigned the order
    Customer_Warm = 12
    Customer_Hot = 13
End Enum

Public Enum eOrderRequestType
    None = 0
    Email = 1
    Fax = 2
    BelravelFeed = 3
End Enum

''' <summary>
''' Byte-backed, like the card state below. Under VB's default overflow checking, CType of an
''' Integer above 255 to this type throws OverflowException rather than wrapping.
''' </summary>
Public Enum eCreditCardType As Byte
    None = 0
    MC = 1
    Visa = 2
    Amex = 3
    Discover = 4
    JCB = 5
    DinersClub = 6
    Maestro = 7
    LaserCard = 8
End Enum

''' <summary>
''' OK is the highest value, 4, and NeedCVV and NeedAVS sit between Bad and OK.
''' </summary>
Public Enum eCreditCardState As Byte
    None = 0
    Bad = 1
    NeedCVV = 2
    NeedAVS = 3
    OK = 4
End Enum

''' <summary>
''' Only five distinct values exist, 0 to 4, and every later member is another name for one of them.
''' Equality compares numbers, so Modified = Dirty is True. A Select Case that lists two aliases of
''' one value in separate Case clauses only ever reaches the first of them. An unset field of this
''' type is 0, which is IsInvalid, also spelled Loading.
''' </summary>
Public Enum eStatus
    IsInvalid = 0
    IsNew = 1
    IsUpdated = 2
    IsDeleted = 3
    IsExisting = 4
    ' Names the other parts use for the same five states
    Loading = IsInvalid
    Unsaved = IsNew
    [New] = IsNew
    Added = IsNew
    NewEntry = IsNew
    Draft = IsNew
    ToInsert = IsNew
    ''' <summary>
    ''' A copied entry counts as new (1), the same value as Added and ToInsert.
    ''' </summary>
    Copied = IsNew
    Updated = IsUpdated
    Dirty = IsUpdated
    Changed = IsUpdated
    Modified = IsUpdated
    Edited = IsUpdated
    IsChanged = IsUpdated
    ''' <summary>
    ''' LoadedChild counts as updated (2), not as existing. Loaded, further down, counts as existing
    ''' (4), so the two names do not share a value.
    ''' </summary>
    LoadedChild = IsUpdated
    Deleted = IsDeleted
    ToDelete = IsDeleted
    Unchanged = IsExisting
    Saved = IsExisting
    UpToDate = IsExisting
    OK = IsExisting
    Clean = IsExisting
    Synchronized = IsExisting
    Unmodified = IsExisting
    ''' <summary>
    ''' eStatus.Loaded is 4 while eState.Loaded is 1, so mixing the two types through their integer
    ''' values changes the meaning.
    ''' </summary>
    Loaded = IsExisting
End Enum

''' <summary>
''' The numbers do not follow a single progression: Review is 9 and WaitReply is 10, both after
''' Closed 4 and Deleted 8. Checks should therefore name members rather than compare ranges.
''' </summary>
Public Enum eTicketStatus
    None = 0
    [New] = 1
    [InProgress] = 2
    ReOpened = 3
    [Closed] = 4
    Cancalled = 5
    CantReproduce = 6
    Fixed = 7
    Deleted = 8
    Review = 9
    WaitReply = 10
End Enum

Public Enum eTicketMessageType
    None = 0
    Create = 1
    Status = 2
    Close = 3
    NotifyAssign = 4
    NotifyStatus = 5
    NotifyNote = 6
End Enum

''' <summary>
''' Public is a VB keyword, so brackets let it serve as a member name; code writes
''' eTicketNoteType.Public.
''' </summary>
Public Enum eTicketNoteType As Integer
    None = 0
    [Public] = 1
    [Internal] = 2
    UserComment = 3
End Enum

Public Enum eMailMessageColor As Byte
    None = 0
    Red = 1
    Orange = 2
    Green = 3
    Blue = 4
End Enum

''' <summary>
''' Weekly is 0, so an unset value reads as Weekly rather than as no choice.
''' </summary>
Public Enum eNetTimeID
    Weekly = 0
    Monthly = 1
End Enum

Public Enum eUserMessages
    Writer = 0
    Reader = 1
End Enum

Public Enum eExportType
    None = 0
    SCEXML = 1
    ACESXML = 2
    CSV = 3
    BELRAVELBinary = 4
    SCECSV = 5
End Enum

''' <summary>
''' The zero member is named Reserved rather than None, and the mapping kinds start at 1.
''' </summary>
Public Enum eMappingType As Byte
    Reserved = 0
    ProductItem = 1
    Warehouse = 2
    Order = 3
    Customer = 4
    Payment = 5
End Enum

Public Enum eLinkExchangeType
    None = 0
    Approved = 1
    WaitingApproval = 2
    Rejected = 3
    Deleted = 4
    BlackListedEmail = 5
    BlackListedDomain = 6
    BlackListedAnyReason = 7
End Enum

Public Enum eFileType As Integer
    None = 0
    HTM = 1
    PDF = 2
End Enum

''' <summary>
''' Three distinct values exist, Unknown 0, Full 1 and [Partial] 2, and the rest are aliases. In
''' eDetailLevel, [Partial] is 1 and Full is 3, so these two types must not be converted through
''' their numbers.
''' </summary>
Public Enum eState
    Unknown = 0
    Full = 1
    [Partial] = 2
    Loaded = Full
    FullyLoaded = Full
    Complete = Full
    LoadComplete = Full
    AllData = Full
    LoadedMinimal = [Partial]
    NameLoaded = [Partial]
End Enum

''' <summary>
''' USD is 0, so any currency field that was never set reads as USD.
''' </summary>
Public Enum eCurrencyID
    USD = 0
    AUD = 1
End Enum

Public Enum eShippingExpeditedType As Integer
    None = 0
    Expedited = 1
    Urgent = 2
End Enum

Public Enum eShippingProvider As Integer
    None = 0
    UPS = 1
    FedEx = 2
    DHL = 3
    Custom = 4
    USPS = 5
    AustraliaPost = 6
    CanadaPost = 7
    Freight = 8
End Enum

Public Enum eShippingStatus As Integer
    None = 0
    LabelReady = 1
    PrintReady = 2
    Shipped = 3
End Enum

Public Enum eMarketplaceService As Integer
    None = 0
    Amazon = 1
    Craiglist = 2
    eBay = 3
    iOffer = 4
    Overstock = 5
    Froogle = 6
    FTPDropShipDesign = 7
    Bing = 8
    TheFind = 9
    FTPDoba = 10
End Enum

Public Enum eStoreType As Byte
    None = 0
    BELRAVEL = 1
    TEA = 2
    Marketplace = 3
End Enum

Public Enum eMarketplaceProdStatus As Byte
    None = 0
    SubmitPending = 1
    RelistPending = 2
    FinishPending = 3
    Success = 4
End Enum


''' <summary>
''' Active is 0, so a record whose status was never set counts as active, not stopped.
''' </summary>
Public Enum eMarketplaceActivityStatus As Byte
    Active = 0
    Stopped = 1
    Pause = 2
End Enum

Public Enum eMarketplaceHeader As Integer
    None = 0
    StoreBanner = 1
    Custom = 2
End Enum

Public Enum eProductVideo As Integer
    Unknown = 0
    YouTube = 1
    Google = 2
    Vimeo = 3
    Wistia = 4
    RotaryView = 5
End Enum

Public Enum eArticleType As Integer
    None = 0
    Post = 1
    [Page] = 2
End Enum

Public Enum eAnnouncementType As Integer
    None = 0
    Post = 1
    [Page] = 2
End Enum

''' <summary>
''' All is 3, which is not a combination of Pending 0 and Closed 1 (0 Or 1 gives 1). The type has no
''' Flags attribute, so treat All as a separate filter value, not as a bit mask.
''' </summary>
Public Enum eInvoiceStatus As Integer
    Pending = 0
    Closed = 1
    All = 3
End Enum

''' <summary>
''' ShowEverywhere is 0 and is therefore the default.
''' </summary>
Public Enum ePriceDisplayRule As Integer
    ShowEverywhere = 0
    ShowInCart = 1
    ShowInEmail = 2
End Enum

Public Enum ePaymentSchedule As Integer
    None = 0
    Weekly = 1
    BiWeekly = 2
    SemiMonthly = 3
    Monthly = 4
End Enum


''' <summary>
''' Values run from None 0 to NextQuoter 9 in the listed order. The enum holds no durations, so
''' whatever computes a date from it decides what each offset means.
''' </summary>
Public Enum eTimeOffset As Byte
    None = 0
    RightAway = 1
    EndOfDay = 2
    Tomorrow = 3
    TomorrowEndOfDay = 4
    TwoDays = 5
    ThreeDays = 6
    NextWeek = 7
    NextMonth = 8
    NextQuoter = 9
End Enum

''' <summary>
''' Flags marks the values as bits that combine with Or. For example, Mon Or Wed Or Fri is 2 + 8 +
''' 32 = 42, whose ToString is "Mon, Wed, Fri", and all seven days make 127, which still fits the
''' Byte base. Test for a day with (days And eDayFlags.Wed) &lt;&gt; 0. The empty set is 0 and has
''' no member name, so its ToString is "0".
''' </summary>
<Flags>
Public Enum eDayFlags As Byte
    Sun = 1
    Mon = 2
    Tue = 4
    Wed = 8
    Thur = 16
    Fri = 32
    Sat = 64
End Enum

''' <summary>
''' There are two real operators, 1 and 2, and the other names are aliases. And and Or are VB
''' operators, so those member names need brackets.
''' </summary>
Public Enum eEmailMarketingLogicalLinkType As Byte
    None = 0
    LogicalAND = 1
    LogicalOR = 2
    [And] = LogicalAND
    AndLink = LogicalAND
    [Or] = LogicalOR
    OrLink = LogicalOR
End Enum

''' <summary>
''' One Byte-backed type holds both the comparison operators (1 to 12) and the highlight colours (13
''' to 18), so code that treats the two groups apart can split them at 13. Every name after
''' ColorLightBlue is an alias of one of those eighteen values.
''' </summary>
Public Enum eEmailMarketingCondition As Byte
    None = 0
    ConditionIs = 1
    ConditionIsNot = 2
    ConditionGreaterThan = 3
    ConditionLessThan = 4
    ConditionContains = 5
    ConditionNotContains = 6
    ConditionStartsWith = 7
    ConditionEndsWith = 8
    ConditionEmpty = 9
    ConditionNotEmpty = 10
    ConditionEqualGreaterThan = 11
    ConditionEqualLessThan = 12
    ColorOrange = 13
    ColorLime = 14
    ColorYellow = 15
    ColorBiege = 16
    ColorLightPink = 17
    ColorLightBlue = 18
    ''' <summary>
    ''' Is and IsNot are VB operators and Equals is a member every type inherits, so these names
    ''' need brackets.
    ''' </summary>
    [Is] = ConditionIs
    [Equals] = ConditionIs
    EqualTo = ConditionIs
    [IsNot] = ConditionIsNot
    DoesNotEqual = ConditionIsNot
    NotEqualTo = ConditionIsNot
    GreaterThan = ConditionGreaterThan
    LessThan = ConditionLessThan
    Contains = ConditionContains
    ContainsString = ConditionContains
    DoesNotContain = ConditionNotContains
    DoesNotContainString = ConditionNotContains
    NotEquals = ConditionNotContains
    StartsWith = ConditionStartsWith
    EndsWith = ConditionEndsWith
    Empty = ConditionEmpty
    IsEmpty = ConditionEmpty
    NotEmpty = ConditionNotEmpty
    IsNotEmpty = ConditionNotEmpty
    EqualGreaterThan = ConditionEqualGreaterThan
    EqualOrGreaterThan = ConditionEqualGreaterThan
    GreaterThanOrEqualTo = ConditionEqualGreaterThan
    EqualLessThan = ConditionEqualLessThan
    EqualOrLessThan = ConditionEqualLessThan
    LessThanOrEqualTo = ConditionEqualLessThan
    HighlightOrange = ColorOrange
    HighlightedOrange = ColorOrange
    HighlightLime = ColorLime
    HighlightedLime = ColorLime
    HighlightYellow = ColorYellow
    HighlightedYellow = ColorYellow
    HighlightBiege = ColorBiege
    HighlightedBiege = ColorBiege
    HighlightPink = ColorLightPink
    HighlightedPink = ColorLightPink
    HighlightBlue = ColorLightBlue
    HighlightedBlue = ColorLightBlue
End Enum

''' <summary>
''' Values 1 to 36 are contiguous in listing order, so a new filter takes 37 and stored segment
''' definitions keep their meaning.
''' </summary>
Public Enum eEmailMarketingFilterType As Integer
    None = 0
    DateAdded = 1
    VehicleFilter = 2
    ProductPurchased = 3
    ProductViewed = 4
    ProductInWishlist = 5
    CRMField = 6
    LeadType = 7
    Engagement = 8
    Touchpoints = 9
    LifetimeValue = 10
    AbandonCart = 11
    AbandonCheckout = 12
    SupportBoardTask = 13
    TicketProbability = 14
    TicketField = 15
    RoiCampaign = 16
    Funds = 17
    ServiceBoard = 18
    Responder = 19
    ProductNotPurchased = 20
    OpenQuote = 21
    EmailDomain = 22
    Subscription = 23
    AutoShip = 24
    ProjectState = 25
    ProjectStage = 26
    TicketStatus = 27
    Device = 28
    Orders = 29
    Location = 30
    ExcludeEmail = 31
    TicketPastDeadline = 32
    TicketTouchpointAge = 33
    Tag = 34
    TouchpointAge = 35
    TicketAge = 36
End Enum

Public Enum eEmailMarketingSegmentAction As Integer
    None = 0
    Start = 1
    ForceStart = 2
    ''' <summary>
    ''' Stop is a VB statement keyword, so the member is bracketed.
    ''' </summary>
    [Stop] = 3
    ForceStop = 4
End Enum

Public Enum eEmailMarketingSourceType As Integer
    None = 0
    Custom = 1
    SystemRegistered = 2
    SystemCustomers = 3
End Enum


''' <summary>
''' No member has the value 0, so a field of this type that was never assigned holds a number with
''' no name.
''' </summary>
Public Enum eResponderAction As Byte
    EmailSent = 1
    EmailSkipped = 2
    EmailOpened = 3
    EmailLastViewed = 4
    EmailLinkClick = 5
    TicketNoteOpened = 6
    SMSSent = 7
    VoiceCallMade = 8
End Enum

''' <summary>
''' Send is 0 and therefore the default; SendNext and SkipMessage are aliases of Send and Skip.
''' </summary>
Public Enum eResponderEventAction As Byte
    Send = 0
    Skip = 1
    [Stop] = 2
    Start = 3
    SendNext = Send
    SkipMessage = Skip
End Enum

''' <summary>
''' Sent is 0 and therefore the default. Abandoned1 to Abandoned3 take consecutive values 5 to 7, so
''' value - 4 gives the number in the name; for example, Abandoned2 is 6, and 6 - 4 = 2.
''' </summary>
Public Enum eResponderEventCondition As Byte
    Sent = 0
    Opened = 1
    Clicked = 2
    NotOpened = 3
    NotClicked = 4
    Abandoned1 = 5
    Abandoned2 = 6
    Abandoned3 = 7
    Purchased = 8
    Replied = 9
End Enum

''' <summary>
''' NotFound is 0, so a result left unset reads as not found.
''' </summary>
Public Enum eFindResponderAccountResult As Byte
    NotFound = 0
    Found = 1
    Paused = 2
    Unsubscribed = 3
    Deleted = 4
End Enum

''' <summary>
''' User is 1 and every later member, 2 to 14, carries the System prefix. A test of value &gt; 1
''' therefore separates system notes from user notes, provided new entries keep that pattern.
''' </summary>
Public Enum eOrderNoteType
    None = 0
    [User] = 1
    [SystemInfo] = 2
    [SystemHoldAutoOn] = 3
    [SystemHoldUserOn] = 4
    [SystemHoldUserOff] = 5
    SystemWorkflow = 6
    SystemWorkflowStarted = 7
    SystemBackorderOn = 8
    SystemBackorderOff = 9
    SystemAssignedSupplier = 10
    SystemAssignedSupplierNotified = 11
    SystemCharges = 12
    SystemShipping = 13
    SystemDebitAdjustment = 14
End Enum

Public Enum eProductImageType As Integer
    Unknown = 0
    ProductImage = 1
    OptionImage = 2
    CarImage = 3
End Enum

Public Enum eShoppingListType As Integer
    None = 0
    Cart = 1
    Wishlist = 2
    Quote = 3
    Custom = 4
    Registry = 5
    AutoShip = 6
    Invoice = 7
End Enum
Public Enum eShoppingListBuyPriority As Integer
    None = 0
    Low = 1
    Normal = 2
    High = 3
End Enum


Public Enum eInvoiceType As Integer
    None = 0
    [Order] = 1
    Payroll = 2
    CustomerRefund = 3
End Enum


Public Enum eQuotePriceStyle As Integer
    None = 0
    Strikeout = 1
    Hide = 2
    Normal = 3
End Enum

Public Enum eOrderTrackingType As Integer
    None = 0
    Supplier = 1
    Account = 2
    Both = 3
End Enum

Public Enum eOrderShipType As Integer
    None = 0
    Ground = 1
    ThreeDay = 2
    TwoDay = 3
    NextDay = 4
    International = 5
    InternationalExp = 6
    Pickup = 7
    Custom = 8
End Enum

''' <summary>
''' Values 1 to 29 follow listing order, with 0 for an unrecognised source; appending new entries
''' keeps stored numbers valid.
''' </summary>
Public Enum eReferer As Integer
    Unknown = 0
    Google = 1
    Yahoo = 2
    Bing = 3
    Ask = 4
    Aol = 5
    TheFind = 6
    Comcast = 7
    FreeSearchSite = 8
    FastBrowserSearch = 9
    StartSearcher = 10
    Yandex = 11
    Dogpile = 12
    RR = 13
    MyWebSearch = 14
    Search_results = 15
    Altavista = 16
    Teoma = 17
    GoodSearch = 18
    Conduit = 19
    Freeze = 20
    Seznam = 21
    Alot = 22
    Hotbot = 23
    Earthlink = 24
    Optimum = 25
    Lycos = 26
    FreeCause = 27
    Alltheweb = 28
    Search = 29
End Enum

Public Enum eLiveChat As Integer
    None = 0
    Meebo = 1
    ClickDesk = 2
End Enum

Public Enum eDiscountSearchType As Integer
    None = 0
    AllActive = 1
    ActiveDiscounts = 2
    ActiveSpecials = 3
    AllExpired = 4
End Enum

Public Enum eFollowupType As Integer
    None = 0
    Pending = 1
    Complete = 2
    WaitResponse = 3
    Documents = 4
End Enum

Public Enum eOrderProcessType As Integer
    None = 0
    Open = 1
    Assigned = 2
    Backordered = 3
    Processed = 4
    UnAssigned = 5
End Enum

Public Enum eAnswer As Integer
    None = 0
    Yes = 1
    No = 2
End Enum

''' <summary>
''' Has the same three values as eAnswer, so CType between the two keeps Yes and No.
''' </summary>
Public Enum eRMAAnswer As Integer
    None = 0
    Yes = 1
    No = 2
End Enum

''' <summary>
''' There is no None member: 0 is WrongItem, so a field that was never assigned reads as WrongItem.
''' </summary>
Public Enum eRMAType As Integer
    WrongItem = 0
    Refund = 1
    Exchange = 2
    StoreCredit = 3
    Warranty = 4
End Enum

''' <summary>
''' New and Return are VB keywords, so those members are bracketed.
''' </summary>
Public Enum eRMAFolder As Integer
    None = 0
    [New] = 1
    Followup = 2
    Arriving = 3
    Arrived = 4
    Exchange = 5
    [Return] = 6
    [Closed] = 7
    Rejected = 8
End Enum

Public Enum eRSSType As Integer
    None = 0
    Custom = 1
    Twitter = 2
    Blogger = 3
    YouTube = 4
    Flickr = 5
    Vimeo = 6
    ThirdParty = 7
End Enum

''' <summary>
''' Auto is 0 and the default. Today is 10, after LastYear, so the values are not in calendar order
''' and should not be compared by size.
''' </summary>
Public Enum eReportPeriod As Integer
    Auto = 0
    Yesterday = 1
    Past7Days = 2
    Past30Days = 3
    Past60Days = 4
    Past90Days = 5
    CurrentMonth = 6
    LastMonth = 7
    YearToDate = 8
    LastYear = 9
    Today = 10
End Enum

Public Enum eReportID As Integer
    None = 0
    Engagement = 1
    BotIP = 2

    AdHoc = 3
End Enum

''' <summary>
''' The numbers do not rank by frequency: TwiceADay is 4 and Hourly is 5, both after Monthly 3.
''' </summary>
Public Enum eReportFrequency As Integer
    None = 0
    Daily = 1
    Weekly = 2
    Monthly = 3
    TwiceADay = 4
    Hourly = 5
End Enum

Public Enum eLayoutPageType As Integer
    None = 0
    Custom = 1
    Article = 2
End Enum

Public Enum eLayoutPluginSettingType As Integer
    None = 0
    HTML = 1
    Header = 2
    ProductDetails = 3
End Enum


''' <summary>
''' Unknown 0 and NoDamage 1 are distinct, so a zone that was never recorded can be told apart from
''' an explicit no-damage entry.
''' </summary>
Public Enum eDamageZone As Integer
    Unknown = 0
    NoDamage = 1
    AU = 2
    FR = 3
    FL = 4
    RR = 5
    RL = 6
End Enum


Public Enum eURLType As Integer
    None = 0
    PublicURL = 1
    ProtectedFTP = 2
    AmazonFBA = 3
End Enum

''' <summary>
''' Contains is 0, so an unset match mode reads as Contains rather than Exact.
''' </summary>
Public Enum eStringMatch As Byte
    Contains = 0
    Exact = 1
    StartsWith = 2
    EndsWith = 3
End Enum

Public Enum eMarketplaceExcludeFilterType As Byte
    None = 0
    Brand = 1
    Category = 2
    ProductText = 3
    MinPrice = 4
    MaxPrice = 5
    Application = 6
End Enum

Public Enum eMarketplaceExcludeFilterCondition As Byte
    None = 0
    ContainsOR = 1
    ContainsAND = 2
    NotContainsAND = 3
    NotContainsOR = 4
    LessThan = 5
    GreaterThan = 6
End Enum

Public Enum eHomeSearchDefault As Integer
    None = 0
    Brand = 1
    Category = 2
    Vehicle = 3
    Wheels = 4
    Tires = 5
    Keyword = 6
End Enum

Public Enum eSearchMenuType As Integer
    None = 0
    Links = 1
    DropDown = 2
    Blocks = 3
End Enum


Public Enum eOperatingSystem As Integer
    Unknown = 0
    Win31 = 1
    Win95 = 2
    Win98 = 3
    WinME = 4
    NT351 = 5
    NT4 = 6
    Win2000 = 7
    WinXP = 8
    Win2003 = 9
    Vista = 10
End Enum

Public Enum eProductType As Integer
    None = 0
    Universal = 1
    UniversalWithOptions = 2
    CarSpecific = 3
    CarSpecificWithOptions = 4
    UniversalWithSubscriptions = 5
    Wheels = 6
    Tires = 7
End Enum

''' <summary>
''' ByName is 0 and therefore the default. None is 5, not 0, so a missing sort choice reads as
''' ByName. The descending variants (7 and 8) sit apart from their ascending partners (1 and 0).
''' </summary>
Public Enum eProductSort As Integer
    ByName = 0
    ByPrice = 1
    ByPopularity = 2
    ByRelevancy = 3
    ByReviews = 4
    None = 5
    Newest = 6
    ByPriceDesc = 7
    ByNameDesc = 8
End Enum

''' <summary>
''' Dynamic is 0, so an unset shipping type reads as Dynamic.
''' </summary>
Public Enum eProductShipType As Integer
    Dynamic = 0
    FlatRate = 1
    Free = 2
    GlobalFlatRate = 3
End Enum


Public Enum eDiscountNotifyFrequency As Integer
    None = 0
    AnyPage = 1
    ShoppingCart = 2
End Enum

Public Enum eSearchRuleID As Integer
    None = 0
    OnSale = 1
    Featured = 2
    Purchased = 3
    Viewed = 4
    LowPrice = 5
    ProfitMargin = 6
    InStock = 7
    NewArrival = 8
End Enum

Public Enum eProductSuggestion As Integer
    None = 0
    BoughtTogether = 1
    AlsoBought = 2
End Enum

Public Enum eNavigationLinkType As Integer
    None = 0
    Page = 1
    Search = 2
    Category = 3
    Brand = 4
End Enum

Public Enum eNavigationLinkExposure As Integer
    Everywhere = 0
    HomePageOnly = 1
    NotHomePage = 2
End Enum

Public Enum eNavigationLinkLocation As Integer
    MainMenu = 0
    SupportCenter = 1
End Enum

''' <summary>
''' Full is 0 and the default, in the same way that DropDown is the default for eOptionDisplay
''' below.
''' </summary>
Public Enum eOptionChoiceStyle As Integer
    Full = 0
    DescriptionImage = 1
    PartNoImage = 2
    Image = 3
End Enum

Public Enum eOptionDisplay As Byte
    DropDown = 0
    RadioButtons = 1
    CustomText = 2
    SingleVertical = 3
End Enum


Public Enum eCacheType As Integer
    None = 0
    All = 1
End Enum

Public Enum eOutOfStockRule As Integer
    None = 0
    Hide = 1
    Quote = 2
End Enum

''' <summary>
''' Values 4 to 6 are the reserve versions of 1 to 3. So value - 3 maps AddReserve 4 back to Add 1,
''' and value &gt; 3 picks out the reserve movements.
''' </summary>
Public Enum eStockTrackingType As Integer
    None = 0
    Add = 1
    Remove = 2
    Change = 3
    AddReserve = 4
    RemoveReserve = 5
    ChangeReserve = 6
End Enum

Public Enum eCatBoxType As Integer
    None = 0
    withHeader = 1
    Headerless = 2
    Image = 3
End Enum

Public Enum eCatBoxHeader As Integer
    None = 0
    CategoryName = 1
    CustomText = 2
End Enum


''' <summary>
''' Each member takes its number from the same-named member of eBase.eBrandRule. CType between the
''' two types therefore keeps the meaning, and any renumbering there carries over here.
''' </summary>
Public Enum eBrandRule As Integer
    ListOfBrands = eBase.eBrandRule.ListOfBrands
    Strip2Makes = eBase.eBrandRule.Strip2Makes
    LeaveAsIs = eBase.eBrandRule.LeaveAsIs
End Enum

''' <summary>
''' Positions 1 to 9 fill a three-by-three grid row by row, so row = (value - 1) \ 3 and column =
''' (value - 1) Mod 3. For example, MiddleRight is 6, giving row 1 and column 2.
''' </summary>
Public Enum eImageOverlayPosition As Integer
    None = 0
    TopLeft = 1
    TopCenter = 2
    TopRight = 3
    MiddleLeft = 4
    MiddleCenter = 5
    MiddleRight = 6
    BottomLeft = 7
    BottomCenter = 8
    BottomRight = 9
End Enum

Public Enum eProductMainType As Integer
    None = 0
    Merchandise = 1
    Service = 2
    BundleMerchandise = 3
    ComboMerchandise = 4
    BundleService = 5
End Enum

''' <summary>
''' Depth starts at MainCategory 0, so the default is the top level and each level down adds 1.
''' </summary>
Public Enum eProductCategoryLevel As Integer
    MainCategory = 0
    SubCategory = 1
    Section = 2
End Enum

Public Enum eProductCarRestriction As Integer
    None = 0
    Engine = 1
    EngineVersion = 2
    CylinderType = 3
    Aspiration = 4
    Transmission = 5
    Wheels = 6
    Doors = 7
    BodyType = 8
    BedType = 9
    BrakeABS = 10
    BrakeType = 11
    Climate = 12
    Navigation = 13
    Radio = 14
    InteriorOptions = 15
    ExteriorOptions = 16
    EngineOptions = 17
    SubModels = 18
    HeatedSeats = 19
    Sunroof = 20
End Enum

''' <summary>
''' Values are sparse (4 to 7, 12 and 200) and are not bit flags; All is 200, a separate value
''' rather than a combination of the others. Iterate with [Enum].GetValues, not a numeric range.
''' </summary>
Public Enum eProdModelType As Integer
    None = 0
    Unknown = 4
    Car = 5
    Truck = 6
    Van = 7
    MediumDuty = 12
    All = 200
End Enum

''' <summary>
''' Four levels are ranked by number: IdOnly 0, JustMe 1, UpdatedOnly 2 and Full 3. A test such as
''' level &gt;= UpdatedOnly is therefore true for UpdatedOnly, Full and all their aliases. An unset
''' field is IdOnly.
''' </summary>
Public Enum eDetailLevel As Byte
    IdOnly = 0
    JustMe = 1
    UpdatedOnly = 2
    Full = 3
    ' Names the other parts use for the same four levels
    NameOnly = IdOnly
    NamesOnly = IdOnly
    CascadingLookupsOnly = IdOnly
    Minimal = JustMe
    Minimum = JustMe
    BareMinimum = JustMe
    NoSubObjects = JustMe
    ''' <summary>
    ''' Header here is 1 in this type and is unrelated to eLayoutPluginSettingType.Header, which is
    ''' 2.
    ''' </summary>
    Header = JustMe
    MetaData = JustMe
    [Partial] = JustMe
    Modified = UpdatedOnly
    Dirty = UpdatedOnly
    DirtyOnly = UpdatedOnly
    dirty_only = UpdatedOnly
    Changes = UpdatedOnly
    Updates = UpdatedOnly
    OnlyChanged = UpdatedOnly
    ''' <summary>
    ''' HostToClient and Simple map to UpdatedOnly (2), not to Full.
    ''' </summary>
    HostToClient = UpdatedOnly
    Simple = UpdatedOnly
    Complete = Full
    AllData = Full
    FullDetailSwitch = Full
    FullWithCascadingLookups = Full
End Enum

Public Enum eOrderInvoiceType As Integer
    General = 0
    PackingSlip = 1
    InternationalForm = 2
    Invoice = 3
End Enum

Public Enum eOrderInvoiceFormat As Integer
    HTML = 0
    PDF = 1
End Enum

Public Enum eOrderInvoiceTypeDetails As Integer
    None = 0
    Gift = 1
    CommercialSample = 2
    Merchandise = 3
    Documents = 4
    ReturnedGoods = 5
End Enum

Public Enum eMobileHeaderType As Integer
    Auto = 0
    HomePage = 1
    CustomText = 2
    Logo = 3
End Enum

''' <summary>
''' Append is 0 and therefore the default when no import mode is chosen.
''' </summary>
Public Enum eStockImportType As Integer
    Append = 0
    OverwriteExisting = 1
    OverwriteAll = 2
End Enum

Public Enum eStockAlertType As Integer
    Unknown = 0
    Fixed = 1
    Variable = 2
End Enum

Public Enum eEmailObjectType As Byte
    None = 0
    Address = 1
    Subject = 2
    Body = 3
    ''' <summary>
    ''' EmailAddress and EmailBody are aliases of Address 1 and Body 3.
    ''' </summary>
    EmailAddress = Address
    EmailBody = Body
End Enum

Public Enum eSupplierInvoiceFileType As Byte
    None = 0
    CSV = 1
    XML = 2
End Enum

Public Enum eSupplierType As Integer
    None = 0
    DropShipper = 1
    Warehouse = 2
    ShippingCarrier = 3
    ServiceProvider = 4
End Enum

Public Enum eSurplusType As Integer
    None = 0
    Positive = 1
    Negative = 2
End Enum

Public Enum eProjectProgressMeasure As Integer
    None = 0
    Stages = 1
    Tasks = 2
End Enum

''' <summary>
''' Colour values rise from Green 1 to Red 3, the reverse of eMailMessageColor, where Red is 1 and
''' Green is 3. Colours therefore cannot be converted between the two types by number.
''' </summary>
Public Enum eProjectStatus As Integer
    None = 0
    Green = 1
    Orange = 2
    Red = 3
End Enum

Public Enum eProjectUpdateSatus As Integer
    None = 0
    Daily = 1
    Weekly = 2
    Monthly = 3
End Enum


Public Enum eProjectState As Integer
    None = 0
    Active = 1
    Cancellled = 2
    Completed = 3
    Hold = 4
End Enum

Public Enum eIssueStatus As Byte
    None = 0
    WaitingReview = 1
    WaitingClient = 2
    WaitingResolution = 3
    Closed = 4
End Enum

''' <summary>
''' Ranked from School 1 to PhD 6, so size comparisons follow the listed order.
''' </summary>
Public Enum eEducation As Byte
    None = 0
    School = 1
    HighSchool = 2
    College = 3
    Bachelor = 4
    Master = 5
    PhD = 6
End Enum

Public Enum eMaritalStatus As Byte
    None = 0
    Singe = 1
    Married = 2
    Divorced = 3
End Enum

Public Enum eGender As Byte
    None = 0
    Male = 1
    Female = 2
End Enum

Public Enum eEmailTemplateType As Integer
    None = 0
    Backorders = 1
    OrderApplicable = 2
End Enum

Public Enum eTrackingGoalProvider As Integer
    None = 0
    Google = 1
End Enum

''' <summary>
''' Blank lines group the values: amounts 1 to 3, prices 4 and 5, fixed domestic shipping 6 to 9,
''' free shipping 10 to 12, and international 13 and 14. FreeGroundShipping is 3, while the other
''' free-shipping kinds are 10 to 12 and 14, so a numeric range test for free shipping must list 3
''' separately.
''' </summary>
Public Enum eDiscountType As Integer
    None = 0
    Dollars = 1
    Percent = 2
    FreeGroundShipping = 3

    FixedPrice = 4
    FreePrice = 5

    FixedGroundShipping = 6
    Fixed3dayShipping = 7
    Fixed2dayShipping = 8
    FixedNextDayShipping = 9

    Free3dayShipping = 10
    Free2dayShipping = 11
    FreeNextdayShipping = 12

    FixedInternationShipping = 13
    FreeInternationalShipping = 14
End Enum

Public Enum eEbayBuyNowPriceRule As Integer
    None = 0
    IncreaseBuyNowPrice = 1
    DecreaseItemPrice = 2
End Enum

''' <summary>
''' Index_Follow is 0 and therefore the default. Each name lists the robots directives it stands
''' for, joined by underscores.
''' </summary>
Public Enum eProductCrawlerRule As Integer
    Index_Follow = 0
    NoIndex_NoFollow_NoArchive = 1
    NoIndex_Follow_NoArchive = 2
    Index_Follow_NoArchive = 3
End Enum

Public Enum eProductPriceType As Integer
    None = 0
    MSRP = 1
    Jobber = 2
    WebPrice = 3
    Cost = 4
End Enum

Public Enum eProductPriceControlTarget As Integer
    None = 0
    LowestPrice = 1
    HighestPrice = 2
    MatchCompetitor = 3
End Enum


''' <summary>
''' MatchCompetitor is 1 here but 3 in eProductPriceControlTarget, so that name must not be
''' converted between the two types by number.
''' </summary>
Public Enum eProductPriceControlPrice As Integer
    None = 0
    MatchCompetitor = 1
    PercentOffCompetitor = 2
    PercentIncreaseCompetitor = 3
    DollarOffCompetitor = 4
    DollarIncreaseCompetitor = 5
    RoundCompetitor = 6
    RoundPennyOffCompetitor = 7
    Round5PennyOffCompetitor = 8
End Enum

Public Enum ePopularSearchType As Integer
    All = 0
    Custom = 1
    Visitor = 2
    VisitorAll = 3
End Enum

Public Enum eDocumentType As Integer
    Unknown = 0
    PDF = 1
    Excel = 2
    Word = 3
    Image = 4
    Video = 5
    Text = 6
    XML = 7
    HTML = 8
End Enum

Public Enum eSubmissionURLType As Integer
    All = 0
    NotSubmitted = 1
    Submitted = 2
End Enum

''' <summary>
''' A three-state switch in which NotSet 0 is the default and means neither True nor False, so any
''' conversion to Boolean must handle it separately.
''' </summary>
Public Enum eSetFlag As Byte
    NotSet = 0
    SetTrue = 1
    SetFalse = 2
End Enum

''' <summary>
''' Follows the same three-state pattern as eSetFlag but is Integer-backed; NotDefined 0 is the
''' default.
''' </summary>
Public Enum eRefreshFlag As Integer
    NotDefined = 0
    RefreshNeeded = 1
    RefreshNotNeeded = 2
End Enum

Public Enum eShipmentType As Byte
    None = 0
    Dynamic = 1
    DynamicFree = 2
    Flat = 3
    FlatFree = 4
    FlatOverride = 5
    Custom = 6
End Enum

''' <summary>
''' NotAllowed is 0, so a rule that was never set reads as not allowed.
''' </summary>
Public Enum eShippingAddressRule As Byte
    NotAllowed = 0
    Allowed = 1
    CreditCardControlled = 2
End Enum

''' <summary>
''' Integer and Decimal are VB type keywords, so those members are bracketed.
''' </summary>
Public Enum eDataType As Integer
    None = 0
    Text = 1
    [Integer] = 2
    [Decimal] = 3
    URL = 4
    YesNo = 5
    LongText = 6
    DateTime = 7
End Enum

Public Enum eDatamapColumnType As Integer
    None = 0
    Product = 1
    [Option] = 2
    Vehicle = 3
    PlaceHolder = 4
    Application = 5
    Wheel = 6
    Tire = 7
End Enum

Public Enum eDatamapConversion As Integer
    None = 0
    TitleCase = 1
    SentenseCase = 2
    LookupDefault = 3
End Enum


''' <summary>
''' TopBottom is 0 and therefore the default position.
''' </summary>
Public Enum eFilterPosition As Byte
    TopBottom = 0
    Top = 1
    Bottom = 2
    Hide = 3
    Side = 4
End Enum

Public Enum eGoogleAdsType As Integer
    None = 0
    Light = 1
    Heavy = 2
End Enum

Public Enum eMarketingResearchTransfer As Byte
    None = 0
    Copy = 1
    Move = 2
End Enum

Public Enum eCustomerSearchMode As Byte
    None = 0
    All = 1
    BrandActive = 2
    BrandExpired = 3
    BrandNew = 4
End Enum


Public Enum eCustomerSelectionType As Byte
    None = 0
    Search = 1
    Customer = 2
    Vehicle = 3
    Wheel = 4
    Tire = 5
End Enum

Public Enum eProductSearchMode As Byte
    None = 0
    Regular = 1
    AllProducts = 2
    NewProducts = 3
    FeaturedProducts = 4
End Enum


Public Enum eProductSearchRule As Integer
    Inherit = 0
    Search = 1
    DoNotSearch = 2
End Enum

Public Enum eMSRPRelation As Integer
    None = 0
    IncreaseByPercent = 1
    DecreaseByPercent = 2
    IncreaseByDollar = 3
    DecreaseByDollar = 4
End Enum

Public Enum eMeasureUnit As Integer
    None = 0
    Inch = 1
    Cm = 2
End Enum

Public Enum eSubscriptionFinalPrice As Integer
    None = 0
    CurrentPeriod = 1
    MultiPeriod = 2
    DailyRate = 3
End Enum

Public Enum eCheckoutRotator As Integer
    None = 0
    Way1 = 1
    Way2 = 2
End Enum


Public Enum eThemeDropDownStyle As Integer
    Metro = 0
    Black = 1
    Forest = 2
    Hay = 3
    Office2007 = 4
    Simple = 5
    Outlook = 6
    Sunset = 7
    Teleric = 8
    Vista = 9
    Web20 = 10
    WebBlue = 11
End Enum

Public Enum eThemeCSSType As Integer
    None = 0
    Color = 1
    BorderStyle = 2
    PixelNumber = 3
    Image = 4
    Text = 5
    Font = 6
End Enum


Public Enum eSiteButtonTarget As Integer
    DivPopup = 0
    NewWindow = 1
    CurrentWindow = 2
    Redirect = 3
End Enum

Public Enum eSiteButtonMenuType As Integer
    None = 0
    List = 1
    Bullets = 2
    ListWithImage = 3
    Separator = 4
End Enum

Public Enum eSiteButtonType As Integer
    None = 0
    ClickButton = 1
    ClickAndMenuButton = 2
    HTMLButton = 3
End Enum

Public Enum eSitemapItemType As Integer
    None = 0
    ProductCategory = 1
    Product = 2
    ArticleCategory = 3
    Article = 4
    General = 5
    ProductBrand = 6
    ProductReview = 7
End Enum

Public Enum eSocialMedia As Integer
    None = 0
    Facebook = 1
    Google = 2
    Tweeter = 3
End Enum

''' <summary>
''' RealQty is 0 and therefore the default view.
''' </summary>
Public Enum eProductLiveInventoryView As Integer
    RealQty = 0
    InOut = 1
    Hide = 2
End Enum

Public Enum eRelatedProductView As Integer
    None = 0
    Bottom = 1
    Top = 2
End Enum


Public Enum eProductAffiliate As Integer
    None = 0
    Amazon = 1
    eBay = 2
    Other = 3
    AmazonDirect = 4
End Enum

Public Enum eTrackingGoalPage As Integer
    None = 0
    Registration = 1
    Checkout = 2
End Enum

Public Enum eTrackingGoalPrefill As Integer
    None = 0
    OrderGrandTotal = 1
    OrderProfit = 2
    OrderSubTotal = 3
End Enum

''' <summary>
''' ShoppingCart is 0 and the default. None is 3, so a product with no rule set still reads as
''' ShoppingCart.
''' </summary>
Public Enum eProductCheckoutRule As Integer
    ShoppingCart = 0
    ShoppingCartAndPriceMatch = 1
    Quote = 2
    None = 3
    CustomCart = 4
    CustomQuote = 5
    ShoppingCartHidePrice = 6
    AutoQuote = 7
    WishlistOnly = 8
End Enum

Public Enum eDataCustomFieldType As Integer
    None = 0
    TextField = 1
    SelectOne = 2
    SelectMany = 3
End Enum

Public Enum eDatafeedSharing As Integer
    None = 0
    SingleParty = 1
    Unlimitted = 2
    OneTime = 3
End Enum

Public Enum eDatafeedRule As Integer
    None = 0
    All = 1
    Copy = 2
    DontCopy = 3
End Enum

Public Enum eAppCommandName As Integer
    None = 0
    DiscountsDoubleDialDiscountNumber = 1
    DiscountsHideDiscountPricing = 2
    SearchSortCriteria = 3
End Enum

Public Enum eAppCommandGroup As Integer
    None = 0
    Discounts = 1
    Search = 2
End Enum

''' <summary>
''' Five distinct values exist, 0 to 4. General shares 0 with None, and Email and Outgoing share 1
''' with InitialMessage, so ToString of 1 may return any of those three names.
''' </summary>
Public Enum eMailMessageType As Byte
    None = 0
    InitialMessage = 1
    Reply = 2
    Forward = 3
    Incoming = 4
    General = None
    Email = InitialMessage
    Outgoing = InitialMessage
    ReplyTo = Reply
    OutgoingForwarded = Forward
End Enum

Public Enum eMailMessageSearchType As Byte
    None = 0
    Incoming = 1
    OutgoingAll = 2
    OutgoingReadyToSend = 3
    OutgoingSentSuccessfully = 4
    OutgoingSentWithError = 5
    Draft = 6
    Junk = 7
    Trash = 8
    ''' <summary>
    ''' The folder-style names are aliases of the search values 1 to 8; for example, History is
    ''' OutgoingSentSuccessfully (4).
    ''' </summary>
    Inbox = Incoming
    Sent = OutgoingAll
    Outbox = OutgoingReadyToSend
    History = OutgoingSentSuccessfully
    OutboxErrors = OutgoingSentWithError
    Drafts = Draft
    JunkMail = Junk
End Enum

Public Enum eResponseType As Integer
    None = 0
    URL = 1
    HTML = 2
End Enum

''' <summary>
''' There is no zero member and values start at 1, so an unassigned field holds 0, which has no
''' name.
''' </summary>
Public Enum eUserActivityAction As Integer
    Keyboard = 1
    Mouse = 2
End Enum

''' <summary>
''' Values 1 to 27 are contiguous. The blank lines set off the RMA notices 13 to 18 and the pair 26
''' and 27, but that grouping is only in the layout; the numbers carry no separate ranges.
''' </summary>
Public Enum eEmailNotification As Integer
    None = 0
    SuccessfulOrder = 1
    EmailReceivedConfirmation = 2
    ShippingNotice = 3
    CancelledOrder = 4
    PayPalAddressConfirmation = 5
    DomesticAVSSignature = 6
    BackorderNotification = 7
    AuthorizationForm = 8
    RefundConfirmation = 9
    RegistrationApproval = 10
    RegistrationRejection = 11
    CallForApproval = 12

    RMAApproval = 13
    RMAFollowup = 14
    RMAReceiveConfirmation = 15
    RMARejection = 16
    RMACreditMemoRequest = 17
    RMATrackingFollowup = 18

    SupplierTrackingRequest = 19
    PasswordReset = 20
    SubscriptionSuccess = 21
    SubscriptionCancel = 22
    SubscriptionDecline = 23
    SubscriptionOvercharge = 24
    OrderReviewRequest = 25

    SEORankReport = 26
    RecurringOrderItemAdded = 27
End Enum

End Namespace
