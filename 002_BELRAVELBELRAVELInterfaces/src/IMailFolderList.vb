''' <summary>
''' Declares the mailbox-owned list of mail folders, reached by name, by Int64 id or by OldID, and
''' serialized with WriteTo and ReadFrom.
''' </summary>
Public Interface IMailFolderList
    Property Parent() As IMailbox
    Function Count() As Int64

    ReadOnly Property [Item](ByVal name As String) As IMailFolder
    ReadOnly Property [Item](ByVal id As Int64) As IMailFolder
    ''' <summary>
    ''' A separate lookup by OldID, beside the ID indexer that takes the same Int64 type.
    ''' </summary>
    ReadOnly Property [ItemByOldId](ByVal id As Int64) As IMailFolder

    Function Delete(ByVal Folder As IMailFolder) As Boolean
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

    Function NewFolder() As IMailFolder
    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMailbox)
End Interface
