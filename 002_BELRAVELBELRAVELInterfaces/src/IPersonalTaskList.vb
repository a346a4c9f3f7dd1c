''' <summary>
''' Declares a user's list of personal tasks, looked up by name or Long ID, with an IUser Parent. It
''' loads by folder, follow-up type and date range, in full, or reminder-elapsing only. It creates,
''' deletes and saves tasks, tracks IsDirty, moves tasks to another user, and serialises through a
''' BinaryWriter and BinaryReader.
''' </summary>
Public Interface IPersonalTaskList
    Function Count() As Long
    ReadOnly Property Item(ByVal name As String) As IPersonalTask
    ReadOnly Property Item(ByVal id As Long) As IPersonalTask
    Property Parent() As IUser
    Function Load(ByVal Folder As IFollowupFolder, ByVal Type As eFollowupType, ByVal DateFrom As Date, ByVal DateTo As Date) As Boolean
    Function Load() As Boolean
    Function Load(ByVal ReminderElapsingOnly As Boolean) As Boolean
    Function Delete(ByVal Task As IPersonalTask) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    Function GetList(ByVal OmitStatus As eStatus) As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewTask() As IPersonalTask
    Function TransferTasks(ByVal Tasks() As IPersonalTask, ByVal NewUser As IUser) As Boolean
    Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As System.IO.BinaryReader)

End Interface
