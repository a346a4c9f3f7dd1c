''' <summary>
''' A dated task on a ticket, with title, description, creation and close data, approved hours, and
''' default deadline, start and duration values. It returns clocked time as a TimeSpan and remaining
''' time as a String, has Close beside a read-only CanClose flag, and shifts a date by an
''' eTimeOffset through CalculateTime.
''' </summary>
Public Interface ITicketWorkerTask
    Inherits ISingleBaseValidator

    Property Parent() As ITicket
    Property ID() As Integer
    Property StartDate As Date
    Property FinishDate As Date
    Property DeadlineDate As Date
    Property Title() As String
    Property Description As String

    Property CreateDate As Date
    Property CreateById As Integer

    Property CloseDate As Date
    Property CloseById As Integer

    ''' <summary>
    ''' Held in Decimal hours, unlike the TimeSpan that ClockedTime returns.
    ''' </summary>
    Property ApprovedHours As Decimal

    Function Clone() As ITicketWorkerTask
    Function WorkerTime(ByVal UserID As Integer) As ITicketWorkerTime

    Function ClockedTime() As System.TimeSpan
    Function RemainingTime() As String
    Function Close() As Boolean
    ReadOnly Property CanClose() As Boolean
    ReadOnly Property LoadTime() As Date
    ReadOnly Property IsDeleted() As Boolean

    Property DefaultDeadline() As Integer
    Property DefaultStart() As Integer
    Property DefaultDuration() As Integer
    Function CalculateTime(ByVal Time As Date, ByVal Offset As eTimeOffset) As Date

    ' --- Auto Close
    Property AutoClose As Boolean

    ' --- Auto Close
End Interface
