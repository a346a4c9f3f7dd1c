Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Business.Users
    ''' <summary>
    ''' The IUser members User.vb does not bind. Nothing in the project calls them, so they are plain.
    ''' </summary>
    Partial Public Class User

        ''' <summary>
        ''' Overrides the base class's key with a plain stored string. It is Nothing until a caller
        ''' assigns it, and Login does not fill it from the service's answer.
        ''' </summary>
        Public Overrides Property UniqueKey As String

        ''' <summary>
        ''' Writing and reading a user through ISimpleUser's binary stream form is refused with
        ''' NotSupportedException, so a caller that uses this form must handle that exception.
        ''' </summary>
        Public Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements ISimpleUser.WriteTo
            Throw New NotSupportedException
        End Sub
        Public Sub ReadFrom(ByVal br As IO.BinaryReader) Implements ISimpleUser.ReadFrom
            Throw New NotSupportedException
        End Sub
        ''' <summary>
        ''' Because this throws, sorting users with the default comparer (for example ArrayList.Sort
        ''' with no comparer) fails instead of ordering them.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' This overload throws. The parameterless Logoff in the other part of User is the one that
        ''' calls the service and clears LoginSessionID.
        ''' </summary>
        Public Function Logoff(ByVal VisitedScreens As String) As Boolean Implements IUser.Logoff
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' Neither part of User assigns this, so it stays False even after a successful Login. An
        ''' open session shows only as a non-empty LoginSessionID.
        ''' </summary>
        Public ReadOnly Property IsLoggedin As Boolean Implements IUser.IsLoggedin
        ''' <summary>
        ''' The start-up data a user needs, such as session, menus, secret question and access
        ''' level, comes from Login, not from this method.
        ''' </summary>
        Public Function LoadStartupInfo() As Boolean Implements IUser.LoadStartupInfo
            Throw New NotSupportedException
        End Function
        Public Function LoadPayrollHistory(ByVal PayrollType As eBackOfficePayrollType, ByVal StartDate As Date, ByVal EndDate As Date) As IUserPayrollList Implements IUser.LoadPayrollHistory
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' Each ReadOnly auto-property below that User never assigns reads as its type's default
        ''' (Nothing, False or 0), whatever Login brought back.
        ''' </summary>
        Public ReadOnly Property PayrollHistory As IUserPayrollList Implements IUser.PayrollHistory
        Public ReadOnly Property LoginHistory As IUserLoginHistoryList Implements IUser.LoginHistory
        Public Property LoginAccess As IUserLoginAccess Implements IUser.LoginAccess
        Public ReadOnly Property FollowupFolders As IFollowupFolderList Implements IUser.FollowupFolders
        ''' <summary>
        ''' Stays False, so any caller that checks it before reading FollowupFolders finds the
        ''' folders not loaded.
        ''' </summary>
        Public ReadOnly Property IsFollowupFoldersLoaded As Boolean Implements IUser.IsFollowupFoldersLoaded
        Public ReadOnly Property Followups As IFollowupList Implements IUser.Followups
        Public ReadOnly Property IsFollowupsLoaded As Boolean Implements IUser.IsFollowupsLoaded
        ''' <summary>
        ''' UsernameValidated and PasswordValidated stay False even when Validate passes. Validate
        ''' reports its result only through Errors and IsValid.
        ''' </summary>
        Public ReadOnly Property UsernameValidated As Boolean Implements IUser.UsernameValidated
        Public ReadOnly Property PasswordValidated As Boolean Implements IUser.PasswordValidated
        Public ReadOnly Property IsUsernameChangeAllowed As Boolean Implements IUser.IsUsernameChangeAllowed
        Public Function GetArticleCategories() As IArticleCategoryList Implements IUser.GetArticleCategories
            Throw New NotSupportedException
        End Function
        Public Sub ResetArticleCategories() Implements IUser.ResetArticleCategories
            Throw New NotSupportedException
        End Sub
        ''' <summary>
        ''' Reads Nothing, and ResetCannendMessages below throws, so there is no way through IUser
        ''' to load canned messages into a user.
        ''' </summary>
        Public ReadOnly Property CannedMessages As ICannedMessageCatList Implements IUser.CannedMessages
        Public Sub ResetCannendMessages() Implements IUser.ResetCannendMessages
            Throw New NotSupportedException
        End Sub
        ''' <summary>
        ''' These settable auto-properties only store what is assigned. Unlike Password and
        ''' TempPasswordChanged, they do not set Status. ConvertToFeeder carries none of them, so
        ''' UserList.Save never sends them to the service.
        ''' </summary>
        Public Property Salary As IUserSalary Implements IUser.Salary
        Public Property Fname As String Implements IUser.Fname
        Public Property Lname As String Implements IUser.Lname
        Public Property Mname As String Implements IUser.Mname
        Public Property SSN As String Implements IUser.SSN
        Public Property Address As String Implements IUser.Address
        Public Property City As String Implements IUser.City
        Public Property State As String Implements IUser.State
        Public Property Zip As String Implements IUser.Zip
        Public Property CountryCode As String Implements IUser.CountryCode
        Public Property Phone1 As String Implements IUser.Phone1
        Public Property Phone2 As String Implements IUser.Phone2
        Public Property Email As String Implements IUser.Email
        Public Property EmailSignature As String Implements IUser.EmailSignature
        Public Property WorkPhone As String Implements IUser.WorkPhone
        Public Property WorkExtension As String Implements IUser.WorkExtension
        ''' <summary>
        ''' DOB is held as text, while Hired and CreateDt are Date. Nothing in User parses or checks
        ''' it.
        ''' </summary>
        Public Property DOB As String Implements IUser.DOB
        Public Property Skype As String Implements IUser.Skype
        Public Property StrengthRaw As String Implements IUser.StrengthRaw
        Public Property MyerbriggsRaw As String Implements IUser.MyerbriggsRaw
        ''' <summary>
        ''' This is the class's default property, so indexing a user directly, as in u(3), calls
        ''' this and throws for both reading and writing.
        ''' </summary>
        Default Public Property Strengths(ByVal ID As Integer) As IListItem Implements IUser.Strengths
            Get
                Throw New NotSupportedException
            End Get
            Set(ByVal value As IListItem)
                Throw New NotSupportedException
            End Set
        End Property
        ''' <summary>
        ''' Keyed by a string rather than an integer, unlike Strengths. It throws in both
        ''' directions.
        ''' </summary>
        Public Property Myerbriggs(ByVal ID As String) As IListItem Implements IUser.Myerbriggs
            Get
                Throw New NotSupportedException
            End Get
            Set(ByVal value As IListItem)
                Throw New NotSupportedException
            End Set
        End Property
        ''' <summary>
        ''' The enum-typed properties start at their enum's zero value. The Date ones start at
        ''' Date.MinValue until a caller sets them.
        ''' </summary>
        Public Property Type As eUserType Implements IUser.Type
        Public Property Hired As Date Implements IUser.Hired
        Public Property Holidays As Integer Implements IUser.Holidays
        Public Property SickDays As Integer Implements IUser.SickDays
        Public Property PaymentType As eUserPaymentType Implements IUser.PaymentType
        Public Property PaymentEmail As String Implements IUser.PaymentEmail
        Public Property PaymentSchedule As ePaymentSchedule Implements IUser.PaymentSchedule
        Public Property FlatRateWeekly As Single Implements IUser.FlatRateWeekly
        Public Property FlatRateMonthly As Single Implements IUser.FlatRateMonthly
        Public Property WeeklyCap As Integer Implements IUser.WeeklyCap
        Public Property FlatRaisePercent As Single Implements IUser.FlatRaisePercent
        Public Property FlatRaiseDollar As Single Implements IUser.FlatRaiseDollar
        Public Property BreakMins As Integer Implements IUser.BreakMins
        Public Property Active As Boolean Implements IUser.Active
        Public Property CreateDt As Date Implements IUser.CreateDt
        Public Property LastLoginDate As Date Implements IUser.LastLoginDate
        ''' <summary>
        ''' UserList.Save does not assign Parent, so a user placed in a UserList still reads Nothing
        ''' here unless the caller sets it.
        ''' </summary>
        Public Property Parent As IUserList Implements IUser.Parent
        Public Property Department As IDepartment Implements IUser.Department
        Public Property TakeScreenshots As Boolean Implements IUser.TakeScreenshots
        Public Property ScreenShotinterval As Integer Implements IUser.ScreenShotinterval
        Public ReadOnly Property Mailboxes As IMailboxList Implements IUser.Mailboxes
        ''' <summary>
        ''' Only SelectedMenus is filled by Login, as a tree. These menu lists read Nothing, so a
        ''' flat view must be built by walking each menu's ChildMenus.
        ''' </summary>
        Public ReadOnly Property AvailableMenus As IUserMenuList Implements IUser.AvailableMenus
        Public ReadOnly Property AvailableMenusFlat As IUserMenuList Implements IUser.AvailableMenusFlat
        ''' <summary>
        ''' Throws. Fresh menus come only from calling Login again, which replaces the SelectedMenus
        ''' list with a new one.
        ''' </summary>
        Public Sub ResetMenu() Implements IUser.ResetMenu
            Throw New NotSupportedException
        End Sub
        Public ReadOnly Property SelectedMenusFlat As IUserMenuList Implements IUser.SelectedMenusFlat
        Public ReadOnly Property ToolbarsMenus As IUserMenuList Implements IUser.ToolbarsMenus
        Public ReadOnly Property IsSelectedMenuLoaded As Boolean Implements IUser.IsSelectedMenuLoaded
        ''' <summary>
        ''' These ArrayLists read Nothing, so a For Each over them throws NullReferenceException
        ''' rather than looping zero times.
        ''' </summary>
        Public ReadOnly Property AssignedWebsites As ArrayList Implements IUser.AssignedWebsites
        Public ReadOnly Property NotAssignedWebsites As ArrayList Implements IUser.NotAssignedWebsites
        Public Property ActiveWebiste As IWebsite Implements IUser.ActiveWebiste
        Public ReadOnly Property IsAssignedWebsitesLoaded As Boolean Implements IUser.IsAssignedWebsitesLoaded
        Public ReadOnly Property AssignedReports As ArrayList Implements IUser.AssignedReports
        Public ReadOnly Property NotAssignedReports As ArrayList Implements IUser.NotAssignedReports
        Public ReadOnly Property IsAssignedReportsLoaded As Boolean Implements IUser.IsAssignedReportsLoaded
        Public ReadOnly Property AssingedSuppliers As ISupplierList Implements IUser.AssingedSuppliers
        Public ReadOnly Property NotAssignedSuppliers As ISupplierList Implements IUser.NotAssignedSuppliers
        Public ReadOnly Property IsAssignedSuppliersLoaded As Boolean Implements IUser.IsAssignedSuppliersLoaded
        Public ReadOnly Property AvailableArticleCategories As IArticleCategoryList Implements IUser.AvailableArticleCategories
        Public ReadOnly Property AssignedArticleCategories As IArticleCategoryList Implements IUser.AssignedArticleCategories
        Public ReadOnly Property IsAssignedArticleCategoriesLoaded As Boolean Implements IUser.IsAssignedArticleCategoriesLoaded
        Public ReadOnly Property AssignedTasks As IAssignedTaskList Implements IUser.AssignedTasks
        Public ReadOnly Property IsAssignedTasksLoaded As Boolean Implements IUser.IsAssignedTasksLoaded
        Public ReadOnly Property PersonalTaskFolders As IFollowupFolderList Implements IUser.PersonalTaskFolders
        Public ReadOnly Property IsPersonalTaskFoldersLoaded As Boolean Implements IUser.IsPersonalTaskFoldersLoaded
        Public ReadOnly Property PersonalTasks As IPersonalTaskList Implements IUser.PersonalTasks
        Public ReadOnly Property IsPersonalTasksLoaded As Boolean Implements IUser.IsPersonalTasksLoaded
        ''' <summary>
        ''' Throws for any date, so no screenshots can be read through a User.
        ''' </summary>
        Public ReadOnly Property Screenshots(ByVal Dt As Date) As IScreenshot() Implements IUser.Screenshots
            Get
                Throw New NotSupportedException
            End Get
        End Property
        Public ReadOnly Property DaysWorked As Integer Implements IUser.DaysWorked
        Public ReadOnly Property HoursWorked As Integer Implements IUser.HoursWorked
        ''' <summary>
        ''' Throws, so a user cannot be copied through IUser.
        ''' </summary>
        Public Function Clone() As IUser Implements IUser.Clone
            Throw New NotSupportedException
        End Function
        Public Function GetStockHistory() As IStockHistoryList Implements IUser.GetStockHistory
            Throw New NotSupportedException
        End Function
        Public Property Announcements As IAnnouncementList Implements IUser.Announcements
        Public Function GetInternalAnnouncements() As IAnnouncementList Implements IUser.GetInternalAnnouncements
            Throw New NotSupportedException
        End Function
        Public Function GetSuppliers() As ISupplierList Implements IUser.GetSuppliers
            Throw New NotSupportedException
        End Function
        Public Function CreateScreenshot(ByVal data As List(Of String), ByVal DataOnly As Boolean) As Boolean Implements IUser.CreateScreenshot
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' All three GetNotes overloads throw, whichever one the arguments select.
        ''' </summary>
        Public Function GetNotes(ByVal StartDt As Date, ByVal EndDt As Date) As INoteList Implements IUser.GetNotes
            Throw New NotSupportedException
        End Function
        Public Function GetNotes(ByVal OrderID As Integer) As INoteList Implements IUser.GetNotes
            Throw New NotSupportedException
        End Function
        Public Function GetNotes(ByVal Order As IOrder) As INoteList Implements IUser.GetNotes
            Throw New NotSupportedException
        End Function
        Public Function GetBreaks(ByVal Day As Date) As IUserBreakList Implements IUser.GetBreaks
            Throw New NotSupportedException
        End Function
        Public Function GetSalaryHistory() As IUserSalaryList Implements IUser.GetSalaryHistory
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' IsVirtualUser stays False and Account stays Nothing, since User never assigns either.
        ''' </summary>
        Public ReadOnly Property IsVirtualUser As Boolean Implements IUser.IsVirtualUser
        Public ReadOnly Property Account As IAccount Implements IUser.Account
        Public Property TaskAssigner As Boolean Implements IUser.TaskAssigner
        ''' <summary>
        ''' PerformanceReviews reads Nothing, not an empty list. NewPerformanceReview and
        ''' PerformanceReview(ID) throw, so reviews can be neither created nor fetched.
        ''' </summary>
        Public ReadOnly Property PerformanceReviews As List(Of IPerformanceReview) Implements IUser.PerformanceReviews
        Public Function NewPerformanceReview() As IPerformanceReview Implements IUser.NewPerformanceReview
            Throw New NotSupportedException
        End Function
        Public Function PerformanceReview(ByVal ID As Integer) As IPerformanceReview Implements IUser.PerformanceReview
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' User is marked Serializable and auto-properties keep their values in backing fields that
        ''' runtime serialization includes. Whatever is put in Tag, or in Parent, Department and the
        ''' other object-typed properties, must itself be serializable, or serializing the user
        ''' throws.
        ''' </summary>
        Public Property Tag As Object Implements IUser.Tag
        ''' <summary>
        ''' The note members throw: UserNotes, Note(ID) and NewNote.
        ''' </summary>
        Public Function UserNotes() As List(Of IUserNote) Implements IUser.UserNotes
            Throw New NotSupportedException
        End Function
        Public Function Note(ByVal ID As Integer) As IUserNote Implements IUser.Note
            Throw New NotSupportedException
        End Function
        Public Function NewNote() As IUserNote Implements IUser.NewNote
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' These permission flags start False, and Login sets none of them. What the service grants
        ''' reaches the client only through the access level Login returns.
        ''' </summary>
        Public Property AllowScreenshots As Boolean Implements IUser.AllowScreenshots
        Public Property AllowCancelOrder As Boolean Implements IUser.AllowCancelOrder
        Public Property AllowStoreCredit As Boolean Implements IUser.AllowStoreCredit
    End Class
End Namespace
