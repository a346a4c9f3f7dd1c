' Declares the ticket collection contract; System.Data is imported for the DataSet and DataTable
' results it returns. Tickets are loaded through one of three Load overloads, created blank or
' cloned through NewTicket, and looked up by id or summary with an option to search child tickets.
' They are saved together through Save. Report members return DataSets, DataTables or typed lists
' rather than a single ITicket.
Imports System.Data

Public Interface ITicketList

       ''' <summary>
       ''' This Load has 28 parameters, none of them Optional, so every call must supply each one in
       ''' order or by name; named arguments such as Text:= keep such calls readable.
       ''' </summary>
       Function Load(ByVal Status() As ITicketStatus, ByVal Priority() As ITicketPriority, ByVal Accounts() As ITicketAccount, ByVal ServiceBoards() As IServiceBoard, ByVal TicketTasks() As ITicketTask, ByVal CreatedBy As IUser, ByVal Worker As ITicketWorker, ByVal Text As String, ByVal ReportedFrom As Date, ByVal ReportedTo As Date, ByVal UpdatedFrom As Date, ByVal UpdatedTo As Date, ByVal TicketID As Integer, ByVal OrderID As Integer, ByVal ExactText As Boolean, ByVal mailboxList As IMailboxList, ByVal PublicStoreID As String, ByVal Highlight As Integer, ByVal Deadline As Integer, ByVal TaskDeadline As Integer, ByVal GlobalSearch As Boolean, ByVal ProjectID As Integer, ByVal Custom1 As String, ByVal Custom2 As String, ByVal Custom3 As String, ByVal Custom4 As String, ByVal Custom5 As String, ByVal Custom6 As String) As Boolean
	Function Load(ByVal PublicStoreID As String, ByVal mailboxList As IMailboxList) As Boolean
	Function Load(ByVal serviceBoardID As Integer, ByVal emails() As String, ByVal mailboxList As IMailboxList) As Boolean
	''' <summary>
	''' The brackets escape the identifier; the second overload takes a ticket to clone from.
	''' </summary>
	Function [NewTicket]() As ITicket
	Function [NewTicket](ByVal CloneFrom As ITicket) As ITicket
	Function Count() As Integer
	Function Delete(ByVal Ticket As ITicket) As Boolean
	''' <summary>
	''' Both Default items take SearchChildren, so list(5, True) looks up id 5 including child
	''' tickets. An Integer first argument selects this overload, and a String selects the summary
	''' one.
	''' </summary>
	Default ReadOnly Property Item(ByVal id As Integer, ByVal SearchChildren As Boolean) As ITicket
	Default ReadOnly Property Item(ByVal Summary As String, ByVal SearchChildren As Boolean) As ITicket
	Function Save() As Boolean
	Function GetList() As ArrayList
	Function GetListByAccount() As Generic.Dictionary(Of IAccount, Generic.List(Of ITicketWorkerTime))
	''' <summary>
	''' Type is the eTaskType enum nested in ITicket, hence the qualified name.
	''' </summary>
	Function GetListByEmployee(ByVal Type As ITicket.eTaskType) As Generic.Dictionary(Of IUser, Generic.List(Of ITicketWorkerTime))
	ReadOnly Property IsDirty() As Boolean
	Property AvailableStatus() As ITicketStatus()
	ReadOnly Property GetStatus(ByVal Name As String) As ITicketStatus
	''' <summary>
	''' A read-only Parent of type ITicket lets a list belong to a ticket, as ITicket.Children
	''' returns one.
	''' </summary>
	ReadOnly Property Parent() As ITicket

       Function GetTicketsForUserActivity(ByVal UserID As Integer, ByVal FromDt As Date, ByVal ToDt As Date) As DataSet
	Function GetActivity(ByVal ServiceBoardID As Integer, ByVal UserID As Integer) As DataSet

	Function GetSummary(ByVal RmaID As Integer) As DataSet

	Function GetLockedTickets(ByVal TicketID As Integer) As DataTable
	Function GetWorkload() As DataSet

	Function GetReviews() As List(Of IIssueReview)

	Function GetRelatedTickets(ByVal Ticket As ITicket) As List(Of ITicket)
End Interface
