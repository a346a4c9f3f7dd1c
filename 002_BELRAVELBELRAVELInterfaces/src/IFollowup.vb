''' <summary>
''' Describes one follow-up task: who created it and who it is assigned to, the order, ticket or
''' project it concerns, its deadlines and completion, and the latest note activity. IComparable
''' lets lists of follow-ups be sorted with ArrayList.Sort.
''' </summary>
Public Interface IFollowup
    Inherits ISingleBaseValidator, IComparable

    Property ID() As Integer
    Property Order() As IOrder
    Property Creator() As ISimpleUser
    Property AssignedTo() As ISimpleUser
    Property Folder() As IFollowupFolder
    Property TicketID() As Integer
    Property ProjectID() As Integer
    Property ProjectName() As String
    Property Reason() As String
    Property CreateDt() As Date
    Property CompleteByDt() As Date
    Property CompletedDt() As Date
    Property Critical() As Boolean
    ''' <summary>
    ''' Returns an eFollowupType rather than a Boolean, the same enum that the IFollowupList Load
    ''' overloads filter by.
    ''' </summary>
    ReadOnly Property IsCompleted() As eFollowupType
    Property Parent() As IFollowupList

    ReadOnly Property LastNoteCreated() As Date
    ReadOnly Property LastNoteCreatedBy() As ISimpleUser
    ReadOnly Property LastNoteViewed() As Date
    ReadOnly Property LastNoteViewedBy() As ISimpleUser

    Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    ''' <summary>
    ''' ReadFrom takes both the order and the owning list, so a restored follow-up is relinked to
    ''' each of them.
    ''' </summary>
    Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal order As IOrder, ByVal parent As IFollowupList)
End Interface
