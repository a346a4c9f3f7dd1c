' Declares the contracts the rest of the program codes against for visitor tracking, traffic
' sources and goals, UPS shipment tracking, back-office users with their menus, login hours,
' payroll and notes, tutorials, website plugins, warehouses and carrier services. Most list types
' share one shape: Count, Item lookups overloaded by key type, Load, Save, GetList, IsDirty and a
' New factory, while their items carry a Parent link back to the owning list or user. Several item
' types pair WriteTo with ReadFrom over BinaryWriter and BinaryReader streams. Option Strict On
' forbids implicit narrowing and late binding, which also decides which Item overload a call binds
' to.
Option Strict On
Option Explicit On
Imports BELRAVEL.DataAccess
Imports System.Globalization
Imports System.Web
#Region " Interfaces "
#Region " Website Visitor "
''' <summary>
''' Campaign collection with change tracking: IsDirty and Save sit beside Load, NewCampaign is the
''' factory for items, GetSummary returns a DataSet, and Clone hands back a second
''' IVisitorCampaignList.
''' </summary>
Public Interface IVisitorCampaignList

    Function Count() As Long
    Function GetList() As System.Collections.ArrayList
    Function Load() As Boolean
    Function GetSummary() As DataSet
    ReadOnly Property IsDirty() As Boolean
    Function Save() As Boolean
    ''' <summary>
    ''' The two Item overloads differ only by key type, so the argument decides: Item(12) looks up
    ''' by Integer ID and Item("12") by Name, because Option Strict never converts a String to
    ''' Integer implicitly.
    ''' </summary>
    Function Item(ByVal ID As Integer) As IVisitorCampaign
    Function Item(ByVal Name As String) As IVisitorCampaign
    Function NewCampaign() As IVisitorCampaign
    Function Clone() As IVisitorCampaignList

End Interface
''' <summary>
''' DeleteDate and IsLocked are read-only, so a campaign's lock and delete state cannot be assigned
''' through this interface, while ExpireDate, MapContacts and CreateContacts can.
''' </summary>
Public Interface IVisitorCampaign

    Property ID() As Integer
    Property Name() As String
    Property TagCampaign() As String
    Property TagPosition() As String
    Property TagCreative() As String
    Property TagNetwork() As String
    Property TagMatchType() As String
    Property TagKeyword() As String
    Property TagCustom1() As String
    Property TagCustom2() As String
    Property Parent() As IVisitorCampaignList
    ReadOnly Property DeleteDate() As Date
    ReadOnly Property IsLocked() As Boolean
    Property ExpireDate() As Date
    Property MapContacts() As Boolean
    Property CreateContacts() As Boolean
    Property Referer() As String
    ''' <summary>
    ''' The Active flags cover Position, Creative, Network, MatchType, Keyword, Custom1 and Custom2
    ''' but not TagCampaign, so code that walks the tags together has to treat TagCampaign on its
    ''' own.
    ''' </summary>
    ReadOnly Property TagPositionActive() As Boolean
    ReadOnly Property TagCreativeActive() As Boolean
    ReadOnly Property TagNetworkActive() As Boolean
    ReadOnly Property TagMatchTypeActive() As Boolean
    ReadOnly Property TagKeywordActive() As Boolean
    ReadOnly Property TagCustom1Active() As Boolean
    ReadOnly Property TagCustom2Active() As Boolean
End Interface
Public Interface IBrowserString

    Property BrowserType() As eBrowser
    Property Version() As String

End Interface
''' <summary>
''' Raw visit facts such as IPAddress, BrowserString, CameFrom, DT and LandingPage are settable,
''' while Keywords, Referer, Browser, Country and PostalCode are read-only and must be supplied by
''' the implementing class.
''' </summary>
Public Interface IVisitor

    Property SessionID() As String
    Property IPAddress() As String
    Property BrowserString() As String
    Property CameFrom() As String
    ReadOnly Property Keywords() As String
    Property DT() As Date
    Property LandingPage() As String
    ReadOnly Property Referer() As eReferer
    ReadOnly Property Browser() As eBrowser
    ReadOnly Property Country() As String
    ReadOnly Property PostalCode() As String
    ''' <summary>
    ''' Options is a NameValueCollection, whose keys compare case-insensitively by default and which
    ''' returns several values stored under one key as a single comma-separated string when read by
    ''' key.
    ''' </summary>
    Function AddPageHit(ByVal Page As eWebsitePage, ByVal Options As System.Collections.Specialized.NameValueCollection) As Boolean
    ReadOnly Property PageHits() As IWebpageHit()

End Interface
Public Interface IWebpageHit

    Property ID() As Integer
    Property Parent() As IVisitor
    Property Page() As eWebsitePage
    Property HitDate() As Date
    ''' <summary>
    ''' Options is a parameterised property: hit.Options("src") reads and hit.Options("src") = value
    ''' writes the String stored under that key.
    ''' </summary>
    Property Options(ByVal Key As String) As String

End Interface
#End Region
#Region " Visitor Tracking Goals "
''' <summary>
''' Goals are looked up by a Long id or by page; Delete takes the goal object itself, so a caller
''' needs the instance from Item or GetList rather than just its id.
''' </summary>
Public Interface ITrackingGoalList

    Function Count() As Long
    ''' <summary>
    ''' With overloads on Long and eTrackingGoalPage, Item(5) passes an Integer that widens to Long
    ''' and so looks up by id, since converting an Integer to an enum is narrowing and Option Strict
    ''' disallows it; pass an eTrackingGoalPage value to look up by page.
    ''' </summary>
    ReadOnly Property Item(ByVal id As Long) As ITrackingGoal
    ReadOnly Property Item(ByVal Page As eTrackingGoalPage) As ITrackingGoal
    Function Save() As Boolean
    Function Load() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewGoal() As ITrackingGoal
    Function Delete(ByVal Goal As ITrackingGoal) As Boolean

End Interface
#End Region
#Region "Traffic sources"
Public Interface ITrafficSourceList

    Function Count() As Long
    ''' <summary>
    ''' Item("Organic") resolves to the Name overload and Item(source.ID) to the Long overload,
    ''' because ITrafficSource.ID is an Integer that widens to Long without a cast.
    ''' </summary>
    ReadOnly Property Item(ByVal Name As String) As ITrafficSource
    ReadOnly Property Item(ByVal id As Long) As ITrafficSource
    Function Save() As Boolean
    Function Load() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewSource() As ITrafficSource
    Function Delete(ByVal Source As ITrafficSource) As Boolean

End Interface
Public Interface ITrafficSource

    Property ID() As Integer
    Property Name() As String
    Property Parent() As ITrafficSourceList

End Interface
#End Region
#Region " Country List "
#End Region
#Region " Carriers "
''' <summary>
''' Splits a delivery address into StreetNr, StreetDir, StreetName and Zip next to the TrackingCode;
''' StreetNr is an Integer, so a house number containing letters cannot be held in it.
''' </summary>
Public Interface ICarrierTrackingUrl

    Property StreetNr() As Integer
    Property StreetDir() As String
    Property StreetName() As String
    Property Zip() As String
    Property TrackingCode() As String
    Property Parent() As ICarrier

End Interface
#End Region
#Region " UPS Tracking "
''' <summary>
''' Every field except PackageIndex is a String, including ShipDate, TotalWeight and PackageCount,
''' so callers parse them before any date or numeric work. DetailsList is the only settable member
''' and links the package to its scan events.
''' </summary>
Public Interface IUPSTrackEvent

    ReadOnly Property Location() As String
    ReadOnly Property MasterTrackingNumber() As String
    ReadOnly Property TotalWeight() As String
    ReadOnly Property PackageCount() As String
    ReadOnly Property RecipientCountry() As String
    ReadOnly Property RecipientState() As String
    ReadOnly Property RecipientCity() As String
    ReadOnly Property RecipientZip() As String
    ReadOnly Property RecipientAddress2() As String
    ReadOnly Property SenderZip() As String
    ReadOnly Property SenderCountry() As String
    ReadOnly Property SenderState() As String
    ReadOnly Property ShipDate() As String
    ReadOnly Property ShipmentReference() As String
    ReadOnly Property SenderCity() As String
    ReadOnly Property SenderAddress2() As String
    ReadOnly Property RecipientAddress1() As String
    ReadOnly Property ShipperAccountNumber() As String
    ReadOnly Property ServiceTypeDescription() As String
    ReadOnly Property SenderAddress1() As String
    ReadOnly Property PackageTrackingNumber() As String
    ReadOnly Property PackageIndex() As Integer
    Property DetailsList() As IUPSTrackDetailsList

End Interface
Public Interface IUPSTrackDetailsList

    Function Count() As Long
    ''' <summary>
    ''' Item is keyed by an IUPSTrackEventDetails instance rather than by index or name, so a lookup
    ''' needs an existing details object; Parent links back to the owning IUPSTrackEvent.
    ''' </summary>
    ReadOnly Property Item(ByVal Details As IUPSTrackEventDetails) As IUPSTrackEventDetails
    Property Parent() As IUPSTrackEvent
    Function Save() As Boolean
    Function GetList() As ArrayList
    Function Load() As Boolean

End Interface
Public Interface IUPSTrackEventDetails

    ReadOnly Property DeliveryStatus() As String
    ''' <summary>
    ''' Dt and Time are separate Strings, so building a DateTime means combining and parsing both;
    ''' PackageID is the only non-String member.
    ''' </summary>
    ReadOnly Property Dt() As String
    ReadOnly Property Time() As String
    ReadOnly Property City() As String
    ReadOnly Property State() As String
    ReadOnly Property Zip() As String
    ReadOnly Property PackageID() As Integer
    ReadOnly Property Country() As String
    ReadOnly Property Location() As String

End Interface
#End Region
#Region " User "
''' <summary>
''' Unlike the other lists in this file, Load and LoadActive return an ArrayList instead of a
''' Boolean success flag, and Validate likewise returns an ArrayList.
''' </summary>
Public Interface IUserList

    Function GetActivity(ByVal UserID As Integer, ByVal FromDt As Date, ByVal ToDt As Date, ByVal Details As Boolean) As DataSet
    Function Count() As Long
    ReadOnly Property Item(ByVal name As String) As IUser
    ReadOnly Property Item(ByVal id As Long) As IUser
    ''' <summary>
    ''' InvalidItem takes an Integer id, a username and a Create flag, while the Item lookups take a
    ''' Long id or a name.
    ''' </summary>
    ReadOnly Property InvalidItem(ByVal id As Integer, ByVal username As String, ByVal Create As Boolean) As IUser
    Function Load() As ArrayList
    Function LoadActive() As ArrayList
    Function Save() As Boolean
    Function GetList() As ArrayList
    ''' <summary>
    ''' Overloads the parameterless GetList with an eStatus argument named OmitStatus.
    ''' </summary>
    Function GetList(ByVal OmitStatus As eStatus) As ArrayList
    Function NewUser() As IUser
    ReadOnly Property IsDirty() As Boolean
    Function Validate() As ArrayList
    Function RemoveByID(ByVal ID As Integer) As Boolean
    Function GetActivityPrograms() As DataSet
    ''' <summary>
    ''' Takes each program field as a separate argument and returns an Integer, where Save returns
    ''' only a Boolean.
    ''' </summary>
    Function SaveUserActivityProgram(ByVal ID As Integer, ByVal Name As String, ByVal exeName As String, ByVal groupID As Integer, ByVal groupID2 As Integer, ByVal defaultScore As Integer) As Integer

End Interface
''' <summary>
''' IComparable means implementations supply CompareTo(Object), which ArrayList.Sort uses when
''' ordering users, for example the ArrayList returned by IUserList.GetList.
''' </summary>
Public Interface IUser
    Inherits ISimpleUser, ISingleBaseValidator, IComparable

    ''' <summary>
    ''' The four Login overloads add one Boolean at a time, CheckUserOnly, then
    ''' ClearPreviousSessions, then IgnorePassword, and each returns an IUserAccessLevel.
    ''' </summary>
    Overloads Function Login() As IUserAccessLevel
    Overloads Function Login(ByVal CheckUserOnly As Boolean) As IUserAccessLevel
    Overloads Function Login(ByVal CheckUserOnly As Boolean, ByVal ClearPreviousSessions As Boolean) As IUserAccessLevel
    Overloads Function Login(ByVal CheckUserOnly As Boolean, ByVal ClearPreviousSessions As Boolean, ByVal IgnorePassword As Boolean) As IUserAccessLevel
    Overloads Function Logoff() As Boolean
    Overloads Function Logoff(ByVal VisitedScreens As String) As Boolean
    ReadOnly Property IsLoggedin() As Boolean
    Function LoadStartupInfo() As Boolean
    Function LoadPayrollHistory(ByVal PayrollType As eBackOfficePayrollType, ByVal StartDate As Date, ByVal EndDate As Date) As IUserPayrollList
    ReadOnly Property PayrollHistory() As IUserPayrollList
    ReadOnly Property LoginHistory() As IUserLoginHistoryList
    Property LoginAccess() As IUserLoginAccess
    ReadOnly Property FollowupFolders() As IFollowupFolderList
    ''' <summary>
    ''' Collections such as FollowupFolders, Followups, AssignedWebsites, AssignedReports and
    ''' PersonalTasks each come with a read-only IsXLoaded Boolean, so a caller can test that flag
    ''' without reading the collection property.
    ''' </summary>
    ReadOnly Property IsFollowupFoldersLoaded() As Boolean
    ReadOnly Property Followups() As IFollowupList
    ReadOnly Property IsFollowupsLoaded() As Boolean
    ReadOnly Property LoginAttemptsAllowed() As Integer
    ReadOnly Property UsernameValidated() As Boolean
    ReadOnly Property PasswordValidated() As Boolean
    Property TempPasswordChanged() As Boolean
    ReadOnly Property IsUsernameChangeAllowed() As Boolean
    Function GetArticleCategories() As IArticleCategoryList
    Sub ResetArticleCategories()
    ReadOnly Property CannedMessages() As ICannedMessageCatList
    Sub ResetCannendMessages()
#Region " User Properties "
    Property AccessLevel() As IUserAccessLevel
    Property Salary() As IUserSalary
    Property Password() As String
    Property PrevPassword() As String
    Property Fname() As String
    Property Lname() As String
    Property Mname() As String
    Property SSN() As String
    Property Address() As String
    Property City() As String
    Property State() As String
    Property Zip() As String
    Property CountryCode() As String
    Property Phone1() As String
    Property Phone2() As String
    Property Email() As String
    Property EmailSignature() As String
    Property WorkPhone() As String
    Property WorkExtension() As String
    Property DOB() As String
    Property Skype() As String
    ''' <summary>
    ''' StrengthRaw and MyerbriggsRaw are the String forms next to the keyed Strengths and
    ''' Myerbriggs properties.
    ''' </summary>
    Property StrengthRaw() As String
    Property MyerbriggsRaw() As String
    ''' <summary>
    ''' Declared Default, so user(3) means user.Strengths(3); VB only allows a parameterised
    ''' property to be default. Myerbriggs is keyed by a String and is not default, so it must be
    ''' named.
    ''' </summary>
    Default Property Strengths(ByVal ID As Integer) As IListItem
    Property Myerbriggs(ByVal ID As String) As IListItem
    Property Type() As eUserType
    Property Hired() As Date
    Property Holidays() As Integer
    Property SickDays() As Integer
    Property PaymentType() As eUserPaymentType
    Property PaymentEmail() As String
    Property PaymentSchedule() As ePaymentSchedule
    Property FlatRateWeekly() As Single
    Property FlatRateMonthly() As Single
    Property WeeklyCap() As Integer
    Property FlatRaisePercent() As Single
    Property FlatRaiseDollar() As Single
    Property BreakMins() As Integer
    Property Active() As Boolean
    Property CreateDt() As Date
    Property LastLoginDate() As Date
    ''' <summary>
    ''' Culture is a CultureInfo, so text for this user can be formatted with it, for example
    ''' someDate.ToString("d", user.Culture).
    ''' </summary>
    Property Culture() As CultureInfo
    Property Parent() As IUserList
    ReadOnly Property LoginSessionID() As String
    Property SecretQuestion() As String
    Property SecretAnswer() As String
    Property Department() As IDepartment
    Property TakeScreenshots() As Boolean
    Property ScreenShotinterval() As Integer
    ReadOnly Property Mailboxes() As IMailboxList
    ReadOnly Property AvailableMenus() As IUserMenuList
    ReadOnly Property AvailableMenusFlat() As IUserMenuList
    ReadOnly Property SelectedMenus() As IUserMenuList
    Sub ResetMenu()
    ReadOnly Property SelectedMenusFlat() As IUserMenuList
    ReadOnly Property ToolbarsMenus() As IUserMenuList
    ReadOnly Property IsSelectedMenuLoaded() As Boolean
    ReadOnly Property AssignedWebsites() As ArrayList
    ReadOnly Property NotAssignedWebsites() As ArrayList
    Property ActiveWebiste() As IWebsite
    ReadOnly Property IsAssignedWebsitesLoaded() As Boolean
    ReadOnly Property AssignedReports() As ArrayList
    ReadOnly Property NotAssignedReports() As ArrayList
    ReadOnly Property IsAssignedReportsLoaded() As Boolean
    ReadOnly Property AssingedSuppliers() As ISupplierList
    ReadOnly Property NotAssignedSuppliers() As ISupplierList
    ReadOnly Property IsAssignedSuppliersLoaded() As Boolean
    ReadOnly Property AvailableArticleCategories() As IArticleCategoryList
    ReadOnly Property AssignedArticleCategories() As IArticleCategoryList
    ReadOnly Property IsAssignedArticleCategoriesLoaded() As Boolean
    ReadOnly Property AssignedTasks() As IAssignedTaskList
    ReadOnly Property IsAssignedTasksLoaded() As Boolean
    ReadOnly Property PersonalTaskFolders() As IFollowupFolderList
    ReadOnly Property IsPersonalTaskFoldersLoaded() As Boolean
    ReadOnly Property PersonalTasks() As IPersonalTaskList
    ReadOnly Property IsPersonalTasksLoaded() As Boolean
    ''' <summary>
    ''' A read-only property with a Date parameter returning an array, so each call with a different
    ''' Dt yields its own IScreenshot().
    ''' </summary>
    ReadOnly Property Screenshots(ByVal Dt As Date) As IScreenshot()
#End Region
    ReadOnly Property DaysWorked() As Integer
    ReadOnly Property HoursWorked() As Integer
    Function Clone() As IUser
    Function GetStockHistory() As IStockHistoryList
    Property Announcements() As IAnnouncementList
    Function GetInternalAnnouncements() As IAnnouncementList
    Function GetSuppliers() As ISupplierList
    Function CreateScreenshot(ByVal data As List(Of String), ByVal DataOnly As Boolean) As Boolean
    ''' <summary>
    ''' GetNotes has three overloads, taking a date range, an Integer OrderID or an IOrder.
    ''' </summary>
    Overloads Function GetNotes(ByVal StartDt As Date, ByVal EndDt As Date) As INoteList
    Overloads Function GetNotes(ByVal OrderID As Integer) As INoteList
    Overloads Function GetNotes(ByVal Order As IOrder) As INoteList
    Function GetBreaks(ByVal Day As Date) As IUserBreakList
    Function GetSalaryHistory() As IUserSalaryList
    ReadOnly Property IsVirtualUser() As Boolean
    ReadOnly Property Account() As IAccount
    Property TaskAssigner() As Boolean
    ReadOnly Property PerformanceReviews() As List(Of IPerformanceReview)
    Function NewPerformanceReview() As IPerformanceReview
    Function PerformanceReview(ByVal ID As Integer) As IPerformanceReview
    Property Tag() As Object
    Function UserNotes() As List(Of IUserNote)
    Function Note(ByVal ID As Integer) As IUserNote
    Function NewNote() As IUserNote
    Property AllowScreenshots() As Boolean
    Property AllowCancelOrder() As Boolean
    Property AllowStoreCredit() As Boolean
End Interface
''' <summary>
''' Adds one Integer ClassVersion to IUser; code holding only an IUser reference must cast to
''' IUserExt or test TypeOf before it can read it.
''' </summary>
Public Interface IUserExt
    Inherits IUser

    Property ClassVersion() As Integer

End Interface
''' <summary>
''' Payroll entries for a user: Load takes UserID, StartDate and EndDate, Item offers lookup by name
''' or Long id, and NewPayroll creates entries.
''' </summary>
Public Interface IUserPayrollList

    Function Count() As Long
    ReadOnly Property Item(ByVal name As String) As IUserPayroll
    ReadOnly Property Item(ByVal id As Long) As IUserPayroll
    Property Parent() As IUser
    Function Load(ByVal UserID As Integer, ByVal StartDate As Date, ByVal EndDate As Date) As Boolean
    Function Delete(ByVal payroll As IUserPayroll) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewPayroll() As IUserPayroll

End Interface
''' <summary>
''' Allowed login hours as a start and end DateTime per weekday, reachable both through fourteen
''' named properties and through the Day-keyed Get and Set methods.
''' </summary>
Public Interface IUserLoginAccess
    Inherits ISingleBase

    Property SundayStartTime() As DateTime
    Property SundayEndTime() As DateTime
    Property MondayStartTime() As DateTime
    Property MondayEndTime() As DateTime
    Property TuesdayStartTime() As DateTime
    Property TuesdayEndTime() As DateTime
    Property WednesdayStartTime() As DateTime
    Property WednesdayEndTime() As DateTime
    Property ThursdayStartTime() As DateTime
    Property ThursdayEndTime() As DateTime
    Property FridayStartTime() As DateTime
    Property FridayEndTime() As DateTime
    Property SaturdayStartTime() As DateTime
    Property SaturdayEndTime() As DateTime
    ''' <summary>
    ''' Day is System.Windows.Forms.Day, whose members are Monday through Sunday plus Default, so
    ''' Day.Default is also a legal argument; GetStartTime and GetEndTime return Strings while
    ''' SetStartTime and SetEndTime take DateTime values.
    ''' </summary>
    Function GetStartTime(ByVal Day As System.Windows.Forms.Day) As String
    Function GetEndTime(ByVal Day As System.Windows.Forms.Day) As String
    Sub SetStartTime(ByVal Day As System.Windows.Forms.Day, ByVal Value As DateTime)
    Sub SetEndTime(ByVal Day As System.Windows.Forms.Day, ByVal Value As DateTime)
    Function GetDayName(ByVal Day As System.Windows.Forms.Day) As String
    ReadOnly Property WorkingDaysAllowed() As Integer
    ''' <summary>
    ''' WriteTo and ReadFrom form a binary round trip; BinaryReader reads values by position with no
    ''' field names, so ReadFrom has to consume the same types in the same order WriteTo wrote them.
    ''' DetailLevel is passed to WriteTo only, so ReadFrom gets no level argument and must work from
    ''' the stream alone.
    ''' </summary>
    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As IO.BinaryReader)

End Interface
''' <summary>
''' IComparable lets login records be sorted, and Duration is a read-only String rather than a
''' TimeSpan.
''' </summary>
Public Interface IUserLoginHistory
    Inherits ISingleBase, IComparable

    Property SessionID() As String
    Property LoginDate() As Date
    Property LogoffDate() As Date
    Property PublicIPAddress() As String
    Property LocalIPAddress() As String
    Property Parent() As IUserLoginHistoryList
    ReadOnly Property Duration() As String
    Overloads Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    ''' <summary>
    ''' ReadFrom receives the owning IUserLoginHistoryList as an argument, so the Parent of a
    ''' deserialised entry comes from the caller, not from the stream.
    ''' </summary>
    Overloads Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IUserLoginHistoryList)

End Interface
Public Interface IUserLoginHistoryList

    Function Count() As Long
    ReadOnly Property Item(ByVal name As String) As IUserLoginHistory
    ReadOnly Property Item(ByVal id As Long) As IUserLoginHistory
    Property Parent() As IUser
    Function Load(ByVal StartDate As Date, ByVal EndDate As Date) As Boolean
    Function Delete(ByVal LoginAccess As IUserLoginHistory) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Overloads Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    ''' <summary>
    ''' Serialises the whole history list; ReadFrom is handed the owning IUser the same way each
    ''' entry's ReadFrom is handed its list.
    ''' </summary>
    Overloads Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IUser)

End Interface
#End Region
#Region " User Lock "
''' <summary>
''' Holds LockDate and the locking User together with settable references to an IAccount, IOrder,
''' ITicket, IProject and IDiscount.
''' </summary>
Public Interface IUserLock

    Property LockDate() As Date
    Property User() As IUser
    Property Account() As IAccount
    Property Order() As IOrder
    Property Ticket() As ITicket
    Property Project() As IProject
    Property Discount() As IDiscount

End Interface
#End Region
#Region " User Break "
''' <summary>
''' A break span for one UserID from StartTime to EndTime; IUser.GetBreaks(Day) returns an
''' IUserBreakList for a given day.
''' </summary>
Public Interface IUserBreak

    Property UserID() As Integer
    Property StartTime() As Date
    Property EndTime() As Date

End Interface
#End Region
#Region " User Salary "
Public Interface IUserSalaryList

    ReadOnly Property IsDirty() As Boolean

End Interface
''' <summary>
''' HourlyRate and HourlyWorkRate are Single values tied to a StartDate; ReadFrom takes no parent
''' argument, unlike IUserLoginHistory.ReadFrom, so no owner link is set by that call.
''' </summary>
Public Interface IUserSalary
    Inherits ISingleBase

    Property HourlyRate() As Single
    Property HourlyWorkRate() As Single
    Property StartDate() As Date
    Overloads Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As IO.BinaryReader)

End Interface
#End Region
#Region " User Access Level "
''' <summary>
''' Pairs an ID and Name with an eUserAccessLevel; IComparable lets levels be ordered, and it uses
''' the same WriteTo and ReadFrom pairing as IUserSalary.
''' </summary>
Public Interface IUserAccessLevel
    Inherits ISingleBase, IComparable

    Property ID() As Integer
    Property Name() As String
    Property Level() As eUserAccessLevel
    Overloads Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As IO.BinaryReader)

End Interface
#End Region
#Region " User Menu "
Public Interface IUserMenuCategoryList

    Property Level() As eBackOfficeMenu
    Function Count() As Long
    ReadOnly Property Item(ByVal name As String) As IUserMenuCategory
    ReadOnly Property Item(ByVal id As Long) As IUserMenuCategory
    ReadOnly Property Parent() As IUser
    ''' <summary>
    ''' SubCategories on a category returns a child list whose ParentCategory is that category and
    ''' whose Parent is the IUser, so a walk over the menu tree can move both down and up.
    ''' </summary>
    ReadOnly Property ParentCategory() As IUserMenuCategory

End Interface
Public Interface IUserMenuCategory

#Region " User Menu Category Properties "
    Property Name() As String
    Property DisplayOrder() As Integer
    Property ParentCategory() As IUserMenuCategory
#End Region
    Function GetMenus() As IUserMenuList
    Function SubCategories() As IUserMenuCategoryList
    ReadOnly Property Parent() As IUserMenuCategoryList

End Interface
Public Interface IUserMenuList

    ReadOnly Property MenuType() As eBackOfficeMEnuType
    Function Count() As Long
    ''' <summary>
    ''' Item is overloaded on String, Integer and eMenuItem: an eMenuItem argument matches its own
    ''' overload exactly, while an Integer goes to the Integer one, since converting to an enum is
    ''' narrowing.
    ''' </summary>
    ReadOnly Property Item(ByVal name As String) As IUserMenu
    ReadOnly Property Item(ByVal id As Integer) As IUserMenu
    ReadOnly Property Item(ByVal id As eMenuItem) As IUserMenu
    ''' <summary>
    ''' FindItem and FindItemByID are separate String-keyed lookups; FindItemByID's String parameter
    ''' matches IUserMenu.ID being a String.
    ''' </summary>
    ReadOnly Property FindItem(ByVal Name As String) As IUserMenu
    ReadOnly Property FindItemByID(ByVal ID As String) As IUserMenu
    Property Parent() As IUser
    ''' <summary>
    ''' Load receives MenuType and UserID as arguments, and MenuType is also exposed read-only on
    ''' the list.
    ''' </summary>
    Function Load(ByVal MenuType As eBackOfficeMEnuType, ByVal UserID As Integer) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean

End Interface
''' <summary>
''' A menu node has two upward links, Parent to the IUserMenu above it and RootParent to the top
''' IUserMenuList, with ChildMenus and Shortcuts as ArrayLists; Category1 and Category2 are also
''' IUserMenu references.
''' </summary>
Public Interface IUserMenu
    Inherits IComparable, ISingleBase

    Property Category1() As IUserMenu
    Property Category2() As IUserMenu
    Property DefaultAccessLevel() As IUserAccessLevel
    Property Level() As eBackOfficeMenu
    Property Name() As String
    Property DataObject() As String
    Property Path() As String
    Property ImgPath() As String
    ReadOnly Property Image() As System.Drawing.Bitmap
    Property DisplayOrder() As Integer
    Property ID() As String
    Property RootParent() As IUserMenuList
    Property Parent() As IUserMenu
    ReadOnly Property ChildMenus() As ArrayList
    ReadOnly Property Shortcuts() As ArrayList
    Property AllowedUntil() As Date
    Property TutorialCatID() As Integer
    Property isVisited() As Boolean
    Property TrialAllowed() As Boolean
    Property EntryClass() As String
    ReadOnly Property LocalVersion() As String
    ''' <summary>
    ''' LocalVersion is overloaded with and without an EntryFolder argument; comparing it to
    ''' LatestVersion as Strings is ordinal, so "10.0" sorts before "9.0" unless both are parsed
    ''' first, for example with System.Version.
    ''' </summary>
    ReadOnly Property LocalVersion(ByVal EntryFolder As String) As String
    Property LatestVersion() As String
    Property RequiredNewestVersion() As Boolean
    Property DownloadPath() As String
    Function Clone() As IUserMenu
    Function RequestActivation() As Boolean
    Overloads Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetatilLevel As eDetailLevel)
    ''' <summary>
    ''' Takes both the parent IUserMenu and the root IUserMenuList, so a deserialised node's two
    ''' upward links are supplied by the caller.
    ''' </summary>
    Overloads Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IUserMenu, ByVal root As IUserMenuList)

End Interface
#End Region
#Region " Note "
Public Interface IUserNote
    Inherits ISingleBase

    Property ID() As Integer
    Property CreateDate() As Date
    Property CreateBy() As IUser
    Property Note() As String

End Interface
#End Region
#Region " Payroll "
''' <summary>
''' Covers FromDate to ToDate with BillableHours and Amount as Single, plus InvoiceID and
''' TransactionID Strings and a PaymentType.
''' </summary>
Public Interface IUserPayroll
    Inherits ISingleBase

    Property ID() As Integer
    Property User() As IUser
    Property CreateDate() As Date
    Property IssueDate() As Date
    Property BillableHours() As Single
    Property Amount() As Single
    Property FromDate() As Date
    Property ToDate() As Date
    Property InvoiceID() As String
    Property TransactionID() As String
    Property Notes() As String
    Property PaymentType() As eUserPaymentType

End Interface
#End Region
#Region " Follow up and Comments "
''' <summary>
''' Besides Load, which returns an Object, Save and the name fields, the contract exposes sorting
''' helpers over an ArrayList range given by l and r.
''' </summary>
Public Interface IAssignedTaskMember

    Function Load() As Object
    Function Save() As Boolean
    Property Fname() As String
    Property Lname() As String
    Function partition(ByVal arr As ArrayList, ByVal l As Integer, ByVal r As Integer) As Integer
    Sub QuickSort(ByVal arr As ArrayList, ByVal l As Integer, ByVal r As Integer)
    Sub QuickSortIteratif(ByVal arr As ArrayList, ByVal l As Integer, ByVal r As Integer)
    ''' <summary>
    ''' VB names are case-insensitive, so QuickSort(arr, l, r) and quicksort(arr, link, right,
    ''' descending) are one overloaded name told apart by parameter count, while QuickSortIteratif
    ''' is a separate method.
    ''' </summary>
    Sub quicksort(ByVal arr As ArrayList, ByVal link As Integer, ByVal right As Integer, ByVal descending As Boolean)

End Interface
#End Region
#Region " Comunication "
''' <summary>
''' The note list itself inherits IComparable, so whole lists can be compared, not only notes.
''' </summary>
Public Interface INoteList
    Inherits IComparable

    Function Count() As Integer
    ''' <summary>
    ''' With overloads on Integer OrderID and Long NoteID, an Integer argument binds to OrderID and
    ''' only a Long binds to NoteID, so Item(CLng(id)) is needed to look up by note; a Short such as
    ''' 7 widens to both and VB picks the narrower Integer, so it too is treated as an OrderID.
    ''' </summary>
    ReadOnly Property Item(ByVal OrderID As Integer) As INote
    ReadOnly Property Item(ByVal NoteID As Long) As INote
    Function Load() As Boolean
    Function GetList() As List(Of INote)
    ReadOnly Property AllOrderIDs() As String
    Function Save() As Boolean
#Region " New Notes methods "
    Function QueryByOrderID(ByVal OrderID As Int32) As Boolean
#End Region

End Interface
''' <summary>
''' Each note has its own Save and a MessageList; LoadedFromDb and isRead are settable flags.
''' </summary>
Public Interface INote

    Property ID() As Integer
    Property OrderID() As Integer
    Property BuyerEmail() As String
    Property isRead() As Boolean
    Property CreateDate() As Date
    Property LoadedFromDb() As Boolean
    Function Save() As Boolean
    Function MessageList() As IMessageList

End Interface
''' <summary>
''' Notifications are looked up by eItemSourceType, and NewNotification creates entries; each
''' INotification carries its own Load, Save and isNew flag.
''' </summary>
Public Interface INotificationList

    ReadOnly Property Item(ByVal name As eItemSourceType) As INotification
    Function NewNotification() As INotification
    Function Save() As Boolean

End Interface
Public Interface INotification

    Property AccountSource() As eItemSourceType
    Property InstantAlerts() As Boolean
    Property DeliveryTicketStatusChange() As Boolean
    Property isNew() As Boolean
    Function Load() As Boolean
    Function Save() As Boolean

End Interface
#End Region
#Region " External Websites "
''' <summary>
''' Read-only except for ChangeStatus(Active), which returns a Boolean; URLs is a parameterised
''' property returning DataRow() for one eSubmissionURLType.
''' </summary>
Public Interface IURLSubmissionEngine

    ReadOnly Property ID() As Integer
    ReadOnly Property Name() As String
    ReadOnly Property ActivateDate() As Date
    ReadOnly Property URLs(ByVal Type As eSubmissionURLType) As DataRow()
    Function ChangeStatus(ByVal Active As Boolean) As Boolean
    ReadOnly Property Status() As String
    ReadOnly Property IsLocked() As Boolean
    ReadOnly Property IsActive() As Boolean

End Interface
#End Region
#Region " Tutorials "
Public Interface ITutorials

    Function Load() As Boolean
    ''' <summary>
    ''' MainCategories and SecondaryCategories take Software and Marketing flags whose names match
    ''' ITutorialCategory.IsSoftwareTopic and IsMarketingTopic; FindTutorial returns one tutorial,
    ''' FindTutorials an array.
    ''' </summary>
    ReadOnly Property MainCategories(ByVal Software As Boolean, ByVal Marketing As Boolean) As ITutorialCategory()
    ReadOnly Property SecondaryCategories(ByVal Software As Boolean, ByVal Marketing As Boolean) As ITutorialCategory()
    ReadOnly Property MainCategory(ByVal ID As Integer) As ITutorialCategory
    ReadOnly Property SecondaryCategory(ByVal ID As Integer) As ITutorialCategory
    Function ListByMainCategory(ByVal Category As ITutorialCategory) As ITutorial()
    Function ListBySecondaryCategory(ByVal Category As ITutorialCategory) As ITutorial()
    Function FindTutorial(ByVal Text As String) As ITutorial
    Function FindTutorials(ByVal Text As String) As ITutorial()

End Interface
Public Interface ITutorial

    Property Filename() As String
    Property URL() As String
    Property Title() As String
    Property Parent() As ITutorials
    Property ID() As String
    ReadOnly Property IsRecommended() As Boolean
    ReadOnly Property FileType() As eFileType
    ReadOnly Property MainCategory() As ITutorialCategory
    ReadOnly Property SecondaryCategory() As ITutorialCategory
    Sub Download()
    Sub CancelDownload(ByVal Wait As Boolean)
    ''' <summary>
    ''' Download and CancelDownload(Wait) work alongside two events: DownloadStatus reports
    ''' Progress, a Status text and IsComplete, and DownloadError hands over an Exception. Handlers
    ''' must be attached with AddHandler or a WithEvents field before Download is called, or events
    ''' raised in the meantime are missed.
    ''' </summary>
    Event DownloadStatus(ByVal Progress As Double, ByVal Status As String, ByVal IsComplete As Boolean)
    Event DownloadError(ByVal Exception As Exception)
    ReadOnly Property IsDownloadComplete() As Boolean
    ReadOnly Property IsDownloadable() As Boolean
    Function RecordAccessLog() As Boolean
    ReadOnly Property SourceFiles() As String()

End Interface
''' <summary>
''' IsMainCategory, IsSecondaryCategory, IsSoftwareTopic and IsMarketingTopic are read-only, and
''' Tutorials returns the category's tutorials as an array.
''' </summary>
Public Interface ITutorialCategory

    Property ID() As Integer
    Property Name() As String
    Property DisplayOrder() As Integer
    ReadOnly Property Tutorials() As ITutorial()
    Property Parent() As ITutorials
    ReadOnly Property IsMainCategory() As Boolean
    ReadOnly Property IsSecondaryCategory() As Boolean
    ReadOnly Property IsSoftwareTopic() As Boolean
    ReadOnly Property IsMarketingTopic() As Boolean

End Interface
Public Interface ITutorialCategoryList

    Function Count() As Long
    ReadOnly Property Item(ByVal ID As Integer) As ITutorialCategory
    Function GetList() As ArrayList
    Function Load() As Boolean

End Interface

#End Region
#Region " Reports "
''' <summary>
''' Report figures are read through one indexer keyed by eReportKey that returns an Integer.
''' </summary>
Public Interface IReportAPI

    ReadOnly Property Item(ByVal Key As eReportKey) As Integer

End Interface
#End Region
#Region "Order Items "
#Region " Stock "
#End Region
#End Region
#Region "Website Plugins"
''' <summary>
''' IComparable lets websites be ordered, for instance in the ArrayLists returned by
''' IUser.AssignedWebsites and NotAssignedWebsites.
''' </summary>
Public Interface IWebsite
    Inherits ISingleBase, IComparable

    Property ID() As Integer
    Property Name() As String

End Interface
''' <summary>
''' Same list shape as the goal and traffic-source lists: Name or Long id lookups, NewPlugin as
''' factory, and Delete taking the plugin instance.
''' </summary>
Public Interface IWebsitePluginList

    Function Count() As Long
    ReadOnly Property Item(ByVal Name As String) As IWebsitePlugin
    ReadOnly Property Item(ByVal id As Long) As IWebsitePlugin
    Function Save() As Boolean
    Function Load() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewPlugin() As IWebsitePlugin
    Function Delete(ByVal Plugin As IWebsitePlugin) As Boolean

End Interface
Public Interface IWebsitePlugin
    Inherits ISingleBase

    Property ID() As Integer
    Property Name() As String
    Property Position() As eWebsitePluginPosition
    Property Script() As String
    Property ShowAllPages() As Boolean
    Property ShowCustom() As Boolean
    Property ShowCustomRule() As String
    Property ShowHome() As Boolean
    Property ShowProduct() As Boolean
    Property ShowCategory() As Boolean
    Property ShowSearchResult() As Boolean
    Property ShowCart() As Boolean
    Property ShowCheckout() As Boolean
    Property ShowOrderConfirm() As Boolean
    Property ShowRegistrationFinish() As Boolean
    Property ShowQuoteFinish() As Boolean
    Property ShowContactUs() As Boolean
    Property ShowFAQ() As Boolean
    Property ShowTerms() As Boolean
    Property ShowAbout() As Boolean
    ''' <summary>
    ''' A HashSet(Of String) keeps each code at most once and tests membership with the set's own
    ''' comparer; a set built with the default constructor compares ordinally and case-sensitively,
    ''' so "SAVE10" and "save10" are separate entries.
    ''' </summary>
    Property DiscountCodes() As HashSet(Of String)
    Property Type() As eWebsitePluginType
    Property TEAScore() As Integer
    Property Version() As eWebsitePluginVersion
    ReadOnly Property LocationString() As String
    ReadOnly Property UpdateByID() As Integer
    ReadOnly Property UpdateDate() As DateTime
    ''' <summary>
    ''' Takes the page name, a System.Web HttpRequest, the current discounts and an IsMobile flag,
    ''' so a caller needs a request object to test whether a plugin applies.
    ''' </summary>
    Function IsActive(ByVal PageName As String, ByVal Request As HttpRequest,
                      ByVal Discounts() As IDiscount, ByVal IsMobile As Boolean) As Boolean
    ''' <summary>
    ''' Takes an IOrder and returns a String, while Script holds the stored text.
    ''' </summary>
    Function ParsedScript(ByVal Order As IOrder) As String

End Interface
#End Region
#Region "Warehouse"
Public Interface IWarehouseList

    Property Parent() As ISupplier
    Function Count() As Long
    ReadOnly Property Item(ByVal id As Long) As IWarehouse
    ReadOnly Property Item(ByVal name As String) As IWarehouse

    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function Delete(ByVal Warehouse As IWarehouse) As Boolean
    ''' <summary>
    ''' ResetParent takes the new ISupplier owner, and AllIds returns the warehouse IDs as a single
    ''' String.
    ''' </summary>
    Sub ResetParent(ByVal NewParent As ISupplier)
    Function NewWarehouse() As IWarehouse
    ReadOnly Property AllIds() As String
End Interface
''' <summary>
''' Extends IAddress with shipping box types, dock and liftgate flags, CutoffTime, a holiday profile
''' and bins; ShipstationWarehouseID is Int32, the same type as Integer.
''' </summary>
Public Interface IWarehouse
    Inherits IAddress
    Property ID() As Integer
    Property Parent() As IWarehouseList
    ReadOnly Property ProductCount() As Integer

    Property ShippingBoxTypes() As IShippingBoxTypeList
    Property HasLoadingDock() As Boolean
    Property RequireLiftgate() As Boolean
    Property CutoffTime() As Date
    Property HolidayProfile() As IHolidayProfile
    Property Bins() As IBinList
    Property ShipstationWarehouseID() As Int32
End Interface
#End Region
#Region "Carriers"
''' <summary>
''' UPS service option declared with property syntax without parentheses, which VB treats the same
''' as Code(); ShipType is read-only while Code, Description and Rate are settable.
''' </summary>
Public Interface IUPSService
    Property Code As String
    ReadOnly Property ShipType As eOrderShipType
    Property Description As String
    ''' <summary>
    ''' Rate is a Double, whereas money fields such as IUserPayroll.Amount are Single, so combining
    ''' them involves a Single-to-Double widening.
    ''' </summary>
    Property Rate As Double
End Interface
#End Region

#End Region
