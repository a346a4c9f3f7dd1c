''' <summary>
''' Id and name pair for a ticket's customer impact, held by ITicket.CustomerImpact.
''' </summary>
Public Interface ITicketImpact
	Property ID() As Integer
	Property Name() As String
End Interface
