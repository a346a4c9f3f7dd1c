''' <summary>
''' Ticket note with text, a read-only plain form, author, addressee and type, derived internal,
''' customer and public flags, and a Parent ticket.
''' </summary>
Public Interface ITicketNote
       Inherits ISingleBase
	Property ID() As Integer
	Property Note() As String
	ReadOnly Property NotePlain() As String
	Property Subject() As String
	Property CreateDate() As Date
	Property CreateBy() As IUser
	Property AttentionTo() As IUser
	Property Type() As eTicketNoteType

	ReadOnly Property TypeName() As String
	ReadOnly Property IsInternal() As Boolean
	ReadOnly Property IsCustomerNote() As Boolean
       ReadOnly Property IsPublic() As Boolean

	Property Parent() As ITicket

	Property lastReadDate() As Date

	Property TaskID As Integer

	Function Clone() As ITicketNote
End Interface
