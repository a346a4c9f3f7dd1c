''' <summary>
''' Declares the list of mailboxes, loaded all at once or for one user, with or without articles. It
''' exposes the mailboxes flagged for primary outgoing and project status sending, a thread lookup
''' by message and thread id, an unread count, and binary WriteTo/ReadFrom.
''' </summary>
Public Interface IMailboxList
    Function Count() As Int64

    ReadOnly Property [Item](ByVal name As String) As IMailbox
    ReadOnly Property [Item](ByVal id As Int64) As IMailbox
    ''' <summary>
    ''' A parameterized read-only property that takes a mailbox and returns a Boolean.
    ''' </summary>
    ReadOnly Property UniqueMailbox(ByVal Box As IMailbox) As Boolean

    Function Load() As Boolean
    ''' <summary>
    ''' These two overloads differ only by parameter type: Load(5) binds to the UserID form and
    ''' Load(True) to the withArticles form, so a caller must pass the intended type.
    ''' </summary>
    Function Load(ByVal UserID As Integer) As Boolean
    Function Load(ByVal withArticles As Boolean) As Boolean
    Function Load(ByVal UserID As Integer, ByVal withArticles As Boolean) As Boolean
    Function Delete(ByVal Mailbox As IMailbox) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

    Function NewMailbox() As IMailbox
    ''' <summary>
    ''' These match the IMailbox flags PrimaryOutgoing and ProjectStatusOutgoing and return one
    ''' mailbox each.
    ''' </summary>
    ReadOnly Property PrimaryOutgoingBox() As IMailbox
    ReadOnly Property ProjectStatusOutgoing() As IMailbox
    Function LoadMessageThread(ByVal MessageID As String, ByVal ThreadID As String) As IMessageThread
    Function GetUnreadCount() As Integer
    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    ''' <summary>
    ''' Unlike the mailbox, folder, rule and condition ReadFrom members, this takes no parent
    ''' argument.
    ''' </summary>
    Sub ReadFrom(ByVal br As IO.BinaryReader)
End Interface
