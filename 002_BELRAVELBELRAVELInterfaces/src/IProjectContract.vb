''' <summary>
''' Declares a contract attached to an IProject through Parent. It carries a budget, hour and ticket
''' limits, expiry and reset dates, and a service board and task link. Read-only used-hours,
''' used-tickets and used-budget values sit beside those limits, and four read-only Booleans expose
''' activity and quota state.
''' </summary>
Public Interface IProjectContract
Inherits ISingleBaseValidator

#Region "Properties"
    Property ID() As Integer
    Property ServiceBoardID() As Integer
    Property ServiceBoardTaskID() As Integer
    Property CreateDate() As DateTime
    Property CreateBy() As IUser
    Property UpdateDate() As DateTime
    Property UpdateBy() As IUser
    Property ExpireDate() As DateTime
    Property ResetDate() As DateTime
    Property Budget() As Double
    Property HourLimit() As Int32
    Property TicketLimit() As Int32

#End Region

#Region "Methods"
    Property Parent() As IProject

    ReadOnly Property ContractHoursUsed() As Integer
    ReadOnly Property ContractTicketsUsed() As Integer
    ReadOnly Property ContractBudgetUsed() As Double

    ReadOnly Property IsActive() As Boolean
    ReadOnly Property IsUsed() As Boolean
    ReadOnly Property IsCloseToQuota() As Boolean
    ReadOnly Property IsOverQuota() As Boolean
#End Region

End Interface
