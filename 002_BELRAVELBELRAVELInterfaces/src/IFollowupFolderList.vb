''' <summary>
''' A user's set of follow-up folders, filled by either LoadFollowupFolders or LoadPersonalFolders,
''' looked up by name or id and serialized as a unit, with ReadFrom taking the owning user.
''' </summary>
Public Interface IFollowupFolderList
    Function Count() As Long
    Default ReadOnly Property Item(ByVal name As String) As IFollowupFolder
    Default ReadOnly Property Item(ByVal id As Long) As IFollowupFolder
    Function LoadFollowupFolders() As Boolean
    Function LoadPersonalFolders() As Boolean
    Function Delete(ByVal Folder As IFollowupFolder) As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewFolder() As IFollowupFolder
    Property Parent() As IUser

    Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IUser)
End Interface
