' Declares the support ticket contract; System.Data is imported for the DataTable activity log. A
' ticket sits in an ITicketList and owns notes, assigned workers with their recorded time and
' tasks, attached orders, attachments, followups, child tickets and a view log. Besides its plain
' fields, it exposes close, reopen, lock and unlock operations, email sending, printing, and
' derived display values such as age and employee lists. Notes, employees and orders each come
' with separate Remove and Delete members, taking either an object or an id.
Imports System.Data

Public Interface ITicket
       Inherits ISingleBaseValidator
       Inherits IComparable
       Inherits IComparer

	' --- Task Type
	Enum eTaskType
		''' <summary>
		''' Nested in ITicket, so outside code names it ITicket.eTaskType, as
		''' ITicketList.GetListByEmployee does. All is the first member and so has the value 0.
		''' </summary>
		All
		Finished
		NotStarted
		InProgress
		Expiring
		Open
	End Enum
	' --- Task Type

	'--- General Properties
	Property ID() As Integer
	Property CreateDate() As Date
	Property CreateBy() As IUser
	Property ServiceBoard() As IServiceBoard
       'Always exists
       Property Task As ITicketTask
	Property Summary() As String
	Property CustomerImpact() As ITicketImpact
	''' <summary>
	''' Priority, status, impact and source are held as objects rather than ids; ITicketStatus.ID is
	''' an eTicketStatus value.
	''' </summary>
	Property Priority() As ITicketPriority
	Property CurrentStatus() As ITicketStatus
	Property Source() As ITicketSource
	Property InternalPriority() As Integer
	Property DeadlineDate() As Date
	Property HighlightColor() As System.Drawing.Color
	Property ContactName() As String
	Property ContactPhone() As String
	Property ContactEmail() As String
	Property InitilizedCartID() As Integer
       Property RmaClaimID() As Integer
       Property ProjectID As Integer
       Property Probability As Integer
       ''' <summary>
       ''' Six free-form string slots; the long ITicketList.Load overload takes matching Custom1 to
       ''' Custom6 arguments.
       ''' </summary>
       Property CustomValue1 As String
       Property CustomValue2 As String
       Property CustomValue3 As String
       Property CustomValue4 As String
       Property CustomValue5 As String
       Property CustomValue6 As String
	'--- General Properties

	' --- Deleted
	ReadOnly Property DeletedBy As IUser
	''' <summary>
	''' DeletedBy and DeletedDate are read-only, unlike the settable close, update and lock fields
	''' around them.
	''' </summary>
	ReadOnly Property DeletedDate As Date
	' --- Deleted

	'--- Close
	Property CloseDate() As Date
	Property CloseBy() As IUser
	'--- Close

	' --- Updates
	Property LastUpdateDate() As Date
	Property LastUpdateBy() As IUser
	' --- Updates

	' --- Lock
	Property LockBy() As IUser
	''' <summary>
	''' LockBy and LockDate are settable, in addition to the Lock and Unlock methods and the
	''' per-user LockTicketForUser pair further down.
	''' </summary>
	Property LockDate() As Date
	' --- Lock

	' --- Notes
	ReadOnly Property LastNoteAdded() As Date
	ReadOnly Property LastAttachmentAdded() As Date
       ReadOnly Property LastViewedByMe() As Date
	' --- Notes

	' --- Publics
	Property AttachedAccount() As IAccount
	Property AttachedContact() As IContact
       Property Parent As ITicketList
	' --- Publics

	' --- Notes
       Default ReadOnly Property NotesHTML(ByVal Type As eTicketNoteType, ByVal AttentionToID As Integer, ByVal TaskID As Integer) As String
	''' <summary>
	''' Notes can be filtered by note type or taken whole. NotesHTML above is the ticket's Default
	''' member, so ticket(type, attentionId, taskId) returns a String.
	''' </summary>
	ReadOnly Property Notes(ByVal Type As eTicketNoteType) As ITicketNote()
	ReadOnly Property Notes() As ITicketNote()

	''' <summary>
	''' Both AddNote overloads return an ITicketNote, so a note built from raw text and type can be
	''' kept by the caller.
	''' </summary>
	Function AddNote(ByVal Note As ITicketNote) As ITicketNote
       Function AddNote(ByVal Text As String, ByVal Type As eTicketNoteType) As ITicketNote
	''' <summary>
	''' DeleteNote and RemoveNote each have one overload taking the note object and one taking its
	''' id.
	''' </summary>
	Function DeleteNote(ByVal Note As ITicketNote) As Boolean
	Function DeleteNote(ByVal ID As Integer) As Boolean
	Function RemoveNote(ByVal Note As ITicketNote) As Boolean
	Function RemoveNote(ByVal ID As Integer) As Boolean

	Function FindNote(ByVal ID As Integer) As ITicketNote
	Function NewNote() As ITicketNote

	ReadOnly Property IsPublicNoteAdded() As Boolean
	ReadOnly Property IsInternalNoteAdded() As Boolean
	' --- Notes

	' --- Employees	
       ReadOnly Property Employees() As ITicketWorker()
       ''' <summary>
       ''' An ActiveOnly flag narrows the parameterless Employees array; EmployeesByClockedTime
       ''' returns the same element type.
       ''' </summary>
       ReadOnly Property Employees(ByVal ActiveOnly As Boolean) As ITicketWorker()
       ReadOnly Property EmployeesByClockedTime As ITicketWorker()
       ''' <summary>
       ''' AddEmployee accepts either an IUser or an existing ITicketWorker, and returns an
       ''' ITicketWorker in both cases.
       ''' </summary>
       Function AddEmployee(ByVal User As IUser) As ITicketWorker
	Function AddEmployee(ByVal User As ITicketWorker) As ITicketWorker
	Function RemoveEmployee(ByVal ID As Integer) As Boolean
	Function RemoveEmployee(ByVal Worker As ITicketWorker) As Boolean
	Function DeleteEmployee(ByVal ID As Integer) As Boolean
	Function DeleteEmployee(ByVal Worker As ITicketWorker) As Boolean
	''' <summary>
	''' FindEmployee overloads are chosen by argument type. An Integer is taken as a user id and a
	''' Long as a worker id, so passing 5L calls the worker lookup. The task form returns an array.
	''' </summary>
	Function FindEmployee(ByVal UserID As Integer) As ITicketWorker
	Function FindEmployee(ByVal WorkerID As Long) As ITicketWorker
	Function FindEmployee(ByVal Task As ITicketWorkerTask) As ITicketWorker()
       Function NewEmployee(ByVal User As IUser) As ITicketWorker
       ' --- Employees

       ' --- Orders
       ReadOnly Property Orders() As ITicketOrder()
       ''' <summary>
       ''' Orders has three overloads: all orders as an array, one String built with the given
       ''' separator, or one order by Integer index.
       ''' </summary>
       ReadOnly Property Orders(ByVal Separator As String) As String
       ReadOnly Property Orders(ByVal Index As Integer) As ITicketOrder
       ReadOnly Property OrdersCount As Integer
       ''' <summary>
       ''' AddOrder takes an IOrder and returns the ITicketOrder link, which also carries who
       ''' attached it and when.
       ''' </summary>
       Function AddOrder(ByVal Order As IOrder) As ITicketOrder
       Function RemoveOrder(ByVal ID As Integer) As Boolean
       Function RemoveOrder(ByVal Order As ITicketOrder) As Boolean
       Function DeleteOrder(ByVal ID As Integer) As Boolean
       Function DeleteOrder(ByVal Order As ITicketOrder) As Boolean
       Function FindOrder(ByVal ID As Integer) As ITicketOrder
       ' --- Orders

	' --- Attachments
       Property Attachments() As IAttachmentList
	' --- Attachments

	' --- Child
	ReadOnly Property Followups() As IFollowupList
       ReadOnly Property FollowupsCount As Integer
	' --- Child

	'--- Initial Assignments
	ReadOnly Property InitialAssigned() As Date
	'--- Initial Assignments

	'--- Clone
	Function Clone() As ITicket
	'--- Clone

	'--- Close
       Function Close(ByVal Force As Boolean) As Boolean
	'--- Close

	'--- Lock/Unlock
	Function Lock() As Boolean
	''' <summary>
	''' Lock and Unlock take no user, unlike LockTicketForUser and UnlockTicketForUser further down.
	''' </summary>
	Function Unlock() As Boolean
	'--- Lock

	'--- Re-Open
	Function ReOpen() As Boolean
	'--- Re-Open

	'--- Watcher
	ReadOnly Property LastUpdateAge() As String
	ReadOnly Property LastViewer() As ITicketWorker
	ReadOnly Property EmployeeList(ByVal Separator As String) As String
	''' <summary>
	''' EmployeeList overloads are chosen by argument type: a String separator or an Integer maximum
	''' count.
	''' </summary>
	ReadOnly Property EmployeeList(ByVal MaximumEmployees As Integer) As String
	ReadOnly Property Age() As String
	ReadOnly Property IsAssigner(ByVal User As IUser) As Boolean
	''' <summary>
	''' CanModify returns a String, while CanClose and IsAssigner return Boolean.
	''' </summary>
	ReadOnly Property CanModify(ByVal User As IUser) As String
	ReadOnly Property CanClose(ByVal User As IUser) As Boolean
	'--- Watcher

	'--- Lock & Open
	ReadOnly Property IsOpen() As Boolean
	ReadOnly Property IsLocked() As Boolean
	'--- Lock & Open

	'--- Send to Supplier
	Function SendToSupplier(ByVal Supplier As ISupplier) As Boolean
	'--- Send to Supplier

	'--- Ticket View Log
	ReadOnly Property ViewLog As ITicketViewLogList
	''' <summary>
	''' Each of these flags sits beside the collection it reports on: ViewLog here and ActivityLog
	''' below.
	''' </summary>
	ReadOnly Property IsViewLogLoaded As Boolean

	''' <summary>
	''' The DataTable type comes from the System.Data import at the top of the file.
	''' </summary>
	ReadOnly Property ActivityLog As DataTable
	ReadOnly Property IsActivityLogLoaded As Boolean
	'--- Ticket View Log

	' --- Relations and child tickets
	ReadOnly Property ChildrenCount As Integer
	ReadOnly Property IsChildrenLoaded() As Boolean
	ReadOnly Property Children() As ITicketList
	''' <summary>
	''' AddChild, RestoreChild and MergeTicket each take another ITicket. Children exposes child
	''' tickets as an ITicketList, whose read-only Parent is an ITicket.
	''' </summary>
	Function AddChild(ByVal ChildTicket As ITicket) As Boolean
	Function RestoreChild(ByVal ChildTicket As ITicket) As Boolean
	Function MergeTicket(ByVal ChildTicket As ITicket) As Boolean
	' --- Relations and child tickets

	'--- Print
	Function Print(ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Boolean
	''' <summary>
	''' Print takes the PrintPageEventArgs of a System.Drawing.Printing page event, and
	''' PrepareForPrint is a separate Sub.
	''' </summary>
	Sub PrepareForPrint()
	'--- Print

	'--- Send Email
	Function SendEmail(ByVal MessageType As eTicketMessageType) As Boolean
	''' <summary>
	''' The longer SendEmail overload supplies the subject, recipient address and sending mailbox
	''' explicitly; the short one takes only the message type.
	''' </summary>
	Function SendEmail(ByVal MessageType As eTicketMessageType, ByVal Subject As String, ByVal ToAddress As String, ByVal OutgoingBox As IMailbox) As Boolean
	'--- Send Email

	'--- Imap Mailbox
	Property TicketMailbox As IMailbox
	ReadOnly Property publicLastReadDate() As Date
	'--- Imap Mailbox 

	' --- Tasks
	ReadOnly Property EmployeeTasks(ByVal Type As eTaskType) As Generic.List(Of ITicketWorkerTask)
	''' <summary>
	''' EmployeeTask returns one task by id; the EmployeeTasks overloads return a Generic.List,
	''' optionally filtered by eTaskType.
	''' </summary>
	ReadOnly Property EmployeeTask(ByVal ID As Integer) As ITicketWorkerTask
	ReadOnly Property EmployeeTasks() As Generic.List(Of ITicketWorkerTask)
       ''' <summary>
       ''' AddEmployeeTask is a Sub with no result, while RemoveEmployeeTask returns a Boolean.
       ''' </summary>
       Sub AddEmployeeTask(ByVal Task As ITicketWorkerTask)
	Function RemoveEmployeeTask(ByVal Task As ITicketWorkerTask) As Boolean
	Function NewEmployeeTask() As ITicketWorkerTask
	''' <summary>
	''' NewEmployeeTask can start from an existing task; ITicketWorkerTask also declares its own
	''' Clone.
	''' </summary>
	Function NewEmployeeTask(ByVal CopyFrom As ITicketWorkerTask) As ITicketWorkerTask
	' --- Tasks

       ' --- TicketResponders
       ReadOnly Property RespondersInActive() As Integer
       ReadOnly Property RespondersActive() As Integer
       ' --- TicketResponders


       ReadOnly Property TouchpointCount() As Integer
       ReadOnly Property TouchpointEngagement() As Integer
       ReadOnly Property TouchpointDate() As Date
       ''' <summary>
       ''' IsLockedByUser takes no user, while LockTicketForUser and UnlockTicketForUser each take
       ''' one; UserLock exposes the lock as an IUserLock.
       ''' </summary>
       Function IsLockedByUser() As Boolean
       Function LockTicketForUser(ByVal User As IUser) As Boolean
       Function UnlockTicketForUser(ByVal User As IUser) As Boolean
       ReadOnly Property UserLock As IUserLock
       ''' <summary>
       ''' Both return a TimeSpan, whereas ITicketWorkerTask.ApprovedHours is a Decimal.
       ''' </summary>
       Function ClockedTime() As System.TimeSpan
       Function ApprovedTime() As System.TimeSpan
       Function Refresh() As Boolean
       ''' <summary>
       ''' AddResponder takes a raw id and an active flag; RespondersActive and RespondersInActive
       ''' above return Integer.
       ''' </summary>
       Sub AddResponder(ByVal id As Integer, ByVal isActive As Boolean)
   End Interface
