''' <summary>
''' Email group with current and old IDs, name, description, creation date, lock flag and a count of
''' attached accounts. WriteTo and ReadFrom move it through binary streams, and ReadFrom also
''' receives the parent IEmailGroupList. Because BinaryReader reads positionally, ReadFrom can only
''' recover what WriteTo wrote, in the same order.
''' </summary>
Public Interface IEmailGroup
    Inherits ISingleBaseValidator

    Property ID() As Integer
    Property OldID() As Integer
    Property Name() As String
    Property Description() As String
    ReadOnly Property CreateDate As DateTime
    ReadOnly Property IsLocked() As Boolean  ' related to account and cannot be deleted
    ReadOnly Property AttachedAccounts() As Integer
    Property Parent As IEmailGroupList

    Function Clone() As IEmailGroup

    Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)

    Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IEmailGroupList)

End Interface
