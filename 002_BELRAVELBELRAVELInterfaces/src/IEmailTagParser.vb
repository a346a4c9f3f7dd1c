''' <summary>
''' Holds input and output text and subject strings together with an ArrayList of errors, which
''' AllErrors returns as a single string built with the given separator. It serializes through
''' BinaryWriter and BinaryReader.
''' </summary>
Public Interface IEmailTagParser
    Property TextIn() As String
    Property TextOut() As String
    Property SubjectIn() As String
    Property SubjectOut() As String

    Property Errors() As ArrayList
    ReadOnly Property AllErrors(ByVal Separator As String) As String
    Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As System.IO.BinaryReader)

End Interface
