''' <summary>
''' One user's view of a ticket between open and close dates, with its own Save and a Duration
''' string.
''' </summary>
Public Interface ITicketViewLog
       Property ID As Integer
	Property Parent As ITicketViewLogList
	Property OpenDate As Date
	Property CloseDate As Date
	Property User As IUser

	Function Save() As Boolean
	ReadOnly Property Duration() As String
End Interface
