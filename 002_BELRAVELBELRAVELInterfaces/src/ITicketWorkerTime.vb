''' <summary>
''' A single time record of a ticket worker, with start, finish, task link, creator and a TimeSpan
''' from ClockedTime; Parent is the owning ITicketWorker.
''' </summary>
Public Interface ITicketWorkerTime
	Inherits ISingleBase
	Property ID() As Integer
	Property StartDate() As Date
	Property FinishDate() As Date
       Property TaskID() As Integer
	Property CreateDate() As Date
	Property CreateByID() As Integer

	Property Parent() As ITicketWorker

       ReadOnly Property Task As ITicketWorkerTask

       Function Clone() As ITicketWorkerTime

       Function ClockedTime() As System.TimeSpan
	ReadOnly Property IsInProgress() As Boolean
	ReadOnly Property LoadTime() As Date
End Interface
