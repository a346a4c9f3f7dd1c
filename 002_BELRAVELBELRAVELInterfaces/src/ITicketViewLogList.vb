''' <summary>
''' View log entries of one ticket: loaded by Load, indexed by id, created through NewLog and
''' removed with Delete.
''' </summary>
Public Interface ITicketViewLogList
	Function Load() As Boolean
	Function NewLog() As ITicketViewLog
	Function Count() As Integer

	Function Delete(ByVal Log As ITicketViewLog) As Boolean

       Default ReadOnly Property Item(ByVal id As Integer) As ITicketViewLog
       Function GetList() As ArrayList

       Property Parent() As ITicket
End Interface
