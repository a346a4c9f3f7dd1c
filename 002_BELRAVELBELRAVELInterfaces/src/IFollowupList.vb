''' <summary>
''' Collects follow-ups that belong to a user, order, ticket or project, each parent kept in its own
''' property. The Load overloads choose the scope by argument type. The user overload also narrows
''' by folder and by a DateFrom to DateTo range. Every scoped overload takes an eFollowupType
''' filter, and Save writes pending changes back.
''' </summary>
Public Interface IFollowupList
    Function Count() As Long
    Default ReadOnly Property Item(ByVal name As String) As IFollowup
    Default ReadOnly Property Item(ByVal id As Long) As IFollowup
    Property ParentUser() As IUser
    Property ParentOrder() As IOrder
    Property ParentTicket() As ITicket
    Property ParentProject() As IProject
    Function Load(ByVal User As IUser, ByVal Folder As IFollowupFolder, ByVal Type As eFollowupType, ByVal DateFrom As Date, ByVal DateTo As Date) As Boolean
    Function Load(ByVal Ord As IOrder, ByVal Type As eFollowupType) As Boolean
    Function Load(ByVal Ticket As ITicket, ByVal Type As eFollowupType) As Boolean
    Function Load(ByVal Project As IProject, ByVal Type As eFollowupType) As Boolean
    Function Load() As Boolean
    Function Delete(ByVal Followup As IFollowup) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewFollowup() As IFollowup
    ReadOnly Property IsLoaded() As Boolean

    Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As System.IO.BinaryReader)
End Interface
