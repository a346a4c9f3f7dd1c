''' <summary>
''' Priority entry with name, id, selection flag, count and last date.
''' </summary>
Public Interface ITicketPriority
       Property Name As String
	Property ID() As Integer
	Property isSelected() As Boolean
	Property Count() As Integer
	Property Last() As Date
End Interface
