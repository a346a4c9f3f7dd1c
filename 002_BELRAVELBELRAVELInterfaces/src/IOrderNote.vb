''' <summary>
''' One note on an order, optionally tied to an item through OrderItemID, with its author, time,
''' message and type. IsSystem and IsUser are read-only, and AllowToEdit and Save let the note check
''' and persist itself apart from its list.
''' </summary>
Public Interface IOrderNote
    Property [ID]() As Integer
    Property [OrderID]() As Integer
    Property [OrderItemID]() As Integer
    Property [CreateBy]() As IUser
    Property [CreateDate]() As Date
    Property [Message]() As String
    ReadOnly Property [IsSystem]() As Boolean
    ReadOnly Property [IsUser]() As Boolean
    Property Type() As eOrderNoteType
    Property Rma() As Boolean

    Property Parent() As IOrderNoteList

    Function AllowToEdit() As Boolean
    Function Save() As Boolean
End Interface
