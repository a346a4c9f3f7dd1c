''' <summary>
''' An email template with a subject, an active flag and a raw message. It offers its available tags
''' as an ArrayList and a lookup by tag string through GetTag, and it reads and writes itself with
''' binary streams, taking its parent list on read.
''' </summary>
Public Interface IEmailTemplate
    Inherits ISingleBase

    Property ID() As Integer
    Property Name() As String
    Property Description() As String
    Property Subject() As String
    Property Active() As Boolean
    Property RawMessage() As String

    ReadOnly Property AvailableTags() As ArrayList

    ReadOnly Property GetTag(ByVal tag As String) As IEmailTag

    Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)

    Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IEmailTemplateList)

End Interface
