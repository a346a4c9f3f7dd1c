''' <summary>
''' An employee assigned to a ticket, with assignment and view dates and the time records booked
''' against it. Time is added from an existing record or from a start and end pair, looked up by id
''' or task, and removed through separate Delete and Remove pairs. RecordedTime and OpenTime select
''' among the records, and ClockedTime returns a TimeSpan.
''' </summary>
Public Interface ITicketWorker
	Inherits ISingleBase

	Property ID() As Integer
	Property Employee() As IUser

	Property Parent() As ITicket

	Property ViewDate As Date
	Property AssignedDate As Date
	Property AssignedBy As IUser

	Function CloseTime() As Boolean

	ReadOnly Property RecordedTime() As ITicketWorkerTime()
       ReadOnly Property RecordedTime(ByVal InProgressTimeOnly As Boolean) As ITicketWorkerTime()
       ''' <summary>
       ''' The three-flag RecordedTime selects in-progress, not-started and finished records
       ''' independently, beside the one-flag form.
       ''' </summary>
       ReadOnly Property RecordedTime(ByVal InProgressTime As Boolean, ByVal NotStartedTime As Boolean, ByVal FinishedTime As Boolean) As ITicketWorkerTime()

	ReadOnly Property OpenTime() As ITicketWorkerTime()
	''' <summary>
	''' With a task argument OpenTime returns one record; without one it returns an array.
	''' </summary>
	ReadOnly Property OpenTime(ByVal Task As ITicketWorkerTask) As ITicketWorkerTime

	Function AddTime(ByVal Time As ITicketWorkerTime) As ITicketWorkerTime
       Function AddTime(ByVal StartTime As Date, ByVal EndTime As Date) As ITicketWorkerTime

	Function DeleteTime(ByVal Time As ITicketWorkerTime) As Boolean
	Function DeleteTime(ByVal ID As Integer) As Boolean
	Function RemoveTime(ByVal Time As ITicketWorkerTime) As Boolean
	Function RemoveTime(ByVal ID As Integer) As Boolean
	Function FindTime(ByVal ID As Integer) As ITicketWorkerTime
       Function FindTime(ByVal Task As ITicketWorkerTask) As ITicketWorkerTime()
       Function NewTime() As ITicketWorkerTime
	Function IsValidTime(ByVal StartTime As Date, ByVal EndTime As Date, ByVal SkipTime As ITicketWorkerTime) As Boolean
	Function AssignedTasks(ByVal IncludeClosedTasks As Boolean) As ITicketWorkerTask()

       ''' <summary>
       ''' The two-flag AssignedTasks adds a choice about auto-assigned tasks to the closed-task
       ''' flag.
       ''' </summary>
       Function AssignedTasks(ByVal IncludeClosedTasks As Boolean, ByVal IncludeAutoAssignedTask As Boolean) As ITicketWorkerTask()

	Function ClockedTime() As System.TimeSpan

       Function Clone() As ITicketWorker
       
       ReadOnly Property IsDirty() As Boolean
End Interface
