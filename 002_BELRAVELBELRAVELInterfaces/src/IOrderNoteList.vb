''' <summary>
''' Holds the notes of one IOrder; a note is found by ID, by message text, or by message within an
''' item, and the notes can be filtered by one or several note types.
''' </summary>
Public Interface IOrderNoteList

#Region " Properities of IOrderNoteList "
    '  Parent of IOrderNoteList
    Property [Parent]() As IOrder
#End Region

    Function [Count]() As Long
    Function [Delete](ByVal Note As IOrderNote) As Boolean
    Default ReadOnly Property [Item](ByVal [ID] As Long) As IOrderNote
    Default ReadOnly Property [Item](ByVal Message As String) As IOrderNote
    Default ReadOnly Property [Item](ByVal Message As String, ByVal OrderItemID As Integer) As IOrderNote
    Function [Save]() As Boolean
    Function [GetList]() As ArrayList
    ''' <summary>
    ''' The single-type and array forms of GetList return typed IOrderNote arrays, while the
    ''' no-argument form returns an untyped ArrayList.
    ''' </summary>
    Function [GetList](ByVal Type As eOrderNoteType) As IOrderNote()
    Function [GetList](ByVal Types As eOrderNoteType()) As IOrderNote()
    Function NewNote(ByVal Type As eOrderNoteType) As IOrderNote
    ReadOnly Property [IsDirty]() As Boolean
    ''' <summary>
    ''' Writable, unlike IsDirty, so callers can set the request flag directly.
    ''' </summary>
    Property [IsNewNoteRequested]() As Boolean

    Function GetLatestNote() As IOrderNote

End Interface
