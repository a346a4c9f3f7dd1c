''' <summary>
''' Comparable tag belonging to an IEmailTemplate, with name, description, tag text and the last
''' parse error as a string. It has binary write and read members that take a detail level and the
''' parent template respectively.
''' </summary>
Public Interface IEmailTag
    Inherits ISingleBase
    Inherits IComparable

    Property ID() As Integer
    Property Name() As String
    Property Description() As String
    Property Tag() As String
    Property Parent() As IEmailTemplate

    ReadOnly Property LastParseError() As String

    Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)

    Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IEmailTemplate)

End Interface
