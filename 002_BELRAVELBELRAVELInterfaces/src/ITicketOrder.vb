''' <summary>
''' Link between a ticket and an order, recording who attached it and when.
''' </summary>
Public Interface ITicketOrder
       Property Order() As IOrder
       Property Parent() As ITicket
	Property AttachDate() As Date
       Property AttachBy() As IUser
End Interface
