''' <summary>
''' Account entry accepted in an array by ITicketList.Load, with ids, deadline, count and last date.
''' </summary>
Public Interface ITicketAccount
	Property Name() As String
	Property AccountID() As Integer
	Property ContactID() As Integer
	Property Deadline() As Date
	Property Count() As Integer
	Property Last() As Date
End Interface
