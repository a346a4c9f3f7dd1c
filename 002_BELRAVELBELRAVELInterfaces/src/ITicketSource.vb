''' <summary>
''' Id and name pair for a ticket's source, held by ITicket.Source.
''' </summary>
Public Interface ITicketSource
	Property Name() As String
	Property ID() As Integer
End Interface
