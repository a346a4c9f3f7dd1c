''' <summary>
''' Declares a service board: its department, ticket counts, email and notification switches, six
''' labelled custom fields, and the tasks, canned messages, per-user worker tasks and employees
''' attached to it. Tasks, CannedMessages and UserTasks are read-only list properties, each paired
''' with its own Add, New and Remove members. The board inherits ISingleBaseValidator and
''' IComparable, and it links back to its owning IServiceBoardList through Parent.
''' </summary>
Public Interface IServiceBoard
    Inherits ISingleBaseValidator
    Inherits IComparable

    Property ID() As Integer
    Property Name() As String
    Property Department() As IDepartment
    Property TicketCount() As Integer
    Property ClosedTicketCount() As Integer
    Property IsPublicUse() As Boolean
    Property GenerateEmailCreate() As Boolean
    Property GenerateEmailStatus() As Boolean
    Property GenerateEmailClose() As Boolean
    Property EmailSubjectCreate() As String
    Property EmailSubjectStatus() As String
    Property EmailSubjectClose() As String
    Property CreateEmailText() As String
    Property CloseEmailDetails() As Boolean
    Property OneTicketPerCustomer() As Boolean
    Property GenerateNotificationAssign() As Boolean
    Property GenerateNotificationNote() As Boolean
    Property GenerateNotificationStatus() As Boolean
    Property CloseStatusEmailText() As String
    ''' <summary>
    ''' Unlike IsPublicUse, this flag has no setter, so it can only be read through the interface.
    ''' </summary>
    ReadOnly Property IsPrivateUse() As Boolean
    Property MergeIncomingToAll() As Boolean
    Property ProjectRequired() As Boolean
    Property ShowCRMFields() As Boolean
    Property AutoStartWork() As Boolean
    Property RequireTicketTaskToWork() As Boolean
    Property ShowNonAssignedInToDo() As Boolean

    ''' <summary>
    ''' Each of the six custom fields follows one pattern: a label string, a settable List(Of
    ''' String) of values and an eDataType giving the label's type.
    ''' </summary>
    Property Custom1label() As String
    Property Custom1values() As List(Of String)
    Property Custom2label() As String
    Property Custom2values() As List(Of String)
    Property Custom3label() As String
    Property Custom3values() As List(Of String)
    Property Custom1labelType() As eDataType
    Property Custom2labelType() As eDataType
    Property Custom3labelType() As eDataType
    Property Custom4label() As String
    Property Custom4values() As List(Of String)
    Property Custom4labelType() As eDataType

    Property Custom5label() As String
    Property Custom5values() As List(Of String)
    Property Custom5labelType() As eDataType
    Property Custom6label() As String
    Property Custom6values() As List(Of String)
    Property Custom6labelType() As eDataType

    ''' <summary>
    ''' The property is read-only, so the list reference cannot be replaced; tasks go in through
    ''' AddTask or NewTask and out through RemoveTask or DeleteTask.
    ''' </summary>
    ReadOnly Property Tasks() As List(Of ITicketTask)

    Property Employees() As IUserList

    Property Parent() As IServiceBoardList

    Property Columns() As List(Of String)
    ''' <summary>
    ''' AlertDays is a plain Integer, and nothing on the interface limits its range.
    ''' </summary>
    Property AlertDays() As Integer

    Property AuditType() As eAuditType
    ''' <summary>
    ''' A HashSet holds each project ID at most once, so adding an ID that is already present leaves
    ''' the set unchanged.
    ''' </summary>
    ReadOnly Property ProjectIDs() As HashSet(Of Integer)

    ''' <summary>
    ''' Both overloads return an ITicketTask: one takes a task name as a string and the other takes
    ''' an existing task object.
    ''' </summary>
    Overloads Function AddTask(ByVal Task As String) As ITicketTask
    Overloads Function AddTask(ByVal Task As ITicketTask) As ITicketTask

    Function NewTask() As ITicketTask
    Function RemoveTask(ByVal Task As ITicketTask) As Boolean
    Function DeleteTask(ByVal Task As ITicketTask) As Boolean

    Overloads Function FindTask(ByVal ID As Integer) As ITicketTask
    Overloads Function FindTask(ByVal Name As String) As ITicketTask

    Overloads Function Clone() As IServiceBoard
    Overloads Function Duplicate() As IServiceBoard

    ReadOnly Property CannedMessages() As List(Of ICannedMessage)
    Sub AddCannecMessage(ByVal Message As ICannedMessage)
    Sub RemoveCannedMessage(ByVal Message As ICannedMessage)
    Function NewCannedMessage() As ICannedMessage

    ReadOnly Property UserTasks() As List(Of ITicketWorkerTask)
    Sub AddUserTask(ByVal Task As ITicketWorkerTask)
    Sub RemoveUserTask(ByVal Task As ITicketWorkerTask)
    Function NewUserTask() As ITicketWorkerTask

    Function RemoveAllTickets() As Boolean
    Function ReassignAllTickets(ByVal TargetTask As ITicketTask) As Boolean

    ''' <summary>
    ''' The caller passes the fallback text in DefaultValue; SetCustomStatusName stores a value
    ''' under the same integer ID.
    ''' </summary>
    Function CustomStatusName(ByVal ID As Integer, ByVal DefaultValue As String) As String
    Sub SetCustomStatusName(ByVal ID As Integer, ByVal Value As String)

    ''' <summary>
    ''' As the default property, board(user) returns this Boolean directly.
    ''' </summary>
    Default ReadOnly Property IsEmployeeExists(ByVal User As IUser) As Boolean
End Interface
