' Holds one answer to a feedback question within a message; WriteTo and ReadFrom move it through a
' binary stream, so fields must be read in the order they were written.
Imports System.IO

Public Interface IFeedback
    Inherits ISingleBase
    Property Parent() As IMessage
    Property Question() As IFeedbackQuestion
    Property Answer() As String
    Property CreateDate() As DateTime
    Sub WriteTo(ByVal bw As BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As BinaryReader, ByVal parent As IMessage)
End Interface
