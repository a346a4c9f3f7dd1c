''' <summary>
''' Collection of IEmailTemplate items, loaded fully or by eEmailTemplateType, saved, dirty-tracked
''' and looked up by Long ID. GetTag returns an IEmailTag by tag string at list level, and the list
''' serializes with binary streams.
''' </summary>
Public Interface IEmailTemplateList

    Function Count() As Long

    ReadOnly Property Item(ByVal id As Long) As IEmailTemplate

    Function Load() As Boolean
    Function Load(ByVal Type As eEmailTemplateType) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList

    ReadOnly Property GetTag(ByVal tag As String) As IEmailTag

    ReadOnly Property IsDirty() As Boolean

    Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)

    Sub ReadFrom(ByVal br As System.IO.BinaryReader)

End Interface
