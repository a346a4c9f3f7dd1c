''' <summary>
''' Note on a subscription with its author, date, message and related item; FullMessage is
''' read-only.
''' </summary>
Public Interface ISubscriptionNote
    Inherits ISingleBase

    Property Parent() As ISubscriptionNoteList
    Property ID() As Integer
    Property CreateBy() As IUser
    Property CreateDate() As Date
    Property Message() As String
    Property RelatedItem() As ISubscriptionItem
    ReadOnly Property FullMessage() As String
End Interface
