Public Interface IEmailGroupList

    Function Count() As Long

    ''' <summary>
    ''' An Integer argument widens to this Long lookup.
    ''' </summary>
    ReadOnly Property Item(ByVal id As Long) As IEmailGroup

    Function Load() As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    ''' <summary>
    ''' This and Delete mark the list dirty until Save.
    ''' </summary>
    Function NewGroup() As IEmailGroup
    Function Delete(ByVal Group As IEmailGroup) As Boolean


    ''' <summary>
    ''' From server side, Send Email Groups with detail level to client side
    ''' </summary>
    Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)

    ''' <summary>
    ''' From client side, Receive Email Groups
    ''' </summary>
    Sub ReadFrom(br As System.IO.BinaryReader)

End Interface
