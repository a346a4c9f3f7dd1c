''' <summary>
''' Ordered, comparable task type within a service board, carrying a ticket count.
''' </summary>
Public Interface ITicketTask
    Inherits ISingleBase
    Inherits IComparable

    Property ID() As Integer
    Property Name() As String
    Property Parent() As IServiceBoard
    Property TicketCount() As Integer
    Property DisplayOrder() As Integer
End Interface
