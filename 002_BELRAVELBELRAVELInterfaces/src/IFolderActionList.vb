''' <summary>
''' Owns the actions of one mail folder, looked up by email or id and serialized as a unit; ReadFrom
''' receives the folder so that restored actions point back to it.
''' </summary>
Public Interface IFolderActionList
    Property Parent() As IMailFolder
    Function Count() As Long
    Default ReadOnly Property Item(ByVal Email As String) As IFolderAction
    Default ReadOnly Property Item(ByVal id As Long) As IFolderAction
    Function Delete(ByVal Action As IFolderAction) As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewAction() As IFolderAction
    Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IMailFolder)
End Interface
