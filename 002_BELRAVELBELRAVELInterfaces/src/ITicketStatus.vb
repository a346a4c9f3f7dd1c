''' <summary>
''' Status entry keyed by an eTicketStatus value, with selection flag, count and last date.
''' </summary>
Public Interface ITicketStatus
       Property ID() As eTicketStatus
	Property Name() As String
	Property isSelected() As Boolean
	Property Count() As Integer
	Property Last() As Date
End Interface
